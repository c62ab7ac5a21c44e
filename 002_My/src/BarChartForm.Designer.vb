<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BarChartForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BarChartForm))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NButton2 = New Nevron.UI.WinForm.Controls.NButton()
        Me.NButton1 = New Nevron.UI.WinForm.Controls.NButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.NChartControl1 = New Nevron.Chart.WinForm.NChartControl()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.NButton2)
        Me.Panel1.Controls.Add(Me.NButton1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 680)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1425, 47)
        Me.Panel1.TabIndex = 0
        '
        'NButton2
        '
        Me.NButton2.Location = New System.Drawing.Point(1183, 10)
        Me.NButton2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.NButton2.Name = "NButton2"
        Me.NButton2.Size = New System.Drawing.Size(227, 28)
        Me.NButton2.TabIndex = 37
        Me.NButton2.Text = "Save image"
        '
        'NButton1
        '
        Me.NButton1.Location = New System.Drawing.Point(907, 10)
        Me.NButton1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.NButton1.Name = "NButton1"
        Me.NButton1.Size = New System.Drawing.Size(227, 28)
        Me.NButton1.TabIndex = 36
        Me.NButton1.Text = "Save table"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DataGridView1)
        Me.Panel2.Controls.Add(Me.NChartControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1425, 680)
        Me.Panel2.TabIndex = 1
        '
        'NChartControl1
        '
        Me.NChartControl1.AutoRefresh = False
        Me.NChartControl1.BackColor = System.Drawing.SystemColors.Control
        Me.NChartControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NChartControl1.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.NChartControl1.Location = New System.Drawing.Point(0, 0)
        Me.NChartControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.NChartControl1.Name = "NChartControl1"
        Me.NChartControl1.Size = New System.Drawing.Size(1425, 680)
        Me.NChartControl1.State = CType(resources.GetObject("NChartControl1.State"), Nevron.Chart.WinForm.NState)
        Me.NChartControl1.TabIndex = 0
        Me.NChartControl1.Text = "NChartControl1"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(1094, 114)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(240, 150)
        Me.DataGridView1.TabIndex = 1
        Me.DataGridView1.Visible = False
        '
        'BarChartForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1425, 727)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "BarChartForm"
        Me.Text = "Monadic comparison"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents NChartControl1 As Nevron.Chart.WinForm.NChartControl
    Private WithEvents NButton2 As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents NButton1 As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView

End Class

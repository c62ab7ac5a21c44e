<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChartForm5
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChartForm5))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NCheckBox1 = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.NButton2 = New Nevron.UI.WinForm.Controls.NButton()
        Me.NButton1 = New Nevron.UI.WinForm.Controls.NButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.NChartControl1 = New Nevron.Chart.WinForm.NChartControl()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.NCheckBox1)
        Me.Panel1.Controls.Add(Me.NButton2)
        Me.Panel1.Controls.Add(Me.NButton1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 680)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1425, 47)
        Me.Panel1.TabIndex = 0
        '
        'NCheckBox1
        '
        Me.NCheckBox1.ButtonProperties.BorderOffset = 2
        Me.NCheckBox1.Location = New System.Drawing.Point(631, 14)
        Me.NCheckBox1.Name = "NCheckBox1"
        Me.NCheckBox1.Size = New System.Drawing.Size(163, 19)
        Me.NCheckBox1.TabIndex = 38
        Me.NCheckBox1.Text = "Invert Horizontal Axis"
        Me.NCheckBox1.Visible = False
        '
        'NButton2
        '
        Me.NButton2.Location = New System.Drawing.Point(1183, 10)
        Me.NButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.NButton2.Name = "NButton2"
        Me.NButton2.Size = New System.Drawing.Size(227, 28)
        Me.NButton2.TabIndex = 37
        Me.NButton2.Text = "Show Data"
        '
        'NButton1
        '
        Me.NButton1.Location = New System.Drawing.Point(850, 10)
        Me.NButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.NButton1.Name = "NButton1"
        Me.NButton1.Size = New System.Drawing.Size(227, 28)
        Me.NButton1.TabIndex = 36
        Me.NButton1.Text = "Save Image..."
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DataGridView1)
        Me.Panel2.Controls.Add(Me.NChartControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1425, 680)
        Me.Panel2.TabIndex = 1
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(1094, 114)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 51
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(240, 150)
        Me.DataGridView1.TabIndex = 1
        Me.DataGridView1.Visible = False
        '
        'NChartControl1
        '
        Me.NChartControl1.AutoRefresh = False
        Me.NChartControl1.BackColor = System.Drawing.SystemColors.Control
        Me.NChartControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NChartControl1.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.NChartControl1.Location = New System.Drawing.Point(0, 0)
        Me.NChartControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.NChartControl1.Name = "NChartControl1"
        Me.NChartControl1.Size = New System.Drawing.Size(1425, 680)
        Me.NChartControl1.State = CType(resources.GetObject("NChartControl1.State"), Nevron.Chart.WinForm.NState)
        Me.NChartControl1.TabIndex = 0
        Me.NChartControl1.Text = "NChartControl1"
        '
        'ChartForm5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1425, 727)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ChartForm5"
        Me.Text = "Word Association Graphic"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents NChartControl1 As Nevron.Chart.WinForm.NChartControl
    Private WithEvents NButton1 As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents NButton2 As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents DataGridView1 As DataGridView
    Private WithEvents NCheckBox1 As Nevron.UI.WinForm.Controls.NCheckBox
End Class

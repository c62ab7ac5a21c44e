<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HeatMapForm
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HeatMapForm))
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox10 = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.TextBox11 = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.NComboBox4 = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.NComboBox3 = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.NGroupBox1 = New Nevron.UI.WinForm.Controls.NGroupBox()
        Me.NCheckBox4 = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.NCheckBox3 = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.NCheckBox2 = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.NCheckBox1 = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.SidePanel = New System.Windows.Forms.Panel()
        Me.PreviousPageButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.NButton4 = New Nevron.UI.WinForm.Controls.NButton()
        Me.NButton3 = New Nevron.UI.WinForm.Controls.NButton()
        Me.NextPageButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.DetailTextBox = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ChartHostPanel = New System.Windows.Forms.Panel()
        Me.ChartControl = New Nevron.Chart.WinForm.NChartControl()
        Me.NGroupBox1.SuspendLayout()
        Me.SidePanel.SuspendLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ChartHostPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(14, 47)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 16)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "Min"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.Visible = False
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(14, 71)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 16)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "Max"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label20.Visible = False
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(86, 47)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(88, 18)
        Me.TextBox10.TabIndex = 19
        Me.TextBox10.Visible = False
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(86, 71)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(88, 18)
        Me.TextBox11.TabIndex = 21
        Me.TextBox11.Visible = False
        '
        'NComboBox4
        '
        Me.NComboBox4.ListProperties.CheckBoxDataMember = String.Empty
        Me.NComboBox4.ListProperties.DataSource = Nothing
        Me.NComboBox4.ListProperties.DisplayMember = String.Empty
        Me.NComboBox4.Location = New System.Drawing.Point(20, 375)
        Me.NComboBox4.Name = "NComboBox4"
        Me.NComboBox4.Size = New System.Drawing.Size(160, 21)
        Me.NComboBox4.TabIndex = 13
        Me.NComboBox4.Visible = False
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(20, 351)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(152, 23)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "ORDINA X"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label19.Visible = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(20, 399)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(128, 23)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "ORDINA Y"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label18.Visible = False
        '
        'NComboBox3
        '
        Me.NComboBox3.ListProperties.CheckBoxDataMember = String.Empty
        Me.NComboBox3.ListProperties.DataSource = Nothing
        Me.NComboBox3.ListProperties.DisplayMember = String.Empty
        Me.NComboBox3.Location = New System.Drawing.Point(20, 423)
        Me.NComboBox3.Name = "NComboBox3"
        Me.NComboBox3.Size = New System.Drawing.Size(160, 21)
        Me.NComboBox3.TabIndex = 15
        Me.NComboBox3.Visible = False
        '
        'NGroupBox1
        '
        Me.NGroupBox1.Controls.Add(Me.NCheckBox4)
        Me.NGroupBox1.Controls.Add(Me.NCheckBox3)
        Me.NGroupBox1.Controls.Add(Me.NCheckBox2)
        Me.NGroupBox1.ImageIndex = 0
        Me.NGroupBox1.Location = New System.Drawing.Point(17, 455)
        Me.NGroupBox1.Name = "NGroupBox1"
        Me.NGroupBox1.Size = New System.Drawing.Size(168, 100)
        Me.NGroupBox1.TabIndex = 16
        Me.NGroupBox1.TabStop = False
        Me.NGroupBox1.Text = "Menu Zoom Axis"
        Me.NGroupBox1.Visible = False
        '
        'NCheckBox4
        '
        Me.NCheckBox4.ButtonProperties.BorderOffset = 2
        Me.NCheckBox4.Location = New System.Drawing.Point(8, 64)
        Me.NCheckBox4.Name = "NCheckBox4"
        Me.NCheckBox4.Size = New System.Drawing.Size(104, 24)
        Me.NCheckBox4.TabIndex = 2
        Me.NCheckBox4.Text = "Slide"
        '
        'NCheckBox3
        '
        Me.NCheckBox3.ButtonProperties.BorderOffset = 2
        Me.NCheckBox3.Location = New System.Drawing.Point(8, 40)
        Me.NCheckBox3.Name = "NCheckBox3"
        Me.NCheckBox3.Size = New System.Drawing.Size(104, 24)
        Me.NCheckBox3.TabIndex = 1
        Me.NCheckBox3.Text = "Zoom To Fit"
        '
        'NCheckBox2
        '
        Me.NCheckBox2.ButtonProperties.BorderOffset = 2
        Me.NCheckBox2.Location = New System.Drawing.Point(8, 16)
        Me.NCheckBox2.Name = "NCheckBox2"
        Me.NCheckBox2.Size = New System.Drawing.Size(104, 24)
        Me.NCheckBox2.TabIndex = 0
        Me.NCheckBox2.Text = "Zoom In / Out"
        '
        'NCheckBox1
        '
        Me.NCheckBox1.ButtonProperties.BorderOffset = 2
        Me.NCheckBox1.Location = New System.Drawing.Point(20, 331)
        Me.NCheckBox1.Name = "NCheckBox1"
        Me.NCheckBox1.Size = New System.Drawing.Size(104, 24)
        Me.NCheckBox1.TabIndex = 11
        Me.NCheckBox1.Text = "3D"
        Me.NCheckBox1.Visible = False
        '
        'SidePanel
        '
        Me.SidePanel.Controls.Add(Me.PreviousPageButton)
        Me.SidePanel.Controls.Add(Me.Label16)
        Me.SidePanel.Controls.Add(Me.DataGrid)
        Me.SidePanel.Controls.Add(Me.NButton4)
        Me.SidePanel.Controls.Add(Me.NButton3)
        Me.SidePanel.Controls.Add(Me.NextPageButton)
        Me.SidePanel.Controls.Add(Me.DetailTextBox)
        Me.SidePanel.Controls.Add(Me.NCheckBox1)
        Me.SidePanel.Controls.Add(Me.NGroupBox1)
        Me.SidePanel.Controls.Add(Me.NComboBox3)
        Me.SidePanel.Controls.Add(Me.Label18)
        Me.SidePanel.Controls.Add(Me.Label19)
        Me.SidePanel.Controls.Add(Me.NComboBox4)
        Me.SidePanel.Controls.Add(Me.TextBox11)
        Me.SidePanel.Controls.Add(Me.TextBox10)
        Me.SidePanel.Controls.Add(Me.Label20)
        Me.SidePanel.Controls.Add(Me.Label21)
        Me.SidePanel.Controls.Add(Me.Label17)
        Me.SidePanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.SidePanel.Location = New System.Drawing.Point(657, 0)
        Me.SidePanel.Name = "Panel1"
        Me.SidePanel.Size = New System.Drawing.Size(200, 627)
        Me.SidePanel.TabIndex = 5
        '
        'PreviousPageButton
        '
        Me.PreviousPageButton.Image = CType(resources.GetObject("NButton1.Image"), System.Drawing.Image)
        Me.PreviousPageButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PreviousPageButton.Location = New System.Drawing.Point(112, 56)
        Me.PreviousPageButton.Name = "NButton1"
        Me.PreviousPageButton.Size = New System.Drawing.Size(75, 24)
        Me.PreviousPageButton.TabIndex = 55
        Me.PreviousPageButton.Text = "Favorites"
        Me.PreviousPageButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(14, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(180, 16)
        Me.Label16.TabIndex = 54
        Me.Label16.Text = "Filters"
        '
        'DataGrid
        '
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.Location = New System.Drawing.Point(166, 229)
        Me.DataGrid.Name = "DataGridView1"
        Me.DataGrid.Size = New System.Drawing.Size(25, 36)
        Me.DataGrid.TabIndex = 53
        Me.DataGrid.Visible = False
        '
        'NButton4
        '
        Me.NButton4.Location = New System.Drawing.Point(17, 592)
        Me.NButton4.Name = "NButton4"
        Me.NButton4.Size = New System.Drawing.Size(170, 23)
        Me.NButton4.TabIndex = 52
        Me.NButton4.Text = "Zoom Out"
        '
        'NButton3
        '
        Me.NButton3.Location = New System.Drawing.Point(17, 562)
        Me.NButton3.Name = "NButton3"
        Me.NButton3.Size = New System.Drawing.Size(170, 23)
        Me.NButton3.TabIndex = 51
        Me.NButton3.Text = "Zoom In"
        '
        'NextPageButton
        '
        Me.NextPageButton.Image = CType(resources.GetObject("NButton2.Image"), System.Drawing.Image)
        Me.NextPageButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NextPageButton.Location = New System.Drawing.Point(17, 56)
        Me.NextPageButton.Name = "NButton2"
        Me.NextPageButton.Size = New System.Drawing.Size(75, 24)
        Me.NextPageButton.TabIndex = 50
        Me.NextPageButton.Text = "Favorites"
        Me.NextPageButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DetailTextBox
        '
        Me.DetailTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailTextBox.Location = New System.Drawing.Point(17, 95)
        Me.DetailTextBox.Multiline = True
        Me.DetailTextBox.Name = "NTextBox1"
        Me.DetailTextBox.Size = New System.Drawing.Size(171, 20)
        Me.DetailTextBox.TabIndex = 48
        Me.DetailTextBox.Text = "Parsing Lab"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(14, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(180, 16)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Chart area"
        '
        'ChartHostPanel
        '
        Me.ChartHostPanel.Controls.Add(Me.ChartControl)
        Me.ChartHostPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartHostPanel.Location = New System.Drawing.Point(0, 0)
        Me.ChartHostPanel.Name = "Panel3"
        Me.ChartHostPanel.Size = New System.Drawing.Size(657, 627)
        Me.ChartHostPanel.TabIndex = 6
        '
        'ChartControl
        '
        Me.ChartControl.AutoRefresh = False
        Me.ChartControl.BackColor = System.Drawing.SystemColors.Control
        Me.ChartControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.ChartControl.Location = New System.Drawing.Point(0, 0)
        Me.ChartControl.Name = "NChartControl2"
        Me.ChartControl.Size = New System.Drawing.Size(657, 627)
        Me.ChartControl.State = CType(resources.GetObject("NChartControl2.State"), Nevron.Chart.WinForm.NState)
        Me.ChartControl.TabIndex = 0
        Me.ChartControl.Text = "NChartControl2"
        '
        'HeatMapForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(857, 627)
        Me.Controls.Add(Me.ChartHostPanel)
        Me.Controls.Add(Me.SidePanel)
        Me.Name = "HeatMapForm"
        Me.Text = "Gantt"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.NGroupBox1.ResumeLayout(False)
        Me.SidePanel.ResumeLayout(False)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ChartHostPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Label21 As System.Windows.Forms.Label
    Private WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents TextBox10 As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents TextBox11 As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents NComboBox4 As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents NComboBox3 As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents NGroupBox1 As Nevron.UI.WinForm.Controls.NGroupBox
    Private WithEvents NCheckBox1 As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents NCheckBox2 As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents NCheckBox3 As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents NCheckBox4 As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents SidePanel As System.Windows.Forms.Panel
    Friend WithEvents ChartHostPanel As System.Windows.Forms.Panel
    Friend WithEvents ChartControl As Nevron.Chart.WinForm.NChartControl
    Friend WithEvents NextPageButton As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents DetailTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Private WithEvents NButton4 As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents NButton3 As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PreviousPageButton As Nevron.UI.WinForm.Controls.NButton
End Class

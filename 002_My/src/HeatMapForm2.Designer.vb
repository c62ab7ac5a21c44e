<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class HeatMapForm2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HeatMapForm2))
        Me.MainChart = New Nevron.Chart.WinForm.NChartControl()
        Me.PreviewBottom = New Nevron.Chart.NChartPreviewControl()
        Me.SidePanel = New System.Windows.Forms.Panel()
        Me.AnalyzeIcon = New System.Windows.Forms.PictureBox()
        Me.Button7 = New Nevron.UI.WinForm.Controls.NButton()
        Me.NUpDownASP = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.NUpDownASI = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NStatusBar4 = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.NStatusBar3 = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SummaryBox = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.GroupBox1 = New Nevron.UI.WinForm.Controls.NGroupBox()
        Me.FullModeRadio = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.NUpDownZ = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ReportBox = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New Nevron.UI.WinForm.Controls.NButton()
        Me.Button5 = New Nevron.UI.WinForm.Controls.NButton()
        Me.Button1 = New Nevron.UI.WinForm.Controls.NButton()
        Me.SidePanel.SuspendLayout()
        CType(Me.AnalyzeIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDownASP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDownASI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NUpDownZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainChart
        '
        Me.MainChart.AutoRefresh = False
        Me.MainChart.BackColor = System.Drawing.SystemColors.Control
        Me.MainChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainChart.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.MainChart.Location = New System.Drawing.Point(0, 0)
        Me.MainChart.Name = "MainChart"
        Me.MainChart.Size = New System.Drawing.Size(1084, 749)
        Me.MainChart.State = CType(resources.GetObject("MainChart.State"), Nevron.Chart.WinForm.NState)
        Me.MainChart.TabIndex = 2
        Me.MainChart.Text = "MainChart"
        '
        'PreviewBottom
        '
        Me.PreviewBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewBottom.Location = New System.Drawing.Point(0, 0)
        Me.PreviewBottom.Name = "PreviewBottom"
        Me.PreviewBottom.Size = New System.Drawing.Size(1084, 749)
        Me.PreviewBottom.TabIndex = 0
        Me.PreviewBottom.Text = "PreviewBottom"
        '
        'SidePanel
        '
        Me.SidePanel.Controls.Add(Me.AnalyzeIcon)
        Me.SidePanel.Controls.Add(Me.Button7)
        Me.SidePanel.Controls.Add(Me.NUpDownASP)
        Me.SidePanel.Controls.Add(Me.NUpDownASI)
        Me.SidePanel.Controls.Add(Me.Label11)
        Me.SidePanel.Controls.Add(Me.Label17)
        Me.SidePanel.Controls.Add(Me.NStatusBar4)
        Me.SidePanel.Controls.Add(Me.NStatusBar3)
        Me.SidePanel.Controls.Add(Me.Label9)
        Me.SidePanel.Controls.Add(Me.Label10)
        Me.SidePanel.Controls.Add(Me.Label8)
        Me.SidePanel.Controls.Add(Me.SummaryBox)
        Me.SidePanel.Controls.Add(Me.GroupBox1)
        Me.SidePanel.Controls.Add(Me.ReportBox)
        Me.SidePanel.Controls.Add(Me.DataGrid)
        Me.SidePanel.Controls.Add(Me.Label2)
        Me.SidePanel.Controls.Add(Me.Button2)
        Me.SidePanel.Controls.Add(Me.Button5)
        Me.SidePanel.Controls.Add(Me.Button1)
        Me.SidePanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.SidePanel.Location = New System.Drawing.Point(884, 0)
        Me.SidePanel.Name = "SidePanel"
        Me.SidePanel.Size = New System.Drawing.Size(200, 749)
        Me.SidePanel.TabIndex = 4
        '
        'AnalyzeIcon
        '
        Me.AnalyzeIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AnalyzeIcon.Image = CType(Resources2.ResourceBitmap47, System.Drawing.Image)
        Me.AnalyzeIcon.Location = New System.Drawing.Point(17, 631)
        Me.AnalyzeIcon.Name = "AnalyzeIcon"
        Me.AnalyzeIcon.Size = New System.Drawing.Size(22, 21)
        Me.AnalyzeIcon.TabIndex = 54
        Me.AnalyzeIcon.TabStop = False
        '
        'Button7
        '
        Me.Button7.Border.BaseColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Button7.Location = New System.Drawing.Point(18, 657)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(86, 23)
        Me.Button7.TabIndex = 53
        Me.Button7.Text = "Visualizza"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'NUpDownASP
        '
        Me.NUpDownASP.Location = New System.Drawing.Point(62, 630)
        Me.NUpDownASP.Name = "NUpDownASP"
        Me.NUpDownASP.Size = New System.Drawing.Size(50, 20)
        Me.NUpDownASP.TabIndex = 52
        '
        'NUpDownASI
        '
        Me.NUpDownASI.Location = New System.Drawing.Point(138, 630)
        Me.NUpDownASI.Name = "NUpDownASI"
        Me.NUpDownASI.Size = New System.Drawing.Size(50, 20)
        Me.NUpDownASI.TabIndex = 51
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(117, 635)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 17)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "I"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(40, 635)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 17)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "B"
        '
        'NStatusBar4
        '
        Me.NStatusBar4.Location = New System.Drawing.Point(121, 49)
        Me.NStatusBar4.Name = "NStatusBar4"
        Me.NStatusBar4.ReadOnly = True
        Me.NStatusBar4.Size = New System.Drawing.Size(55, 18)
        Me.NStatusBar4.TabIndex = 47
        '
        'NStatusBar3
        '
        Me.NStatusBar3.Location = New System.Drawing.Point(41, 49)
        Me.NStatusBar3.Name = "NStatusBar3"
        Me.NStatusBar3.ReadOnly = True
        Me.NStatusBar3.Size = New System.Drawing.Size(55, 18)
        Me.NStatusBar3.TabIndex = 45
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(102, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 16)
        Me.Label9.TabIndex = 46
        Me.Label9.Text = "I"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(20, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 16)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "B"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(17, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 16)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "Si passa a Digital"
        '
        'SummaryBox
        '
        Me.SummaryBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryBox.Location = New System.Drawing.Point(17, 515)
        Me.SummaryBox.Multiline = True
        Me.SummaryBox.Name = "SummaryBox"
        Me.SummaryBox.Size = New System.Drawing.Size(171, 20)
        Me.SummaryBox.TabIndex = 42
        Me.SummaryBox.Text = "RISULTATI SPECTRAL MAPPING"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FullModeRadio)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.NUpDownZ)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.ImageIndex = 0
        Me.GroupBox1.Location = New System.Drawing.Point(15, 73)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(172, 73)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Intensity"
        '
        'FullModeRadio
        '
        Me.FullModeRadio.AutoSize = True
        Me.FullModeRadio.Checked = True
        Me.FullModeRadio.Location = New System.Drawing.Point(17, 44)
        Me.FullModeRadio.Name = "FullModeRadio"
        Me.FullModeRadio.Size = New System.Drawing.Size(138, 17)
        Me.FullModeRadio.TabIndex = 30
        Me.FullModeRadio.TabStop = True
        Me.FullModeRadio.Text = ""
        Me.FullModeRadio.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(17, 21)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(127, 17)
        Me.RadioButton1.TabIndex = 29
        Me.RadioButton1.Text = ""
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'NUpDownZ
        '
        Me.NUpDownZ.DecimalPlaces = 2
        Me.NUpDownZ.Location = New System.Drawing.Point(94, 138)
        Me.NUpDownZ.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUpDownZ.Name = "NUpDownZ"
        Me.NUpDownZ.Size = New System.Drawing.Size(64, 20)
        Me.NUpDownZ.TabIndex = 24
        Me.NUpDownZ.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDownZ.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Hz / Y"
        Me.Label4.Visible = False
        '
        'ReportBox
        '
        Me.ReportBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportBox.Location = New System.Drawing.Point(17, 145)
        Me.ReportBox.Multiline = True
        Me.ReportBox.Name = "ReportBox"
        Me.ReportBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ReportBox.Size = New System.Drawing.Size(171, 20)
        Me.ReportBox.TabIndex = 40
        Me.ReportBox.Text = "RISULTATI SPECTRAL MAPPING"
        '
        'DataGrid
        '
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.Location = New System.Drawing.Point(172, 507)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.Size = New System.Drawing.Size(25, 36)
        Me.DataGrid.TabIndex = 39
        Me.DataGrid.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 13)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "NUMERO DI DIMENSIONI"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(18, 716)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(172, 23)
        Me.Button2.TabIndex = 36
        Me.Button2.Text = "Grafico Siti Rilevati VS Dimensioni"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(18, 686)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(172, 23)
        Me.Button5.TabIndex = 35
        Me.Button5.Text = "Torna ai risultati precedenti"
        '
        'Button1
        '
        Me.Button1.Border.BaseColor = System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(105, 657)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 23)
        Me.Button1.TabIndex = 31
        Me.Button1.Text = "Dettaglio"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'HeatMapForm2
        '
        Me.ClientSize = New System.Drawing.Size(1084, 749)
        Me.Controls.Add(Me.SidePanel)
        Me.Controls.Add(Me.MainChart)
        Me.Controls.Add(Me.PreviewBottom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "HeatMapForm2"
        Me.Text = "Form3"
        Me.SidePanel.ResumeLayout(False)
        Me.SidePanel.PerformLayout()
        CType(Me.AnalyzeIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDownASP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDownASI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NUpDownZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PreviewLeft As Nevron.Chart.NChartPreviewControl
    Friend WithEvents PreviewRight As Nevron.Chart.NChartPreviewControl
    Friend WithEvents ChartEditor As Nevron.Chart.NChartControlEditorUC
    Friend WithEvents PreviewBottom As Nevron.Chart.NChartPreviewControl
    Friend WithEvents MainChart As Nevron.Chart.WinForm.NChartControl
    Friend WithEvents SidePanel As System.Windows.Forms.Panel
    Private WithEvents Button1 As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents Button5 As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents Button2 As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ReportBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents GroupBox1 As Nevron.UI.WinForm.Controls.NGroupBox
    Friend WithEvents FullModeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Private WithEvents NUpDownZ As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SummaryBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents NStatusBar4 As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents NStatusBar3 As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents NUpDownASI As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents NUpDownASP As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents Button7 As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents AnalyzeIcon As System.Windows.Forms.PictureBox
End Class

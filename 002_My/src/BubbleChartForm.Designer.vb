<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BubbleChartForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BubbleChartForm))
        Me.ChartControl = New Nevron.Chart.WinForm.NChartControl()
        Me.PreviewChartThree = New Nevron.Chart.NChartPreviewControl()
        Me.SidePanel = New System.Windows.Forms.Panel()
        Me.NominalNumericSizeMax = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.NominalNumericSizeMin = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NGroupBox2 = New Nevron.UI.WinForm.Controls.NGroupBox()
        Me.LabelsCheckRadio = New System.Windows.Forms.RadioButton()
        Me.LabelsOffRadio = New System.Windows.Forms.RadioButton()
        Me.NOutLinerYSD = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NOutLinerEDA = New Nevron.UI.WinForm.Controls.NGroupBox()
        Me.NckAxisZ = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.SeventhRadio = New System.Windows.Forms.RadioButton()
        Me.EighthRadio = New System.Windows.Forms.RadioButton()
        Me.NOutlinerEDAFULL = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NGroupBoxOutLinerEDA = New Nevron.UI.WinForm.Controls.NGroupBox()
        Me.NOutLiner = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.GridRadioB = New System.Windows.Forms.RadioButton()
        Me.ConstLineTwoRadio = New System.Windows.Forms.RadioButton()
        Me.OLNORM = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NsOutliersZsdMax = New Nevron.UI.WinForm.Controls.NGroupBox()
        Me.NOutLinerZsdCheck = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.ConstLineFourRadio = New System.Windows.Forms.RadioButton()
        Me.ConstLineFiveRadio = New System.Windows.Forms.RadioButton()
        Me.NOutLinerZSD = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NGroupBoxLabel = New Nevron.UI.WinForm.Controls.NGroupBox()
        Me.ConstLineOneRadio = New System.Windows.Forms.RadioButton()
        Me.GridRadioA = New System.Windows.Forms.RadioButton()
        Me.NNumericLabelOpas = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.NLabelOpasLabel = New System.Windows.Forms.Label()
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.NNominalNumericControlLabel = New System.Windows.Forms.Label()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.DataTableButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.ExportButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.NudDepth = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.NudHeight = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.NudWidth = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.FontButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.NGroupBox3D = New Nevron.UI.WinForm.Controls.NGroupBox()
        Me.Radio3D = New System.Windows.Forms.RadioButton()
        Me.Radio2D = New System.Windows.Forms.RadioButton()
        Me.NumericHidden3D = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.Label3DHidden = New System.Windows.Forms.Label()
        Me.NCkOffLighting = New System.Windows.Forms.RadioButton()
        Me.NCkOnLighting = New System.Windows.Forms.RadioButton()
        Me.LabelStyle = New System.Windows.Forms.Label()
        Me.NTipologia = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.NGroupBoxProjection = New Nevron.UI.WinForm.Controls.NGroupBox()
        Me.NudZoom = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.NudElevation = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.NudRotation = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.LabelZoom = New System.Windows.Forms.Label()
        Me.LabelElevation = New System.Windows.Forms.Label()
        Me.LabelRotation = New System.Windows.Forms.Label()
        Me.LabelDepth = New System.Windows.Forms.Label()
        Me.LabelHeight = New System.Windows.Forms.Label()
        Me.LabelWidth = New System.Windows.Forms.Label()
        Me.LabelSize = New System.Windows.Forms.Label()
        Me.LabelSizeMin = New System.Windows.Forms.Label()
        Me.LabelSizeMax = New System.Windows.Forms.Label()
        Me.SidePanel.SuspendLayout()
        CType(Me.NominalNumericSizeMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NominalNumericSizeMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NGroupBox2.SuspendLayout()
        CType(Me.NOutLinerYSD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NOutLinerEDA.SuspendLayout()
        CType(Me.NckAxisZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NOutlinerEDAFULL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NGroupBoxOutLinerEDA.SuspendLayout()
        CType(Me.NOutLiner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OLNORM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NsOutliersZsdMax.SuspendLayout()
        CType(Me.NOutLinerZsdCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NOutLinerZSD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NGroupBoxLabel.SuspendLayout()
        CType(Me.NNumericLabelOpas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NGroupBox3D.SuspendLayout()
        CType(Me.NumericHidden3D, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NGroupBoxProjection.SuspendLayout()
        CType(Me.NudZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudElevation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudRotation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChartControl
        '
        Me.ChartControl.AutoRefresh = False
        Me.ChartControl.BackColor = System.Drawing.SystemColors.Control
        Me.ChartControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.ChartControl.Location = New System.Drawing.Point(0, 0)
        Me.ChartControl.Name = "NChartControl1"
        Me.ChartControl.Size = New System.Drawing.Size(1182, 646)
        Me.ChartControl.State = CType(resources.GetObject("NChartControl1.State"), Nevron.Chart.WinForm.NState)
        Me.ChartControl.TabIndex = 2
        Me.ChartControl.Text = "NChartControl1"
        '
        'PreviewChartThree
        '
        Me.PreviewChartThree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewChartThree.Location = New System.Drawing.Point(0, 0)
        Me.PreviewChartThree.Name = "NChartPreviewControl1"
        Me.PreviewChartThree.Size = New System.Drawing.Size(1182, 646)
        Me.PreviewChartThree.TabIndex = 0
        Me.PreviewChartThree.Text = "NChartPreviewControl1"
        '
        'SidePanel
        '
        Me.SidePanel.Controls.Add(Me.LabelSizeMax)
        Me.SidePanel.Controls.Add(Me.LabelSizeMin)
        Me.SidePanel.Controls.Add(Me.NominalNumericSizeMax)
        Me.SidePanel.Controls.Add(Me.NominalNumericSizeMin)
        Me.SidePanel.Controls.Add(Me.Label3)
        Me.SidePanel.Controls.Add(Me.NGroupBox2)
        Me.SidePanel.Controls.Add(Me.NOutLinerEDA)
        Me.SidePanel.Controls.Add(Me.NGroupBoxOutLinerEDA)
        Me.SidePanel.Controls.Add(Me.NsOutliersZsdMax)
        Me.SidePanel.Controls.Add(Me.NGroupBoxLabel)
        Me.SidePanel.Controls.Add(Me.DataGrid)
        Me.SidePanel.Controls.Add(Me.NNominalNumericControlLabel)
        Me.SidePanel.Controls.Add(Me.RefreshButton)
        Me.SidePanel.Controls.Add(Me.DataTableButton)
        Me.SidePanel.Controls.Add(Me.ExportButton)
        Me.SidePanel.Controls.Add(Me.NudDepth)
        Me.SidePanel.Controls.Add(Me.NudHeight)
        Me.SidePanel.Controls.Add(Me.NudWidth)
        Me.SidePanel.Controls.Add(Me.FontButton)
        Me.SidePanel.Controls.Add(Me.NGroupBox3D)
        Me.SidePanel.Controls.Add(Me.NCkOffLighting)
        Me.SidePanel.Controls.Add(Me.NCkOnLighting)
        Me.SidePanel.Controls.Add(Me.LabelStyle)
        Me.SidePanel.Controls.Add(Me.NTipologia)
        Me.SidePanel.Controls.Add(Me.NGroupBoxProjection)
        Me.SidePanel.Controls.Add(Me.LabelDepth)
        Me.SidePanel.Controls.Add(Me.LabelHeight)
        Me.SidePanel.Controls.Add(Me.LabelWidth)
        Me.SidePanel.Controls.Add(Me.LabelSize)
        Me.SidePanel.AutoScroll = True
        Me.SidePanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.SidePanel.Location = New System.Drawing.Point(982, 0)
        Me.SidePanel.Name = "Panel1"
        Me.SidePanel.Size = New System.Drawing.Size(200, 646)
        Me.SidePanel.TabIndex = 4
        '
        'NominalNumericSizeMax
        '
        Me.NominalNumericSizeMax.DecimalPlaces = 2
        Me.NominalNumericSizeMax.Location = New System.Drawing.Point(133, 425)
        Me.NominalNumericSizeMax.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NominalNumericSizeMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NominalNumericSizeMax.Name = "NominalNumericSizeMax"
        Me.NominalNumericSizeMax.Size = New System.Drawing.Size(46, 22)
        Me.NominalNumericSizeMax.TabIndex = 45
        Me.NominalNumericSizeMax.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NominalNumericSizeMin
        '
        Me.NominalNumericSizeMin.DecimalPlaces = 2
        Me.NominalNumericSizeMin.Location = New System.Drawing.Point(49, 425)
        Me.NominalNumericSizeMin.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NominalNumericSizeMin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NominalNumericSizeMin.Name = "NominalNumericSizeMin"
        Me.NominalNumericSizeMin.Size = New System.Drawing.Size(46, 22)
        Me.NominalNumericSizeMin.TabIndex = 44
        Me.NominalNumericSizeMin.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(19, 403)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(164, 17)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "Flag Size (min, max) (%):"
        '
        'NGroupBox2
        '
        Me.NGroupBox2.Controls.Add(Me.LabelsCheckRadio)
        Me.NGroupBox2.Controls.Add(Me.LabelsOffRadio)
        Me.NGroupBox2.Controls.Add(Me.NOutLinerYSD)
        Me.NGroupBox2.Controls.Add(Me.Label6)
        Me.NGroupBox2.ImageIndex = 0
        Me.NGroupBox2.Location = New System.Drawing.Point(22, 590)
        Me.NGroupBox2.Name = "NGroupBox2"
        Me.NGroupBox2.Size = New System.Drawing.Size(151, 45)
        Me.NGroupBox2.TabIndex = 41
        Me.NGroupBox2.TabStop = False
        Me.NGroupBox2.Text = "Outliers ΔY (1-10)"
        '
        'LabelsCheckRadio
        '
        Me.LabelsCheckRadio.AutoSize = True
        Me.LabelsCheckRadio.Location = New System.Drawing.Point(71, 21)
        Me.LabelsCheckRadio.Name = "LabelsCheckRadio"
        Me.LabelsCheckRadio.Size = New System.Drawing.Size(58, 21)
        Me.LabelsCheckRadio.TabIndex = 30
        Me.LabelsCheckRadio.Text = "NONE"
        Me.LabelsCheckRadio.UseVisualStyleBackColor = True
        '
        'LabelsOffRadio
        '
        Me.LabelsOffRadio.AutoSize = True
        Me.LabelsOffRadio.Checked = True
        Me.LabelsOffRadio.Location = New System.Drawing.Point(12, 21)
        Me.LabelsOffRadio.Name = "LabelsOffRadio"
        Me.LabelsOffRadio.Size = New System.Drawing.Size(63, 21)
        Me.LabelsOffRadio.TabIndex = 29
        Me.LabelsOffRadio.TabStop = True
        Me.LabelsOffRadio.Text = "REMOVE"
        Me.LabelsOffRadio.UseVisualStyleBackColor = True
        '
        'NOutLinerYSD
        '
        Me.NOutLinerYSD.DecimalPlaces = 2
        Me.NOutLinerYSD.Location = New System.Drawing.Point(94, 138)
        Me.NOutLinerYSD.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NOutLinerYSD.Name = "NOutLinerYSD"
        Me.NOutLinerYSD.Size = New System.Drawing.Size(64, 22)
        Me.NOutLinerYSD.TabIndex = 24
        Me.NOutLinerYSD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NOutLinerYSD.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 16)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "ΔY (SD):"
        Me.Label6.Visible = False
        '
        'NOutLinerEDA
        '
        Me.NOutLinerEDA.Controls.Add(Me.NckAxisZ)
        Me.NOutLinerEDA.Controls.Add(Me.SeventhRadio)
        Me.NOutLinerEDA.Controls.Add(Me.EighthRadio)
        Me.NOutLinerEDA.Controls.Add(Me.NOutlinerEDAFULL)
        Me.NOutLinerEDA.Controls.Add(Me.Label4)
        Me.NOutLinerEDA.ImageIndex = 0
        Me.NOutLinerEDA.Location = New System.Drawing.Point(16, 200)
        Me.NOutLinerEDA.Name = "NOutLinerEDA"
        Me.NOutLinerEDA.Size = New System.Drawing.Size(176, 40)
        Me.NOutLinerEDA.TabIndex = 33
        Me.NOutLinerEDA.TabStop = False
        Me.NOutLinerEDA.Text = "Outliers EDA (1-10)"
        '
        'NckAxisZ
        '
        Me.NckAxisZ.DecimalPlaces = 2
        Me.NckAxisZ.Enabled = False
        Me.NckAxisZ.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NckAxisZ.Location = New System.Drawing.Point(111, 17)
        Me.NckAxisZ.Name = "NckAxisZ"
        Me.NckAxisZ.Size = New System.Drawing.Size(50, 22)
        Me.NckAxisZ.TabIndex = 31
        '
        'SeventhRadio
        '
        Me.SeventhRadio.AutoSize = True
        Me.SeventhRadio.Location = New System.Drawing.Point(62, 19)
        Me.SeventhRadio.Name = "SeventhRadio"
        Me.SeventhRadio.Size = New System.Drawing.Size(44, 21)
        Me.SeventhRadio.TabIndex = 30
        Me.SeventhRadio.Text = "none"
        Me.SeventhRadio.UseCompatibleTextRendering = True
        Me.SeventhRadio.UseVisualStyleBackColor = True
        '
        'EighthRadio
        '
        Me.EighthRadio.AutoSize = True
        Me.EighthRadio.Checked = True
        Me.EighthRadio.Location = New System.Drawing.Point(17, 19)
        Me.EighthRadio.Name = "EighthRadio"
        Me.EighthRadio.Size = New System.Drawing.Size(48, 21)
        Me.EighthRadio.TabIndex = 29
        Me.EighthRadio.TabStop = True
        Me.EighthRadio.Text = "NON"
        Me.EighthRadio.UseVisualStyleBackColor = True
        '
        'NOutlinerEDAFULL
        '
        Me.NOutlinerEDAFULL.DecimalPlaces = 2
        Me.NOutlinerEDAFULL.Location = New System.Drawing.Point(94, 138)
        Me.NOutlinerEDAFULL.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NOutlinerEDAFULL.Name = "NOutlinerEDAFULL"
        Me.NOutlinerEDAFULL.Size = New System.Drawing.Size(64, 22)
        Me.NOutlinerEDAFULL.TabIndex = 24
        Me.NOutlinerEDAFULL.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NOutlinerEDAFULL.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "ΔY (SD):"
        Me.Label4.Visible = False
        '
        'NGroupBoxOutLinerEDA
        '
        Me.NGroupBoxOutLinerEDA.Controls.Add(Me.NOutLiner)
        Me.NGroupBoxOutLinerEDA.Controls.Add(Me.GridRadioB)
        Me.NGroupBoxOutLinerEDA.Controls.Add(Me.ConstLineTwoRadio)
        Me.NGroupBoxOutLinerEDA.Controls.Add(Me.OLNORM)
        Me.NGroupBoxOutLinerEDA.Controls.Add(Me.Label2)
        Me.NGroupBoxOutLinerEDA.ImageIndex = 0
        Me.NGroupBoxOutLinerEDA.Location = New System.Drawing.Point(16, 154)
        Me.NGroupBoxOutLinerEDA.Name = "NGroupBoxOutLinerEDA"
        Me.NGroupBoxOutLinerEDA.Size = New System.Drawing.Size(176, 40)
        Me.NGroupBoxOutLinerEDA.TabIndex = 32
        Me.NGroupBoxOutLinerEDA.TabStop = False
        Me.NGroupBoxOutLinerEDA.Text = "Outliers EDA (1-10)"
        '
        'NOutLiner
        '
        Me.NOutLiner.DecimalPlaces = 2
        Me.NOutLiner.Enabled = False
        Me.NOutLiner.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NOutLiner.Location = New System.Drawing.Point(111, 17)
        Me.NOutLiner.Name = "NOutLiner"
        Me.NOutLiner.Size = New System.Drawing.Size(50, 22)
        Me.NOutLiner.TabIndex = 31
        '
        'GridRadioB
        '
        Me.GridRadioB.AutoSize = True
        Me.GridRadioB.Location = New System.Drawing.Point(62, 19)
        Me.GridRadioB.Name = "GridRadioB"
        Me.GridRadioB.Size = New System.Drawing.Size(44, 21)
        Me.GridRadioB.TabIndex = 30
        Me.GridRadioB.Text = "none"
        Me.GridRadioB.UseCompatibleTextRendering = True
        Me.GridRadioB.UseVisualStyleBackColor = True
        '
        'ConstLineTwoRadio
        '
        Me.ConstLineTwoRadio.AutoSize = True
        Me.ConstLineTwoRadio.Checked = True
        Me.ConstLineTwoRadio.Location = New System.Drawing.Point(17, 19)
        Me.ConstLineTwoRadio.Name = "ConstLineTwoRadio"
        Me.ConstLineTwoRadio.Size = New System.Drawing.Size(48, 21)
        Me.ConstLineTwoRadio.TabIndex = 29
        Me.ConstLineTwoRadio.TabStop = True
        Me.ConstLineTwoRadio.Text = "NON"
        Me.ConstLineTwoRadio.UseVisualStyleBackColor = True
        '
        'OLNORM
        '
        Me.OLNORM.DecimalPlaces = 2
        Me.OLNORM.Location = New System.Drawing.Point(94, 138)
        Me.OLNORM.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.OLNORM.Name = "OLNORM"
        Me.OLNORM.Size = New System.Drawing.Size(64, 22)
        Me.OLNORM.TabIndex = 24
        Me.OLNORM.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.OLNORM.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "ΔY (SD):"
        Me.Label2.Visible = False
        '
        'NsOutliersZsdMax
        '
        Me.NsOutliersZsdMax.Controls.Add(Me.NOutLinerZsdCheck)
        Me.NsOutliersZsdMax.Controls.Add(Me.ConstLineFourRadio)
        Me.NsOutliersZsdMax.Controls.Add(Me.ConstLineFiveRadio)
        Me.NsOutliersZsdMax.Controls.Add(Me.NOutLinerZSD)
        Me.NsOutliersZsdMax.Controls.Add(Me.Label1)
        Me.NsOutliersZsdMax.ImageIndex = 0
        Me.NsOutliersZsdMax.Location = New System.Drawing.Point(16, 248)
        Me.NsOutliersZsdMax.Name = "NsOutliersZsdMax"
        Me.NsOutliersZsdMax.Size = New System.Drawing.Size(176, 40)
        Me.NsOutliersZsdMax.TabIndex = 31
        Me.NsOutliersZsdMax.TabStop = False
        Me.NsOutliersZsdMax.Text = "Outliers ZSD (1-10)"
        '
        'NOutLinerZsdCheck
        '
        Me.NOutLinerZsdCheck.DecimalPlaces = 2
        Me.NOutLinerZsdCheck.Enabled = False
        Me.NOutLinerZsdCheck.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NOutLinerZsdCheck.Location = New System.Drawing.Point(111, 17)
        Me.NOutLinerZsdCheck.Name = "NOutLinerZsdCheck"
        Me.NOutLinerZsdCheck.Size = New System.Drawing.Size(50, 22)
        Me.NOutLinerZsdCheck.TabIndex = 31
        '
        'ConstLineFourRadio
        '
        Me.ConstLineFourRadio.AutoSize = True
        Me.ConstLineFourRadio.Location = New System.Drawing.Point(62, 19)
        Me.ConstLineFourRadio.Name = "ConstLineFourRadio"
        Me.ConstLineFourRadio.Size = New System.Drawing.Size(44, 21)
        Me.ConstLineFourRadio.TabIndex = 30
        Me.ConstLineFourRadio.Text = "none"
        Me.ConstLineFourRadio.UseCompatibleTextRendering = True
        Me.ConstLineFourRadio.UseVisualStyleBackColor = True
        '
        'ConstLineFiveRadio
        '
        Me.ConstLineFiveRadio.AutoSize = True
        Me.ConstLineFiveRadio.Checked = True
        Me.ConstLineFiveRadio.Location = New System.Drawing.Point(17, 19)
        Me.ConstLineFiveRadio.Name = "ConstLineFiveRadio"
        Me.ConstLineFiveRadio.Size = New System.Drawing.Size(48, 21)
        Me.ConstLineFiveRadio.TabIndex = 29
        Me.ConstLineFiveRadio.TabStop = True
        Me.ConstLineFiveRadio.Text = "NON"
        Me.ConstLineFiveRadio.UseVisualStyleBackColor = True
        '
        'NOutLinerZSD
        '
        Me.NOutLinerZSD.DecimalPlaces = 2
        Me.NOutLinerZSD.Location = New System.Drawing.Point(94, 138)
        Me.NOutLinerZSD.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NOutLinerZSD.Name = "NOutLinerZSD"
        Me.NOutLinerZSD.Size = New System.Drawing.Size(64, 22)
        Me.NOutLinerZSD.TabIndex = 24
        Me.NOutLinerZSD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NOutLinerZSD.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 142)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "ΔY (SD):"
        Me.Label1.Visible = False
        '
        'NGroupBoxLabel
        '
        Me.NGroupBoxLabel.Controls.Add(Me.ConstLineOneRadio)
        Me.NGroupBoxLabel.Controls.Add(Me.GridRadioA)
        Me.NGroupBoxLabel.Controls.Add(Me.NNumericLabelOpas)
        Me.NGroupBoxLabel.Controls.Add(Me.NLabelOpasLabel)
        Me.NGroupBoxLabel.ImageIndex = 0
        Me.NGroupBoxLabel.Location = New System.Drawing.Point(22, 539)
        Me.NGroupBoxLabel.Name = "NGroupBoxLabel"
        Me.NGroupBoxLabel.Size = New System.Drawing.Size(151, 45)
        Me.NGroupBoxLabel.TabIndex = 40
        Me.NGroupBoxLabel.TabStop = False
        Me.NGroupBoxLabel.Text = "Labels Opacity (50-255)"
        '
        'ConstLineOneRadio
        '
        Me.ConstLineOneRadio.AutoSize = True
        Me.ConstLineOneRadio.Checked = True
        Me.ConstLineOneRadio.Location = New System.Drawing.Point(71, 21)
        Me.ConstLineOneRadio.Name = "ConstLineOneRadio"
        Me.ConstLineOneRadio.Size = New System.Drawing.Size(58, 21)
        Me.ConstLineOneRadio.TabIndex = 30
        Me.ConstLineOneRadio.TabStop = True
        Me.ConstLineOneRadio.Text = "NONE"
        Me.ConstLineOneRadio.UseVisualStyleBackColor = True
        '
        'GridRadioA
        '
        Me.GridRadioA.AutoSize = True
        Me.GridRadioA.Location = New System.Drawing.Point(12, 21)
        Me.GridRadioA.Name = "GridRadioA"
        Me.GridRadioA.Size = New System.Drawing.Size(63, 21)
        Me.GridRadioA.TabIndex = 29
        Me.GridRadioA.Text = "REMOVE"
        Me.GridRadioA.UseVisualStyleBackColor = True
        '
        'NNumericLabelOpas
        '
        Me.NNumericLabelOpas.DecimalPlaces = 2
        Me.NNumericLabelOpas.Location = New System.Drawing.Point(94, 138)
        Me.NNumericLabelOpas.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NNumericLabelOpas.Name = "NNumericLabelOpas"
        Me.NNumericLabelOpas.Size = New System.Drawing.Size(64, 22)
        Me.NNumericLabelOpas.TabIndex = 24
        Me.NNumericLabelOpas.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NNumericLabelOpas.Visible = False
        '
        'NLabelOpasLabel
        '
        Me.NLabelOpasLabel.Location = New System.Drawing.Point(6, 142)
        Me.NLabelOpasLabel.Name = "NLabelOpasLabel"
        Me.NLabelOpasLabel.Size = New System.Drawing.Size(48, 16)
        Me.NLabelOpasLabel.TabIndex = 23
        Me.NLabelOpasLabel.Text = "ΔY (SD):"
        Me.NLabelOpasLabel.Visible = False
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
        'NNominalNumericControlLabel
        '
        Me.NNominalNumericControlLabel.AutoSize = True
        Me.NNominalNumericControlLabel.Location = New System.Drawing.Point(17, 39)
        Me.NNominalNumericControlLabel.Name = "NNominalNumericControlLabel"
        Me.NNominalNumericControlLabel.Size = New System.Drawing.Size(166, 17)
        Me.NNominalNumericControlLabel.TabIndex = 38
        Me.NNominalNumericControlLabel.Text = "Numeric Chart Control"
        '
        'RefreshButton
        '
        Me.RefreshButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.RefreshButton.Location = New System.Drawing.Point(0, 0)
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Size = New System.Drawing.Size(200, 27)
        Me.RefreshButton.TabIndex = 37
        Me.RefreshButton.Text = "Refresh"
        Me.RefreshButton.UseVisualStyleBackColor = True
        '
        'DataTableButton
        '
        Me.DataTableButton.Location = New System.Drawing.Point(16, 699)
        Me.DataTableButton.Name = "DataTableButton"
        Me.DataTableButton.Size = New System.Drawing.Size(172, 23)
        Me.DataTableButton.TabIndex = 36
        Me.DataTableButton.Text = "Data Table"
        '
        'ExportButton
        '
        Me.ExportButton.Location = New System.Drawing.Point(16, 670)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Size = New System.Drawing.Size(172, 23)
        Me.ExportButton.TabIndex = 35
        Me.ExportButton.Text = "Export Image"
        '
        'NudDepth
        '
        Me.NudDepth.DecimalPlaces = 2
        Me.NudDepth.Location = New System.Drawing.Point(124, 374)
        Me.NudDepth.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NudDepth.Name = "NudDepth"
        Me.NudDepth.Size = New System.Drawing.Size(55, 22)
        Me.NudDepth.TabIndex = 34
        Me.NudDepth.ThousandsSeparator = True
        Me.NudDepth.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NudHeight
        '
        Me.NudHeight.DecimalPlaces = 2
        Me.NudHeight.Location = New System.Drawing.Point(40, 374)
        Me.NudHeight.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NudHeight.Name = "NudHeight"
        Me.NudHeight.Size = New System.Drawing.Size(55, 22)
        Me.NudHeight.TabIndex = 33
        Me.NudHeight.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NudWidth
        '
        Me.NudWidth.DecimalPlaces = 2
        Me.NudWidth.Location = New System.Drawing.Point(124, 348)
        Me.NudWidth.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NudWidth.Name = "NudWidth"
        Me.NudWidth.Size = New System.Drawing.Size(55, 22)
        Me.NudWidth.TabIndex = 32
        Me.NudWidth.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'FontButton
        '
        Me.FontButton.Location = New System.Drawing.Point(16, 641)
        Me.FontButton.Name = "FontButton"
        Me.FontButton.Size = New System.Drawing.Size(172, 23)
        Me.FontButton.TabIndex = 31
        Me.FontButton.Text = "Labels Font"
        Me.FontButton.UseVisualStyleBackColor = False
        '
        'NGroupBox3D
        '
        Me.NGroupBox3D.Controls.Add(Me.Radio3D)
        Me.NGroupBox3D.Controls.Add(Me.Radio2D)
        Me.NGroupBox3D.Controls.Add(Me.NumericHidden3D)
        Me.NGroupBox3D.Controls.Add(Me.Label3DHidden)
        Me.NGroupBox3D.ImageIndex = 0
        Me.NGroupBox3D.Location = New System.Drawing.Point(16, 300)
        Me.NGroupBox3D.Name = "NGroupBox3D"
        Me.NGroupBox3D.Size = New System.Drawing.Size(117, 47)
        Me.NGroupBox3D.TabIndex = 30
        Me.NGroupBox3D.TabStop = False
        Me.NGroupBox3D.Text = "NChartPreviewControl3DDimYAxis"
        '
        'Radio3D
        '
        Me.Radio3D.AutoSize = True
        Me.Radio3D.Checked = True
        Me.Radio3D.Location = New System.Drawing.Point(63, 21)
        Me.Radio3D.Name = "Radio3D"
        Me.Radio3D.Size = New System.Drawing.Size(45, 21)
        Me.Radio3D.TabIndex = 30
        Me.Radio3D.TabStop = True
        Me.Radio3D.Text = "NON"
        Me.Radio3D.UseVisualStyleBackColor = True
        '
        'Radio2D
        '
        Me.Radio2D.AutoSize = True
        Me.Radio2D.Location = New System.Drawing.Point(17, 21)
        Me.Radio2D.Name = "Radio2D"
        Me.Radio2D.Size = New System.Drawing.Size(45, 21)
        Me.Radio2D.TabIndex = 29
        Me.Radio2D.Text = "ROT"
        Me.Radio2D.UseVisualStyleBackColor = True
        '
        'NumericHidden3D
        '
        Me.NumericHidden3D.DecimalPlaces = 2
        Me.NumericHidden3D.Location = New System.Drawing.Point(94, 138)
        Me.NumericHidden3D.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericHidden3D.Name = "NumericHidden3D"
        Me.NumericHidden3D.Size = New System.Drawing.Size(64, 22)
        Me.NumericHidden3D.TabIndex = 24
        Me.NumericHidden3D.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericHidden3D.Visible = False
        '
        'Label3DHidden
        '
        Me.Label3DHidden.Location = New System.Drawing.Point(6, 142)
        Me.Label3DHidden.Name = "Label3DHidden"
        Me.Label3DHidden.Size = New System.Drawing.Size(48, 16)
        Me.Label3DHidden.TabIndex = 23
        Me.Label3DHidden.Text = "ΔY (SD):"
        Me.Label3DHidden.Visible = False
        '
        'NCkOffLighting
        '
        Me.NCkOffLighting.AutoSize = True
        Me.NCkOffLighting.Location = New System.Drawing.Point(34, 512)
        Me.NCkOffLighting.Name = "NCkOffLighting"
        Me.NCkOffLighting.Size = New System.Drawing.Size(83, 21)
        Me.NCkOffLighting.TabIndex = 28
        Me.NCkOffLighting.Text = "NOMINAL"
        Me.NCkOffLighting.UseVisualStyleBackColor = True
        '
        'NCkOnLighting
        '
        Me.NCkOnLighting.AutoSize = True
        Me.NCkOnLighting.Checked = True
        Me.NCkOnLighting.Location = New System.Drawing.Point(34, 485)
        Me.NCkOnLighting.Name = "NCkOnLighting"
        Me.NCkOnLighting.Size = New System.Drawing.Size(83, 21)
        Me.NCkOnLighting.TabIndex = 27
        Me.NCkOnLighting.TabStop = True
        Me.NCkOnLighting.Text = "BUBBLE"
        Me.NCkOnLighting.UseVisualStyleBackColor = True
        '
        'LabelStyle
        '
        Me.LabelStyle.AutoSize = True
        Me.LabelStyle.Location = New System.Drawing.Point(19, 461)
        Me.LabelStyle.Name = "LabelStyle"
        Me.LabelStyle.Size = New System.Drawing.Size(72, 17)
        Me.LabelStyle.TabIndex = 26
        Me.LabelStyle.Text = "Style Sheet:"
        '
        'NTipologia
        '
        Me.NTipologia.ListProperties.CheckBoxDataMember = ""
        Me.NTipologia.ListProperties.DataSource = Nothing
        Me.NTipologia.ListProperties.DisplayMember = ""
        Me.NTipologia.Location = New System.Drawing.Point(76, 458)
        Me.NTipologia.Name = "NTipologia"
        Me.NTipologia.Size = New System.Drawing.Size(115, 21)
        Me.NTipologia.TabIndex = 25
        '
        'NGroupBoxProjection
        '
        Me.NGroupBoxProjection.Controls.Add(Me.NudZoom)
        Me.NGroupBoxProjection.Controls.Add(Me.NudElevation)
        Me.NGroupBoxProjection.Controls.Add(Me.NudRotation)
        Me.NGroupBoxProjection.Controls.Add(Me.LabelZoom)
        Me.NGroupBoxProjection.Controls.Add(Me.LabelElevation)
        Me.NGroupBoxProjection.Controls.Add(Me.LabelRotation)
        Me.NGroupBoxProjection.ImageIndex = 0
        Me.NGroupBoxProjection.Location = New System.Drawing.Point(16, 64)
        Me.NGroupBoxProjection.Name = "NGroupBoxProjection"
        Me.NGroupBoxProjection.Size = New System.Drawing.Size(172, 93)
        Me.NGroupBoxProjection.TabIndex = 20
        Me.NGroupBoxProjection.TabStop = False
        Me.NGroupBoxProjection.Text = "Chart Type"
        '
        'NudZoom
        '
        Me.NudZoom.DecimalPlaces = 2
        Me.NudZoom.Location = New System.Drawing.Point(94, 64)
        Me.NudZoom.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NudZoom.Name = "NudZoom"
        Me.NudZoom.Size = New System.Drawing.Size(64, 22)
        Me.NudZoom.TabIndex = 7
        Me.NudZoom.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NudElevation
        '
        Me.NudElevation.DecimalPlaces = 2
        Me.NudElevation.Location = New System.Drawing.Point(94, 40)
        Me.NudElevation.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NudElevation.Minimum = New Decimal(New Integer() {10000, 0, 0, Integer.MinValue})
        Me.NudElevation.Name = "NudElevation"
        Me.NudElevation.Size = New System.Drawing.Size(64, 22)
        Me.NudElevation.TabIndex = 6
        '
        'NudRotation
        '
        Me.NudRotation.Cursor = System.Windows.Forms.Cursors.Default
        Me.NudRotation.DecimalPlaces = 2
        Me.NudRotation.Location = New System.Drawing.Point(94, 16)
        Me.NudRotation.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NudRotation.Minimum = New Decimal(New Integer() {10000, 0, 0, Integer.MinValue})
        Me.NudRotation.Name = "NudRotation"
        Me.NudRotation.Size = New System.Drawing.Size(64, 22)
        Me.NudRotation.TabIndex = 5
        '
        'LabelZoom
        '
        Me.LabelZoom.Location = New System.Drawing.Point(6, 68)
        Me.LabelZoom.Name = "LabelZoom"
        Me.LabelZoom.Size = New System.Drawing.Size(48, 16)
        Me.LabelZoom.TabIndex = 2
        Me.LabelZoom.Text = "Nominale:"
        '
        'LabelElevation
        '
        Me.LabelElevation.Location = New System.Drawing.Point(6, 44)
        Me.LabelElevation.Name = "LabelElevation"
        Me.LabelElevation.Size = New System.Drawing.Size(56, 16)
        Me.LabelElevation.TabIndex = 1
        Me.LabelElevation.Text = "Giri Nominal:"
        '
        'LabelRotation
        '
        Me.LabelRotation.Location = New System.Drawing.Point(6, 20)
        Me.LabelRotation.Name = "LabelRotation"
        Me.LabelRotation.Size = New System.Drawing.Size(64, 16)
        Me.LabelRotation.TabIndex = 0
        Me.LabelRotation.Text = "Range Flag:"
        '
        'LabelDepth
        '
        Me.LabelDepth.Location = New System.Drawing.Point(101, 376)
        Me.LabelDepth.Name = "LabelDepth"
        Me.LabelDepth.Size = New System.Drawing.Size(17, 17)
        Me.LabelDepth.TabIndex = 19
        Me.LabelDepth.Text = "nDepth"
        '
        'LabelHeight
        '
        Me.LabelHeight.Location = New System.Drawing.Point(17, 376)
        Me.LabelHeight.Name = "LabelHeight"
        Me.LabelHeight.Size = New System.Drawing.Size(17, 17)
        Me.LabelHeight.TabIndex = 17
        Me.LabelHeight.Text = "Depth"
        '
        'LabelWidth
        '
        Me.LabelWidth.Location = New System.Drawing.Point(101, 350)
        Me.LabelWidth.Name = "LabelWidth"
        Me.LabelWidth.Size = New System.Drawing.Size(17, 17)
        Me.LabelWidth.TabIndex = 15
        Me.LabelWidth.Text = "nDataSetTable"
        '
        'LabelSize
        '
        Me.LabelSize.Location = New System.Drawing.Point(19, 350)
        Me.LabelSize.Name = "LabelSize"
        Me.LabelSize.Size = New System.Drawing.Size(80, 17)
        Me.LabelSize.TabIndex = 14
        Me.LabelSize.Text = "Detail Dataset:"
        '
        'LabelSizeMin
        '
        Me.LabelSizeMin.Location = New System.Drawing.Point(19, 429)
        Me.LabelSizeMin.Name = "LabelSizeMin"
        Me.LabelSizeMin.Size = New System.Drawing.Size(30, 17)
        Me.LabelSizeMin.TabIndex = 46
        Me.LabelSizeMin.Text = "Min:"
        '
        'LabelSizeMax
        '
        Me.LabelSizeMax.Location = New System.Drawing.Point(100, 429)
        Me.LabelSizeMax.Name = "LabelSizeMax"
        Me.LabelSizeMax.Size = New System.Drawing.Size(33, 17)
        Me.LabelSizeMax.TabIndex = 47
        Me.LabelSizeMax.Text = "Max:"
        '
        'BubbleChartForm
        '
        Me.ClientSize = New System.Drawing.Size(1182, 646)
        Me.Controls.Add(Me.SidePanel)
        Me.Controls.Add(Me.ChartControl)
        Me.Controls.Add(Me.PreviewChartThree)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "bubble_chart"
        Me.Text = "Bubble Load Charts"
        Me.SidePanel.ResumeLayout(False)
        Me.SidePanel.PerformLayout()
        CType(Me.NominalNumericSizeMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NominalNumericSizeMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NGroupBox2.ResumeLayout(False)
        Me.NGroupBox2.PerformLayout()
        CType(Me.NOutLinerYSD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NOutLinerEDA.ResumeLayout(False)
        Me.NOutLinerEDA.PerformLayout()
        CType(Me.NckAxisZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NOutlinerEDAFULL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NGroupBoxOutLinerEDA.ResumeLayout(False)
        Me.NGroupBoxOutLinerEDA.PerformLayout()
        CType(Me.NOutLiner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OLNORM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NsOutliersZsdMax.ResumeLayout(False)
        Me.NsOutliersZsdMax.PerformLayout()
        CType(Me.NOutLinerZsdCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NOutLinerZSD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NGroupBoxLabel.ResumeLayout(False)
        Me.NGroupBoxLabel.PerformLayout()
        CType(Me.NNumericLabelOpas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudDepth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NGroupBox3D.ResumeLayout(False)
        Me.NGroupBox3D.PerformLayout()
        CType(Me.NumericHidden3D, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NGroupBoxProjection.ResumeLayout(False)
        CType(Me.NudZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudElevation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudRotation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PreviewChartOne As Nevron.Chart.NChartPreviewControl
    Friend WithEvents PreviewChartTwo As Nevron.Chart.NChartPreviewControl
    Friend WithEvents ChartEditor As Nevron.Chart.NChartControlEditorUC
    Friend WithEvents PreviewChartThree As Nevron.Chart.NChartPreviewControl
    Friend WithEvents ChartControl As Nevron.Chart.WinForm.NChartControl
    Friend WithEvents SidePanel As System.Windows.Forms.Panel
    Private WithEvents LabelDepth As System.Windows.Forms.Label
    Private WithEvents LabelHeight As System.Windows.Forms.Label
    Private WithEvents LabelWidth As System.Windows.Forms.Label
    Private WithEvents LabelSize As System.Windows.Forms.Label
    Private WithEvents NGroupBoxProjection As Nevron.UI.WinForm.Controls.NGroupBox
    Private WithEvents NudZoom As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents NudElevation As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents NudRotation As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents LabelZoom As System.Windows.Forms.Label
    Private WithEvents LabelElevation As System.Windows.Forms.Label
    Private WithEvents LabelRotation As System.Windows.Forms.Label
    Private WithEvents LabelStyle As System.Windows.Forms.Label
    Private WithEvents NTipologia As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents NCkOffLighting As System.Windows.Forms.RadioButton
    Friend WithEvents NCkOnLighting As System.Windows.Forms.RadioButton
    Private WithEvents NGroupBox3D As Nevron.UI.WinForm.Controls.NGroupBox
    Friend WithEvents Radio3D As System.Windows.Forms.RadioButton
    Friend WithEvents Radio2D As System.Windows.Forms.RadioButton
    Private WithEvents NumericHidden3D As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents Label3DHidden As System.Windows.Forms.Label
    Private WithEvents FontButton As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents NudWidth As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents NudDepth As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents NudHeight As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents ExportButton As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents DataTableButton As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    Private WithEvents NNominalNumericControlLabel As System.Windows.Forms.Label
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Private WithEvents NGroupBoxLabel As Nevron.UI.WinForm.Controls.NGroupBox
    Friend WithEvents ConstLineOneRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GridRadioA As System.Windows.Forms.RadioButton
    Private WithEvents NNumericLabelOpas As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents NLabelOpasLabel As System.Windows.Forms.Label
    Private WithEvents NGroupBoxOutLinerEDA As Nevron.UI.WinForm.Controls.NGroupBox
    Private WithEvents NOutLiner As Nevron.UI.WinForm.Controls.NNumericUpDown
    Friend WithEvents GridRadioB As System.Windows.Forms.RadioButton
    Friend WithEvents ConstLineTwoRadio As System.Windows.Forms.RadioButton
    Private WithEvents OLNORM As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents NsOutliersZsdMax As Nevron.UI.WinForm.Controls.NGroupBox
    Private WithEvents NOutLinerZsdCheck As Nevron.UI.WinForm.Controls.NNumericUpDown
    Friend WithEvents ConstLineFourRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ConstLineFiveRadio As System.Windows.Forms.RadioButton
    Private WithEvents NOutLinerZSD As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents NOutLinerEDA As Nevron.UI.WinForm.Controls.NGroupBox
    Private WithEvents NckAxisZ As Nevron.UI.WinForm.Controls.NNumericUpDown
    Friend WithEvents SeventhRadio As System.Windows.Forms.RadioButton
    Friend WithEvents EighthRadio As System.Windows.Forms.RadioButton
    Private WithEvents NOutlinerEDAFULL As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents NGroupBox2 As Nevron.UI.WinForm.Controls.NGroupBox
    Friend WithEvents LabelsCheckRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LabelsOffRadio As System.Windows.Forms.RadioButton
    Private WithEvents NOutLinerYSD As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents NominalNumericSizeMax As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents NominalNumericSizeMin As Nevron.UI.WinForm.Controls.NNumericUpDown
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents LabelSizeMax As System.Windows.Forms.Label
    Private WithEvents LabelSizeMin As System.Windows.Forms.Label
    Private WithEvents NLabelZoom As Nevron.UI.WinForm.Controls.NButton
End Class

Partial Friend NotInheritable Class MainForm15
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm15))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.toolTipMain = New System.Windows.Forms.ToolTip(Me._components)
        Me.btnRightTool = New System.Windows.Forms.Button()
        Me.btnMiddleTool = New System.Windows.Forms.Button()
        Me.btnLeftTool = New System.Windows.Forms.Button()
        Me.ctxButtonMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.mnuButtonOption1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuButtonOption2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgList = New System.Windows.Forms.ImageList(Me._components)
        Me.dlgPrint = New System.Windows.Forms.PrintDialog()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.tmrMain = New System.Windows.Forms.Timer(Me._components)
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgFont = New System.Windows.Forms.FontDialog()
        Me.gridResults = New System.Windows.Forms.DataGridView()
        Me.ctxGrid = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.mnuGridItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGridItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGridItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGridItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGridItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlGrid = New System.Windows.Forms.Panel()
        Me.pnlOptions = New System.Windows.Forms.Panel()
        Me.btnExtra = New System.Windows.Forms.Button()
        Me.btnPanelAction = New System.Windows.Forms.Button()
        Me.lblPanelCaption = New System.Windows.Forms.Label()
        Me.btnRun = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnImageHidden = New System.Windows.Forms.Button()
        Me.grpMeasure = New System.Windows.Forms.GroupBox()
        Me.txtValue2 = New System.Windows.Forms.TextBox()
        Me.txtValue1 = New System.Windows.Forms.TextBox()
        Me.rdoMeasure2 = New System.Windows.Forms.RadioButton()
        Me.rdoMeasure1 = New System.Windows.Forms.RadioButton()
        Me.lblMeasure2 = New System.Windows.Forms.Label()
        Me.lblMeasure1 = New System.Windows.Forms.Label()
        Me.grpSelection = New System.Windows.Forms.GroupBox()
        Me.lblThreshold = New System.Windows.Forms.Label()
        Me.nudThreshold = New System.Windows.Forms.NumericUpDown()
        Me.rdoSelection2 = New System.Windows.Forms.RadioButton()
        Me.rdoSelection1 = New System.Windows.Forms.RadioButton()
        Me.lblSelection1 = New System.Windows.Forms.Label()
        Me.lblSelection2 = New System.Windows.Forms.Label()
        Me.rdoPanelOption2 = New System.Windows.Forms.RadioButton()
        Me.rdoPanelOption1 = New System.Windows.Forms.RadioButton()
        Me.cboBottom = New System.Windows.Forms.ComboBox()
        Me.cboMiddle = New System.Windows.Forms.ComboBox()
        Me.cboTop = New System.Windows.Forms.ComboBox()
        Me.grpSource = New System.Windows.Forms.GroupBox()
        Me.lblSource2 = New System.Windows.Forms.Label()
        Me.lblSource1 = New System.Windows.Forms.Label()
        Me.lblBottomCaption = New System.Windows.Forms.Label()
        Me.lblMiddleCaption = New System.Windows.Forms.Label()
        Me.lblTopCaption = New System.Windows.Forms.Label()
        Me.pnlTools = New System.Windows.Forms.Panel()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbMain = New System.Windows.Forms.ToolStripButton()
        Me.tsbSecond = New System.Windows.Forms.ToolStripButton()
        Me.tssbMore = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnuMoreItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoreItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstInfo = New System.Windows.Forms.ToolStripTextBox()
        Me.btnFormAction = New System.Windows.Forms.Button()
        Me.ctxButtonMenu.SuspendLayout()
        CType(Me.gridResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxGrid.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        Me.pnlOptions.SuspendLayout()
        Me.grpMeasure.SuspendLayout()
        Me.grpSelection.SuspendLayout()
        CType(Me.nudThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSource.SuspendLayout()
        Me.pnlTools.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtStatus
        '
        Me.txtStatus.AcceptsReturn = True
        Me.txtStatus.BackColor = System.Drawing.Color.White
        Me.txtStatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStatus.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtStatus.Location = New System.Drawing.Point(4, 670)
        Me.txtStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStatus.MaxLength = 0
        Me.txtStatus.Name = EnvironmentProbe.GetString(-354036438)
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStatus.Size = New System.Drawing.Size(1053, 14)
        Me.txtStatus.TabIndex = 76
        Me.txtStatus.Text = EnvironmentProbe.GetString(-354036422)
        '
        'btnRightTool
        '
        Me.btnRightTool.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnRightTool.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRightTool.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRightTool.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRightTool.Image = CType(resources.GetObject(EnvironmentProbe.GetString(-353939910)), System.Drawing.Image)
        Me.btnRightTool.Location = New System.Drawing.Point(183, 0)
        Me.btnRightTool.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRightTool.Name = EnvironmentProbe.GetString(-353904917)
        Me.btnRightTool.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRightTool.Size = New System.Drawing.Size(49, 46)
        Me.btnRightTool.TabIndex = 71
        Me.btnRightTool.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.toolTipMain.SetToolTip(Me.btnRightTool, EnvironmentProbe.GetString(-354036495))
        Me.btnRightTool.UseVisualStyleBackColor = False
        '
        'btnMiddleTool
        '
        Me.btnMiddleTool.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnMiddleTool.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMiddleTool.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMiddleTool.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMiddleTool.Image = CType(resources.GetObject(EnvironmentProbe.GetString(-354029954)), System.Drawing.Image)
        Me.btnMiddleTool.Location = New System.Drawing.Point(95, 0)
        Me.btnMiddleTool.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMiddleTool.Name = EnvironmentProbe.GetString(-354030060)
        Me.btnMiddleTool.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMiddleTool.Size = New System.Drawing.Size(49, 46)
        Me.btnMiddleTool.TabIndex = 72
        Me.btnMiddleTool.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.toolTipMain.SetToolTip(Me.btnMiddleTool, EnvironmentProbe.GetString(-354036598))
        Me.btnMiddleTool.UseVisualStyleBackColor = False
        '
        'btnLeftTool
        '
        Me.btnLeftTool.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnLeftTool.ContextMenuStrip = Me.ctxButtonMenu
        Me.btnLeftTool.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnLeftTool.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLeftTool.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLeftTool.Image = CType(resources.GetObject(EnvironmentProbe.GetString(-353999350)), System.Drawing.Image)
        Me.btnLeftTool.Location = New System.Drawing.Point(4, 0)
        Me.btnLeftTool.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLeftTool.Name = EnvironmentProbe.GetString(-353999322)
        Me.btnLeftTool.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnLeftTool.Size = New System.Drawing.Size(49, 46)
        Me.btnLeftTool.TabIndex = 75
        Me.btnLeftTool.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.toolTipMain.SetToolTip(Me.btnLeftTool, EnvironmentProbe.GetString(-354035771))
        Me.btnLeftTool.UseVisualStyleBackColor = False
        '
        'ctxButtonMenu
        '
        Me.ctxButtonMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ctxButtonMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuButtonOption1, Me.mnuButtonOption2})
        Me.ctxButtonMenu.Name = EnvironmentProbe.GetString(-354035131)
        Me.ctxButtonMenu.Size = New System.Drawing.Size(247, 52)
        '
        'mnuButtonOption1
        '
        Me.mnuButtonOption1.Name = EnvironmentProbe.GetString(-354056362)
        Me.mnuButtonOption1.Size = New System.Drawing.Size(246, 24)
        Me.mnuButtonOption1.Text = EnvironmentProbe.GetString(-353928276)
        '
        'mnuButtonOption2
        '
        Me.mnuButtonOption2.Name = EnvironmentProbe.GetString(-354056432)
        Me.mnuButtonOption2.Size = New System.Drawing.Size(246, 24)
        Me.mnuButtonOption2.Text = EnvironmentProbe.GetString(-353928323)
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject(EnvironmentProbe.GetString(-354034201)), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imgList.Images.SetKeyName(0, String.Empty)
        Me.imgList.Images.SetKeyName(1, String.Empty)
        '
        'tmrMain
        '
        Me.tmrMain.Interval = 250
        '
        'gridResults
        '
        Me.gridResults.AllowUserToAddRows = False
        Me.gridResults.AllowUserToDeleteRows = False
        Me.gridResults.AllowUserToResizeRows = False
        Me.gridResults.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle5.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354055518), 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.gridResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridResults.ContextMenuStrip = Me.ctxGrid
        Me.gridResults.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354055518), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridResults.DefaultCellStyle = DataGridViewCellStyle6
        Me.gridResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.gridResults.EnableHeadersVisualStyles = False
        Me.gridResults.Location = New System.Drawing.Point(0, 0)
        Me.gridResults.Margin = New System.Windows.Forms.Padding(4)
        Me.gridResults.MultiSelect = False
        Me.gridResults.Name = EnvironmentProbe.GetString(-354055611)
        Me.gridResults.RowHeadersWidth = 51
        Me.gridResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridResults.ShowCellToolTips = False
        Me.gridResults.Size = New System.Drawing.Size(819, 634)
        Me.gridResults.TabIndex = 91
        '
        'ctxGrid
        '
        Me.ctxGrid.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ctxGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGridItem1, Me.mnuGridItem2, Me.mnuGridItem3, Me.mnuGridItem4, Me.mnuGridItem5})
        Me.ctxGrid.Name = EnvironmentProbe.GetString(-353928221)
        Me.ctxGrid.Size = New System.Drawing.Size(332, 124)
        '
        'mnuGridItem1
        '
        Me.mnuGridItem1.Name = EnvironmentProbe.GetString(-353958602)
        Me.mnuGridItem1.Size = New System.Drawing.Size(331, 24)
        Me.mnuGridItem1.Text = EnvironmentProbe.GetString(-353958704)
        '
        'mnuGridItem2
        '
        Me.mnuGridItem2.Name = EnvironmentProbe.GetString(-353928194)
        Me.mnuGridItem2.Size = New System.Drawing.Size(331, 24)
        Me.mnuGridItem2.Text = EnvironmentProbe.GetString(-353928276)
        '
        'mnuGridItem3
        '
        Me.mnuGridItem3.Name = EnvironmentProbe.GetString(-353928369)
        Me.mnuGridItem3.Size = New System.Drawing.Size(331, 24)
        Me.mnuGridItem3.Text = EnvironmentProbe.GetString(-353928323)
        '
        'mnuGridItem4
        '
        Me.mnuGridItem4.Name = EnvironmentProbe.GetString(-353958686)
        Me.mnuGridItem4.Size = New System.Drawing.Size(331, 24)
        Me.mnuGridItem4.Text = EnvironmentProbe.GetString(-353958748)
        '
        'mnuGridItem5
        '
        Me.mnuGridItem5.Name = EnvironmentProbe.GetString(-353958837)
        Me.mnuGridItem5.Size = New System.Drawing.Size(331, 24)
        Me.mnuGridItem5.Text = EnvironmentProbe.GetString(-354064971)
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.gridResults)
        Me.pnlGrid.Location = New System.Drawing.Point(248, 33)
        Me.pnlGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlGrid.Name = EnvironmentProbe.GetString(-354034512)
        Me.pnlGrid.Size = New System.Drawing.Size(819, 634)
        Me.pnlGrid.TabIndex = 92
        '
        'pnlOptions
        '
        Me.pnlOptions.Controls.Add(Me.btnExtra)
        Me.pnlOptions.Controls.Add(Me.btnPanelAction)
        Me.pnlOptions.Controls.Add(Me.lblPanelCaption)
        Me.pnlOptions.Controls.Add(Me.btnRun)
        Me.pnlOptions.Controls.Add(Me.btnImageHidden)
        Me.pnlOptions.Controls.Add(Me.grpMeasure)
        Me.pnlOptions.Controls.Add(Me.grpSelection)
        Me.pnlOptions.Controls.Add(Me.rdoPanelOption2)
        Me.pnlOptions.Controls.Add(Me.rdoPanelOption1)
        Me.pnlOptions.Controls.Add(Me.cboBottom)
        Me.pnlOptions.Controls.Add(Me.cboMiddle)
        Me.pnlOptions.Controls.Add(Me.cboTop)
        Me.pnlOptions.Controls.Add(Me.grpSource)
        Me.pnlOptions.Controls.Add(Me.lblBottomCaption)
        Me.pnlOptions.Controls.Add(Me.lblMiddleCaption)
        Me.pnlOptions.Controls.Add(Me.lblTopCaption)
        Me.pnlOptions.Location = New System.Drawing.Point(7, 33)
        Me.pnlOptions.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlOptions.Name = EnvironmentProbe.GetString(-354034595)
        Me.pnlOptions.Size = New System.Drawing.Size(237, 600)
        Me.pnlOptions.TabIndex = 94
        '
        'btnExtra
        '
        Me.btnExtra.BackColor = System.Drawing.SystemColors.Control
        Me.btnExtra.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnExtra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnExtra.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.25!, System.Drawing.FontStyle.Bold)
        Me.btnExtra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnExtra.Location = New System.Drawing.Point(0, 550)
        Me.btnExtra.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExtra.Name = EnvironmentProbe.GetString(-353531756)
        Me.btnExtra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnExtra.Size = New System.Drawing.Size(237, 25)
        Me.btnExtra.TabIndex = 107
        Me.btnExtra.Text = EnvironmentProbe.GetString(-353531737)
        Me.btnExtra.UseVisualStyleBackColor = False
        Me.btnExtra.Visible = False
        '
        'btnPanelAction
        '
        Me.btnPanelAction.BackColor = System.Drawing.SystemColors.Control
        Me.btnPanelAction.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPanelAction.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnPanelAction.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.25!, System.Drawing.FontStyle.Bold)
        Me.btnPanelAction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPanelAction.Location = New System.Drawing.Point(0, 575)
        Me.btnPanelAction.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPanelAction.Name = EnvironmentProbe.GetString(-354056217)
        Me.btnPanelAction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPanelAction.Size = New System.Drawing.Size(237, 25)
        Me.btnPanelAction.TabIndex = 105
        Me.btnPanelAction.Text = EnvironmentProbe.GetString(-354056206)
        Me.btnPanelAction.UseVisualStyleBackColor = False
        '
        'lblPanelCaption
        '
        Me.lblPanelCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblPanelCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPanelCaption.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.25!, System.Drawing.FontStyle.Bold)
        Me.lblPanelCaption.ForeColor = System.Drawing.Color.White
        Me.lblPanelCaption.Location = New System.Drawing.Point(11, 520)
        Me.lblPanelCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPanelCaption.Name = EnvironmentProbe.GetString(-353531715)
        Me.lblPanelCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPanelCaption.Size = New System.Drawing.Size(215, 16)
        Me.lblPanelCaption.TabIndex = 103
        Me.lblPanelCaption.Text = EnvironmentProbe.GetString(-353531827)
        Me.lblPanelCaption.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnRun
        '
        Me.btnRun.Border.BaseColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(23, Byte), Integer))
        Me.btnRun.Border.InteractiveBorder = True
        Me.btnRun.Border.Style = CType(1, Nevron.UI.BorderStyle3D)
        Me.btnRun.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 7.25!, System.Drawing.FontStyle.Bold)
        Me.btnRun.Image = Resources2.ResourceBitmap14()
        Me.btnRun.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRun.Location = New System.Drawing.Point(7, 478)
        Me.btnRun.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRun.Name = EnvironmentProbe.GetString(-353998101)
        Me.btnRun.Size = New System.Drawing.Size(223, 31)
        Me.btnRun.TabIndex = 102
        Me.btnRun.Text = EnvironmentProbe.GetString(-353999226)
        Me.btnRun.UseVisualStyleBackColor = False
        '
        'btnImageHidden
        '
        Me.btnImageHidden.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnImageHidden.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnImageHidden.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImageHidden.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnImageHidden.Image = CType(resources.GetObject(EnvironmentProbe.GetString(-353958644)), System.Drawing.Image)
        Me.btnImageHidden.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.btnImageHidden.Location = New System.Drawing.Point(183, 555)
        Me.btnImageHidden.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImageHidden.Name = EnvironmentProbe.GetString(-353958620)
        Me.btnImageHidden.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnImageHidden.Size = New System.Drawing.Size(39, 36)
        Me.btnImageHidden.TabIndex = 101
        Me.btnImageHidden.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImageHidden.UseVisualStyleBackColor = False
        Me.btnImageHidden.Visible = False
        '
        'grpMeasure
        '
        Me.grpMeasure.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpMeasure.Controls.Add(Me.txtValue2)
        Me.grpMeasure.Controls.Add(Me.txtValue1)
        Me.grpMeasure.Controls.Add(Me.rdoMeasure2)
        Me.grpMeasure.Controls.Add(Me.rdoMeasure1)
        Me.grpMeasure.Controls.Add(Me.lblMeasure2)
        Me.grpMeasure.Controls.Add(Me.lblMeasure1)
        Me.grpMeasure.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.25!, System.Drawing.FontStyle.Bold)
        Me.grpMeasure.ForeColor = System.Drawing.Color.White
        Me.grpMeasure.Location = New System.Drawing.Point(7, 199)
        Me.grpMeasure.Margin = New System.Windows.Forms.Padding(4)
        Me.grpMeasure.Name = EnvironmentProbe.GetString(-353531816)
        Me.grpMeasure.Padding = New System.Windows.Forms.Padding(0)
        Me.grpMeasure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpMeasure.Size = New System.Drawing.Size(223, 100)
        Me.grpMeasure.TabIndex = 42
        Me.grpMeasure.TabStop = False
        Me.grpMeasure.Text = EnvironmentProbe.GetString(-353531794)
        '
        'txtValue2
        '
        Me.txtValue2.AcceptsReturn = True
        Me.txtValue2.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValue2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue2.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtValue2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtValue2.Location = New System.Drawing.Point(28, 59)
        Me.txtValue2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtValue2.MaxLength = 0
        Me.txtValue2.Name = EnvironmentProbe.GetString(-353531903)
        Me.txtValue2.ReadOnly = True
        Me.txtValue2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue2.Size = New System.Drawing.Size(75, 24)
        Me.txtValue2.TabIndex = 43
        Me.txtValue2.Text = EnvironmentProbe.GetString(-353997502)
        Me.txtValue2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtValue1
        '
        Me.txtValue1.AcceptsReturn = True
        Me.txtValue1.BackColor = System.Drawing.SystemColors.Window
        Me.txtValue1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValue1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtValue1.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtValue1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtValue1.Location = New System.Drawing.Point(28, 25)
        Me.txtValue1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtValue1.MaxLength = 0
        Me.txtValue1.Name = EnvironmentProbe.GetString(-353997389)
        Me.txtValue1.ReadOnly = True
        Me.txtValue1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtValue1.Size = New System.Drawing.Size(75, 24)
        Me.txtValue1.TabIndex = 42
        Me.txtValue1.Text = EnvironmentProbe.GetString(-353997502)
        Me.txtValue1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rdoMeasure2
        '
        Me.rdoMeasure2.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdoMeasure2.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoMeasure2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoMeasure2.Location = New System.Drawing.Point(192, 62)
        Me.rdoMeasure2.Margin = New System.Windows.Forms.Padding(4)
        Me.rdoMeasure2.Name = EnvironmentProbe.GetString(-353531888)
        Me.rdoMeasure2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoMeasure2.Size = New System.Drawing.Size(23, 21)
        Me.rdoMeasure2.TabIndex = 25
        Me.rdoMeasure2.TabStop = True
        Me.rdoMeasure2.Text = EnvironmentProbe.GetString(-354237076)
        Me.rdoMeasure2.UseVisualStyleBackColor = False
        '
        'rdoMeasure1
        '
        Me.rdoMeasure1.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdoMeasure1.Checked = True
        Me.rdoMeasure1.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoMeasure1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoMeasure1.Location = New System.Drawing.Point(192, 28)
        Me.rdoMeasure1.Margin = New System.Windows.Forms.Padding(4)
        Me.rdoMeasure1.Name = EnvironmentProbe.GetString(-353531870)
        Me.rdoMeasure1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoMeasure1.Size = New System.Drawing.Size(23, 21)
        Me.rdoMeasure1.TabIndex = 24
        Me.rdoMeasure1.TabStop = True
        Me.rdoMeasure1.Text = EnvironmentProbe.GetString(-353947166)
        Me.rdoMeasure1.UseVisualStyleBackColor = False
        '
        'lblMeasure2
        '
        Me.lblMeasure2.BackColor = System.Drawing.Color.Transparent
        Me.lblMeasure2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMeasure2.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblMeasure2.ForeColor = System.Drawing.Color.White
        Me.lblMeasure2.Location = New System.Drawing.Point(47, 63)
        Me.lblMeasure2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMeasure2.Name = EnvironmentProbe.GetString(-354030101)
        Me.lblMeasure2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMeasure2.Size = New System.Drawing.Size(140, 21)
        Me.lblMeasure2.TabIndex = 23
        Me.lblMeasure2.Text = EnvironmentProbe.GetString(-353531844)
        Me.lblMeasure2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMeasure1
        '
        Me.lblMeasure1.BackColor = System.Drawing.Color.Transparent
        Me.lblMeasure1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMeasure1.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblMeasure1.ForeColor = System.Drawing.Color.White
        Me.lblMeasure1.Location = New System.Drawing.Point(47, 30)
        Me.lblMeasure1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMeasure1.Name = EnvironmentProbe.GetString(-354058200)
        Me.lblMeasure1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMeasure1.Size = New System.Drawing.Size(140, 21)
        Me.lblMeasure1.TabIndex = 22
        Me.lblMeasure1.Text = EnvironmentProbe.GetString(-353530944)
        Me.lblMeasure1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grpSelection
        '
        Me.grpSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpSelection.Controls.Add(Me.lblThreshold)
        Me.grpSelection.Controls.Add(Me.nudThreshold)
        Me.grpSelection.Controls.Add(Me.rdoSelection2)
        Me.grpSelection.Controls.Add(Me.rdoSelection1)
        Me.grpSelection.Controls.Add(Me.lblSelection1)
        Me.grpSelection.Controls.Add(Me.lblSelection2)
        Me.grpSelection.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.25!, System.Drawing.FontStyle.Bold)
        Me.grpSelection.ForeColor = System.Drawing.Color.White
        Me.grpSelection.Location = New System.Drawing.Point(7, 95)
        Me.grpSelection.Margin = New System.Windows.Forms.Padding(4)
        Me.grpSelection.Name = EnvironmentProbe.GetString(-353530924)
        Me.grpSelection.Padding = New System.Windows.Forms.Padding(0)
        Me.grpSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpSelection.Size = New System.Drawing.Size(223, 96)
        Me.grpSelection.TabIndex = 40
        Me.grpSelection.TabStop = False
        Me.grpSelection.Text = EnvironmentProbe.GetString(-353530917)
        '
        'lblThreshold
        '
        Me.lblThreshold.BackColor = System.Drawing.Color.Transparent
        Me.lblThreshold.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblThreshold.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblThreshold.ForeColor = System.Drawing.Color.White
        Me.lblThreshold.Location = New System.Drawing.Point(18, 69)
        Me.lblThreshold.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblThreshold.Name = EnvironmentProbe.GetString(-353530903)
        Me.lblThreshold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblThreshold.Size = New System.Drawing.Size(122, 21)
        Me.lblThreshold.TabIndex = 79
        Me.lblThreshold.Text = EnvironmentProbe.GetString(-353530881)
        Me.lblThreshold.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'nudThreshold
        '
        Me.nudThreshold.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354055518), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudThreshold.Location = New System.Drawing.Point(145, 67)
        Me.nudThreshold.Margin = New System.Windows.Forms.Padding(4)
        Me.nudThreshold.Name = EnvironmentProbe.GetString(-354167124)
        Me.nudThreshold.ReadOnly = True
        Me.nudThreshold.Size = New System.Drawing.Size(62, 23)
        Me.nudThreshold.TabIndex = 78
        Me.nudThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rdoSelection2
        '
        Me.rdoSelection2.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdoSelection2.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoSelection2.Enabled = False
        Me.rdoSelection2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoSelection2.Location = New System.Drawing.Point(192, 43)
        Me.rdoSelection2.Margin = New System.Windows.Forms.Padding(4)
        Me.rdoSelection2.Name = EnvironmentProbe.GetString(-353530994)
        Me.rdoSelection2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoSelection2.Size = New System.Drawing.Size(23, 16)
        Me.rdoSelection2.TabIndex = 19
        Me.rdoSelection2.TabStop = True
        Me.rdoSelection2.Text = EnvironmentProbe.GetString(-353530983)
        Me.rdoSelection2.UseVisualStyleBackColor = False
        '
        'rdoSelection1
        '
        Me.rdoSelection1.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdoSelection1.Checked = True
        Me.rdoSelection1.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoSelection1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoSelection1.Location = New System.Drawing.Point(192, 22)
        Me.rdoSelection1.Margin = New System.Windows.Forms.Padding(4)
        Me.rdoSelection1.Name = EnvironmentProbe.GetString(-353530955)
        Me.rdoSelection1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoSelection1.Size = New System.Drawing.Size(23, 16)
        Me.rdoSelection1.TabIndex = 18
        Me.rdoSelection1.TabStop = True
        Me.rdoSelection1.Text = EnvironmentProbe.GetString(-353531072)
        Me.rdoSelection1.UseVisualStyleBackColor = False
        '
        'lblSelection1
        '
        Me.lblSelection1.BackColor = System.Drawing.Color.Transparent
        Me.lblSelection1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelection1.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblSelection1.ForeColor = System.Drawing.Color.White
        Me.lblSelection1.Location = New System.Drawing.Point(5, 21)
        Me.lblSelection1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSelection1.Name = EnvironmentProbe.GetString(-354031515)
        Me.lblSelection1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelection1.Size = New System.Drawing.Size(183, 21)
        Me.lblSelection1.TabIndex = 17
        Me.lblSelection1.Text = EnvironmentProbe.GetString(-353531055)
        Me.lblSelection1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSelection2
        '
        Me.lblSelection2.BackColor = System.Drawing.Color.Transparent
        Me.lblSelection2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelection2.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblSelection2.ForeColor = System.Drawing.Color.White
        Me.lblSelection2.Location = New System.Drawing.Point(15, 42)
        Me.lblSelection2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSelection2.Name = EnvironmentProbe.GetString(-354030199)
        Me.lblSelection2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelection2.Size = New System.Drawing.Size(172, 21)
        Me.lblSelection2.TabIndex = 16
        Me.lblSelection2.Text = EnvironmentProbe.GetString(-353531038)
        Me.lblSelection2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'rdoPanelOption2
        '
        Me.rdoPanelOption2.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdoPanelOption2.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoPanelOption2.Enabled = False
        Me.rdoPanelOption2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoPanelOption2.Location = New System.Drawing.Point(199, 55)
        Me.rdoPanelOption2.Margin = New System.Windows.Forms.Padding(4)
        Me.rdoPanelOption2.Name = EnvironmentProbe.GetString(-353531010)
        Me.rdoPanelOption2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoPanelOption2.Size = New System.Drawing.Size(23, 21)
        Me.rdoPanelOption2.TabIndex = 38
        Me.rdoPanelOption2.TabStop = True
        Me.rdoPanelOption2.Text = EnvironmentProbe.GetString(-353531126)
        Me.rdoPanelOption2.UseVisualStyleBackColor = False
        '
        'rdoPanelOption1
        '
        Me.rdoPanelOption1.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdoPanelOption1.Checked = True
        Me.rdoPanelOption1.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdoPanelOption1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdoPanelOption1.Location = New System.Drawing.Point(199, 36)
        Me.rdoPanelOption1.Margin = New System.Windows.Forms.Padding(4)
        Me.rdoPanelOption1.Name = EnvironmentProbe.GetString(-353531099)
        Me.rdoPanelOption1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdoPanelOption1.Size = New System.Drawing.Size(23, 21)
        Me.rdoPanelOption1.TabIndex = 37
        Me.rdoPanelOption1.TabStop = True
        Me.rdoPanelOption1.Text = EnvironmentProbe.GetString(-353958306)
        Me.rdoPanelOption1.UseVisualStyleBackColor = False
        '
        'cboBottom
        '
        Me.cboBottom.BackColor = System.Drawing.SystemColors.Window
        Me.cboBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBottom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBottom.Enabled = False
        Me.cboBottom.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold)
        Me.cboBottom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBottom.Location = New System.Drawing.Point(7, 440)
        Me.cboBottom.Margin = New System.Windows.Forms.Padding(4)
        Me.cboBottom.Name = EnvironmentProbe.GetString(-353531087)
        Me.cboBottom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBottom.Size = New System.Drawing.Size(221, 25)
        Me.cboBottom.TabIndex = 34
        '
        'cboMiddle
        '
        Me.cboMiddle.BackColor = System.Drawing.SystemColors.Window
        Me.cboMiddle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMiddle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMiddle.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold)
        Me.cboMiddle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMiddle.Location = New System.Drawing.Point(7, 381)
        Me.cboMiddle.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMiddle.Name = EnvironmentProbe.GetString(-353531197)
        Me.cboMiddle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMiddle.Size = New System.Drawing.Size(221, 25)
        Me.cboMiddle.TabIndex = 31
        '
        'cboTop
        '
        Me.cboTop.BackColor = System.Drawing.SystemColors.Window
        Me.cboTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTop.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold)
        Me.cboTop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTop.Location = New System.Drawing.Point(5, 325)
        Me.cboTop.Margin = New System.Windows.Forms.Padding(4)
        Me.cboTop.Name = EnvironmentProbe.GetString(-354204226)
        Me.cboTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTop.Size = New System.Drawing.Size(221, 25)
        Me.cboTop.Sorted = True
        Me.cboTop.TabIndex = 30
        '
        'grpSource
        '
        Me.grpSource.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpSource.Controls.Add(Me.lblSource2)
        Me.grpSource.Controls.Add(Me.lblSource1)
        Me.grpSource.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.25!, System.Drawing.FontStyle.Bold)
        Me.grpSource.ForeColor = System.Drawing.Color.White
        Me.grpSource.Location = New System.Drawing.Point(7, 16)
        Me.grpSource.Margin = New System.Windows.Forms.Padding(4)
        Me.grpSource.Name = EnvironmentProbe.GetString(-353997346)
        Me.grpSource.Padding = New System.Windows.Forms.Padding(0)
        Me.grpSource.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpSource.Size = New System.Drawing.Size(223, 70)
        Me.grpSource.TabIndex = 39
        Me.grpSource.TabStop = False
        Me.grpSource.Text = EnvironmentProbe.GetString(-353997329)
        '
        'lblSource2
        '
        Me.lblSource2.BackColor = System.Drawing.Color.Transparent
        Me.lblSource2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSource2.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblSource2.ForeColor = System.Drawing.Color.White
        Me.lblSource2.Location = New System.Drawing.Point(15, 41)
        Me.lblSource2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSource2.Name = EnvironmentProbe.GetString(-353531182)
        Me.lblSource2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSource2.Size = New System.Drawing.Size(172, 21)
        Me.lblSource2.TabIndex = 14
        Me.lblSource2.Text = EnvironmentProbe.GetString(-354171307)
        Me.lblSource2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSource1
        '
        Me.lblSource1.BackColor = System.Drawing.Color.Transparent
        Me.lblSource1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSource1.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblSource1.ForeColor = System.Drawing.Color.White
        Me.lblSource1.Location = New System.Drawing.Point(15, 21)
        Me.lblSource1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSource1.Name = EnvironmentProbe.GetString(-354030126)
        Me.lblSource1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSource1.Size = New System.Drawing.Size(172, 21)
        Me.lblSource1.TabIndex = 13
        Me.lblSource1.Text = EnvironmentProbe.GetString(-353946808)
        Me.lblSource1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBottomCaption
        '
        Me.lblBottomCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblBottomCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBottomCaption.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.25!, System.Drawing.FontStyle.Bold)
        Me.lblBottomCaption.ForeColor = System.Drawing.Color.White
        Me.lblBottomCaption.Location = New System.Drawing.Point(11, 420)
        Me.lblBottomCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBottomCaption.Name = EnvironmentProbe.GetString(-353531160)
        Me.lblBottomCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBottomCaption.Size = New System.Drawing.Size(215, 16)
        Me.lblBottomCaption.TabIndex = 35
        Me.lblBottomCaption.Text = EnvironmentProbe.GetString(-353531827)
        Me.lblBottomCaption.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMiddleCaption
        '
        Me.lblMiddleCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblMiddleCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMiddleCaption.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.25!, System.Drawing.FontStyle.Bold)
        Me.lblMiddleCaption.ForeColor = System.Drawing.Color.White
        Me.lblMiddleCaption.Location = New System.Drawing.Point(11, 361)
        Me.lblMiddleCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMiddleCaption.Name = EnvironmentProbe.GetString(-353531144)
        Me.lblMiddleCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMiddleCaption.Size = New System.Drawing.Size(215, 16)
        Me.lblMiddleCaption.TabIndex = 33
        Me.lblMiddleCaption.Text = EnvironmentProbe.GetString(-353531827)
        Me.lblMiddleCaption.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTopCaption
        '
        Me.lblTopCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblTopCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTopCaption.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.25!, System.Drawing.FontStyle.Bold)
        Me.lblTopCaption.ForeColor = System.Drawing.Color.White
        Me.lblTopCaption.Location = New System.Drawing.Point(13, 306)
        Me.lblTopCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTopCaption.Name = EnvironmentProbe.GetString(-353947287)
        Me.lblTopCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTopCaption.Size = New System.Drawing.Size(215, 16)
        Me.lblTopCaption.TabIndex = 32
        Me.lblTopCaption.Text = EnvironmentProbe.GetString(-353956626)
        Me.lblTopCaption.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlTools
        '
        Me.pnlTools.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlTools.Controls.Add(Me.btnLeftTool)
        Me.pnlTools.Controls.Add(Me.btnRightTool)
        Me.pnlTools.Controls.Add(Me.btnMiddleTool)
        Me.pnlTools.Location = New System.Drawing.Point(1, 726)
        Me.pnlTools.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlTools.Name = EnvironmentProbe.GetString(-354033960)
        Me.pnlTools.Size = New System.Drawing.Size(236, 53)
        Me.pnlTools.TabIndex = 95
        '
        'tsMain
        '
        Me.tsMain.BackColor = System.Drawing.Color.White
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbMain, Me.tsbSecond, Me.tssbMore, Me.tstInfo})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = EnvironmentProbe.GetString(-354034067)
        Me.tsMain.Size = New System.Drawing.Size(1459, 63)
        Me.tsMain.TabIndex = 122
        Me.tsMain.Text = EnvironmentProbe.GetString(-354034067)
        '
        'tsbMain
        '
        Me.tsbMain.AutoSize = False
        Me.tsbMain.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMain.Image = CType(resources.GetObject(EnvironmentProbe.GetString(-354034050)), System.Drawing.Image)
        Me.tsbMain.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbMain.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMain.Name = EnvironmentProbe.GetString(-354034157)
        Me.tsbMain.Size = New System.Drawing.Size(60, 60)
        Me.tsbMain.Text = EnvironmentProbe.GetString(-354034134)
        '
        'tsbSecond
        '
        Me.tsbSecond.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSecond.Image = CType(resources.GetObject(EnvironmentProbe.GetString(-354034114)), System.Drawing.Image)
        Me.tsbSecond.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSecond.Name = EnvironmentProbe.GetString(-354041389)
        Me.tsbSecond.Size = New System.Drawing.Size(29, 60)
        Me.tsbSecond.Text = EnvironmentProbe.GetString(-354041366)
        '
        'tssbMore
        '
        Me.tssbMore.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMoreItem1, Me.mnuMoreItem2})
        Me.tssbMore.Name = EnvironmentProbe.GetString(-354041472)
        Me.tssbMore.Size = New System.Drawing.Size(19, 60)
        Me.tssbMore.Visible = False
        '
        'mnuMoreItem1
        '
        Me.mnuMoreItem1.Name = EnvironmentProbe.GetString(-354041446)
        Me.mnuMoreItem1.Size = New System.Drawing.Size(142, 26)
        Me.mnuMoreItem1.Text = EnvironmentProbe.GetString(-354041416)
        '
        'mnuMoreItem2
        '
        Me.mnuMoreItem2.Name = EnvironmentProbe.GetString(-354041523)
        Me.mnuMoreItem2.Size = New System.Drawing.Size(142, 26)
        Me.mnuMoreItem2.Text = EnvironmentProbe.GetString(-354041492)
        '
        'tstInfo
        '
        Me.tstInfo.BackColor = System.Drawing.Color.White
        Me.tstInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tstInfo.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 7.2!, System.Drawing.FontStyle.Bold)
        Me.tstInfo.Name = EnvironmentProbe.GetString(-354041486)
        Me.tstInfo.ReadOnly = True
        Me.tstInfo.Size = New System.Drawing.Size(1200, 63)
        Me.tstInfo.Text = EnvironmentProbe.GetString(-354041590)
        '
        'btnFormAction
        '
        Me.btnFormAction.BackColor = System.Drawing.SystemColors.Control
        Me.btnFormAction.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnFormAction.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.25!, System.Drawing.FontStyle.Bold)
        Me.btnFormAction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFormAction.Location = New System.Drawing.Point(5, 637)
        Me.btnFormAction.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFormAction.Name = EnvironmentProbe.GetString(-353997547)
        Me.btnFormAction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnFormAction.Size = New System.Drawing.Size(237, 25)
        Me.btnFormAction.TabIndex = 123
        Me.btnFormAction.Text = EnvironmentProbe.GetString(-354056206)
        Me.btnFormAction.UseVisualStyleBackColor = False
        '
        'MainForm15
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1459, 762)
        Me.Controls.Add(Me.btnFormAction)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.pnlOptions)
        Me.Controls.Add(Me.pnlTools)
        Me.Controls.Add(Me.pnlGrid)
        Me.Icon = CType(resources.GetObject(EnvironmentProbe.GetString(-354030273)), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = EnvironmentProbe.GetString(-353531250)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ctxButtonMenu.ResumeLayout(False)
        CType(Me.gridResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxGrid.ResumeLayout(False)
        Me.pnlGrid.ResumeLayout(False)
        Me.pnlOptions.ResumeLayout(False)
        Me.grpMeasure.ResumeLayout(False)
        Me.grpMeasure.PerformLayout()
        Me.grpSelection.ResumeLayout(False)
        CType(Me.nudThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSource.ResumeLayout(False)
        Me.pnlTools.ResumeLayout(False)
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

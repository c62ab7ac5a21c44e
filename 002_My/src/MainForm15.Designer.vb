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
        Me.menu_MAIN = New System.Windows.Forms.MenuStrip()
        Me.tool_SEARCH = New System.Windows.Forms.ToolStrip()
        Me.pan_OPTIONS = New System.Windows.Forms.Panel()
        Me.pan_GRID = New System.Windows.Forms.Panel()
        Me.pan_BUTTONS = New System.Windows.Forms.Panel()
        Me.SearchPanel = New System.Windows.Forms.Panel()
        Me.Panel_grid = New System.Windows.Forms.Panel()
        Me.lab_STATUS = New System.Windows.Forms.Label()
        Me.exp_DOCUMENT_HTML = New System.Windows.Forms.Label()
        Me.mnuBags_block = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveContextsItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseKeywordItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseLemmasItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tx_AUTHOR_NAME = New System.Windows.Forms.ToolStripTextBox()
        Me.SearchTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.ToggleSearchButton = New System.Windows.Forms.ToolStripButton()
        Me.TabellaCo = New System.Windows.Forms.DataGridView()
        Me.DataGridView_1 = New System.Windows.Forms.DataGridView()
        Me.lbl_search = New System.Windows.Forms.Label()
        Me.text_search = New System.Windows.Forms.TextBox()
        Me.lab_SELECT_ROWS_t = New System.Windows.Forms.Label()
        Me.cmb_COLS_t = New System.Windows.Forms.ComboBox()
        Me.lab_SELECT_ROWS_c = New System.Windows.Forms.Label()
        Me.cmb_COLS_r = New System.Windows.Forms.ComboBox()
        Me.cmb_FROM_c = New System.Windows.Forms.ComboBox()
        Me._comboBoxB = New System.Windows.Forms.ComboBox()
        Me.v_AUTHOR_NAMES = New System.Windows.Forms.CheckBox()
        Me.v_POS_c = New System.Windows.Forms.CheckBox()
        Me.v_AUTORI = New System.Windows.Forms.CheckBox()
        Me.remove_PO = New System.Windows.Forms.CheckBox()
        Me.remove_PA = New System.Windows.Forms.CheckBox()
        Me.v_WEIGHT = New System.Windows.Forms.CheckBox()
        Me.txt_WEIGHT = New System.Windows.Forms.TextBox()
        Me.chk_FRQ = New System.Windows.Forms.CheckBox()
        Me.ChK3_COLT = New System.Windows.Forms.CheckBox()
        Me.show_SepXL = New System.Windows.Forms.CheckBox()
        Me.opt_NO_LABELS = New System.Windows.Forms.RadioButton()
        Me.radio_L_COLS = New System.Windows.Forms.RadioButton()
        Me.rb_txtLAB_r = New System.Windows.Forms.RadioButton()
        Me.rb_txtFAL_r = New System.Windows.Forms.RadioButton()
        Me.lab_W_MIN = New System.Windows.Forms.Label()
        Me.UpDown_MINFRE = New System.Windows.Forms.NumericUpDown()
        Me.lb_ARCH_IO = New System.Windows.Forms.Label()
        Me.num_coc = New System.Windows.Forms.Label()
        Me.num_art = New System.Windows.Forms.Label()
        Me.txt_NTABtotal = New System.Windows.Forms.TextBox()
        Me._firstButton = New System.Windows.Forms.Button()
        Me.cmd_X_COL = New System.Windows.Forms.Button()
        Me.cmd_page_1 = New System.Windows.Forms.Button()
        Me.OK_o = New System.Windows.Forms.Button()
        Me.bt_SAVE = New System.Windows.Forms.Button()
        Me.cmd_selMINI = New System.Windows.Forms.Button()
        Me.editCHART_TFD = New System.Windows.Forms.Button()
        Me.OptionCT_WORDS = New System.Windows.Forms.RadioButton()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.lbl_word_type = New System.Windows.Forms.Label()
        Me.combo_select_word_type = New System.Windows.Forms.ComboBox()
        Me.lbl_grouping_var = New System.Windows.Forms.Label()
        Me.combo_select_grouping_var = New System.Windows.Forms.ComboBox()
        Me.box_standard = New System.Windows.Forms.CheckBox()
        Me.box_weighting = New System.Windows.Forms.CheckBox()
        Me.box_row_standard = New System.Windows.Forms.CheckBox()
        Me.box_row_grouped = New System.Windows.Forms.CheckBox()
        Me.box_text_rows = New System.Windows.Forms.CheckBox()
        Me.box_use_row_text = New System.Windows.Forms.CheckBox()
        Me.box_vocabulary = New System.Windows.Forms.CheckBox()
        Me.text_max_words = New System.Windows.Forms.TextBox()
        Me.text_max_text_rows = New System.Windows.Forms.TextBox()
        Me.btn_data_type = New System.Windows.Forms.Button()
        Me.btn_frequency_matrix = New System.Windows.Forms.Button()
        Me.btn_text_type = New System.Windows.Forms.Button()
        Me.btn_word_type = New System.Windows.Forms.Button()
        Me.btnTables = New System.Windows.Forms.Button()
        Me.txtF1 = New System.Windows.Forms.TextBox()
        Me.txtF2 = New System.Windows.Forms.TextBox()
        Me.lstKS1 = New System.Windows.Forms.ComboBox()
        Me.lstKS2 = New System.Windows.Forms.ComboBox()
        Me.txtC1 = New System.Windows.Forms.TextBox()
        Me.txtC2 = New System.Windows.Forms.TextBox()
        Me.rdbCT1 = New System.Windows.Forms.RadioButton()
        Me.tDOCS_S_VALUE = New System.Windows.Forms.NumericUpDown()
        Me.KeywordBox = New System.Windows.Forms.TextBox()
        Me.AlternateKeywordBox = New System.Windows.Forms.TextBox()
        Me.CheckBox_tb_selected = New System.Windows.Forms.CheckBox()
        Me.CheckBox_text_indexing = New System.Windows.Forms.CheckBox()
        Me.ReloadButton = New System.Windows.Forms.Button()
        Me.TIP_EDIT = New System.Windows.Forms.ToolTip(Me._components)
        ' The code reaches the grid menu and the button menu under these names as well, and fills
        ' the contexts table as dgC before it reads the same rows as TabellaCo.
        Me.dgC = Me.TabellaCo
        Me.page_TFD = Me.ctxGrid
        Me.ContextMenuStrip1 = Me.ctxGrid
        Me.GroupBox_graphs_subdocuments_rows = Me.ctxGrid
        Me.page_TRI = Me.ctxButtonMenu
        Me.ContextMenuStrip2 = Me.ctxButtonMenu
        Me.ctxButtonMenu.SuspendLayout()
        CType(Me.TabellaCo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDown_MINFRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tDOCS_S_VALUE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menu_MAIN.SuspendLayout()
        Me.tool_SEARCH.SuspendLayout()
        Me.pan_OPTIONS.SuspendLayout()
        Me.pan_GRID.SuspendLayout()
        Me.pan_BUTTONS.SuspendLayout()
        Me.SearchPanel.SuspendLayout()
        Me.Panel_grid.SuspendLayout()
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
        'menu_MAIN
        '
        Me.menu_MAIN.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBags_block, Me.SaveContextsItem, Me.UseKeywordItem, Me.UseLemmasItem})
        Me.menu_MAIN.Location = New System.Drawing.Point(0, 0)
        Me.menu_MAIN.Name = "menu_MAIN"
        Me.menu_MAIN.Size = New System.Drawing.Size(1459, 24)
        '
        'tool_SEARCH
        '
        Me.tool_SEARCH.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tx_AUTHOR_NAME, Me.SearchTextBox, Me.ToggleSearchButton})
        Me.tool_SEARCH.Location = New System.Drawing.Point(0, 24)
        Me.tool_SEARCH.Name = "tool_SEARCH"
        Me.tool_SEARCH.Size = New System.Drawing.Size(1459, 25)
        '
        'pan_OPTIONS
        '
        Me.pan_OPTIONS.Controls.Add(Me.lab_SELECT_ROWS_t)
        Me.pan_OPTIONS.Controls.Add(Me.cmb_COLS_t)
        Me.pan_OPTIONS.Controls.Add(Me.lab_SELECT_ROWS_c)
        Me.pan_OPTIONS.Controls.Add(Me.cmb_COLS_r)
        Me.pan_OPTIONS.Controls.Add(Me.cmb_FROM_c)
        Me.pan_OPTIONS.Controls.Add(Me._comboBoxB)
        Me.pan_OPTIONS.Controls.Add(Me.v_AUTHOR_NAMES)
        Me.pan_OPTIONS.Controls.Add(Me.v_POS_c)
        Me.pan_OPTIONS.Controls.Add(Me.v_AUTORI)
        Me.pan_OPTIONS.Controls.Add(Me.remove_PO)
        Me.pan_OPTIONS.Controls.Add(Me.remove_PA)
        Me.pan_OPTIONS.Controls.Add(Me.v_WEIGHT)
        Me.pan_OPTIONS.Controls.Add(Me.txt_WEIGHT)
        Me.pan_OPTIONS.Controls.Add(Me.chk_FRQ)
        Me.pan_OPTIONS.Controls.Add(Me.ChK3_COLT)
        Me.pan_OPTIONS.Controls.Add(Me.show_SepXL)
        Me.pan_OPTIONS.Controls.Add(Me.opt_NO_LABELS)
        Me.pan_OPTIONS.Controls.Add(Me.radio_L_COLS)
        Me.pan_OPTIONS.Controls.Add(Me.rb_txtLAB_r)
        Me.pan_OPTIONS.Controls.Add(Me.rb_txtFAL_r)
        Me.pan_OPTIONS.Controls.Add(Me.lab_W_MIN)
        Me.pan_OPTIONS.Controls.Add(Me.UpDown_MINFRE)
        Me.pan_OPTIONS.Controls.Add(Me.lb_ARCH_IO)
        Me.pan_OPTIONS.Controls.Add(Me.num_coc)
        Me.pan_OPTIONS.Controls.Add(Me.num_art)
        Me.pan_OPTIONS.Controls.Add(Me.txt_NTABtotal)
        Me.pan_OPTIONS.Location = New System.Drawing.Point(7, 100)
        Me.pan_OPTIONS.Name = "pan_OPTIONS"
        Me.pan_OPTIONS.Size = New System.Drawing.Size(237, 520)
        Me.pan_OPTIONS.TabIndex = 200
        Me.pan_OPTIONS.AutoScroll = True
        '
        'pan_GRID
        '
        Me.pan_GRID.Controls.Add(Me.TabellaCo)
        Me.pan_GRID.Location = New System.Drawing.Point(248, 100)
        Me.pan_GRID.Name = "pan_GRID"
        Me.pan_GRID.Size = New System.Drawing.Size(819, 520)
        Me.pan_GRID.TabIndex = 201
        '
        'pan_BUTTONS
        '
        Me.pan_BUTTONS.Controls.Add(Me._firstButton)
        Me.pan_BUTTONS.Controls.Add(Me.cmd_X_COL)
        Me.pan_BUTTONS.Controls.Add(Me.cmd_page_1)
        Me.pan_BUTTONS.Controls.Add(Me.OK_o)
        Me.pan_BUTTONS.Controls.Add(Me.bt_SAVE)
        Me.pan_BUTTONS.Controls.Add(Me.cmd_selMINI)
        Me.pan_BUTTONS.Controls.Add(Me.editCHART_TFD)
        Me.pan_BUTTONS.Controls.Add(Me.OptionCT_WORDS)
        Me.pan_BUTTONS.Location = New System.Drawing.Point(1075, 640)
        Me.pan_BUTTONS.Name = "pan_BUTTONS"
        Me.pan_BUTTONS.Size = New System.Drawing.Size(380, 40)
        Me.pan_BUTTONS.TabIndex = 202
        '
        'SearchPanel
        '
        Me.SearchPanel.Controls.Add(Me.lbl_search)
        Me.SearchPanel.Controls.Add(Me.text_search)
        Me.SearchPanel.Location = New System.Drawing.Point(1075, 100)
        Me.SearchPanel.Name = "SearchPanel"
        Me.SearchPanel.Size = New System.Drawing.Size(370, 60)
        Me.SearchPanel.TabIndex = 203
        '
        'Panel_grid
        '
        Me.Panel_grid.Controls.Add(Me.DataGridView_1)
        Me.Panel_grid.Location = New System.Drawing.Point(1075, 500)
        Me.Panel_grid.Name = "Panel_grid"
        Me.Panel_grid.Size = New System.Drawing.Size(370, 130)
        Me.Panel_grid.TabIndex = 204
        '
        'lab_STATUS
        '
        Me.lab_STATUS.Location = New System.Drawing.Point(4, 690)
        Me.lab_STATUS.Name = "lab_STATUS"
        Me.lab_STATUS.Size = New System.Drawing.Size(1053, 17)
        Me.lab_STATUS.TabIndex = 205
        '
        'exp_DOCUMENT_HTML
        '
        Me.exp_DOCUMENT_HTML.Location = New System.Drawing.Point(7, 625)
        Me.exp_DOCUMENT_HTML.Name = "exp_DOCUMENT_HTML"
        Me.exp_DOCUMENT_HTML.Size = New System.Drawing.Size(237, 17)
        Me.exp_DOCUMENT_HTML.TabIndex = 206
        '
        'mnuBags_block
        '
        Me.mnuBags_block.Name = "mnuBags_block"
        Me.mnuBags_block.CheckOnClick = True
        Me.mnuBags_block.Text = "mnuBags_block"
        '
        'SaveContextsItem
        '
        Me.SaveContextsItem.Name = "SaveContextsItem"
        Me.SaveContextsItem.CheckOnClick = True
        Me.SaveContextsItem.Text = "SaveContextsItem"
        '
        'UseKeywordItem
        '
        Me.UseKeywordItem.Name = "UseKeywordItem"
        Me.UseKeywordItem.CheckOnClick = True
        Me.UseKeywordItem.Text = "UseKeywordItem"
        '
        'UseLemmasItem
        '
        Me.UseLemmasItem.Name = "UseLemmasItem"
        Me.UseLemmasItem.CheckOnClick = True
        Me.UseLemmasItem.Text = "UseLemmasItem"
        '
        'tx_AUTHOR_NAME
        '
        Me.tx_AUTHOR_NAME.Name = "tx_AUTHOR_NAME"
        Me.tx_AUTHOR_NAME.Size = New System.Drawing.Size(300, 25)
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Name = "SearchTextBox"
        Me.SearchTextBox.Size = New System.Drawing.Size(300, 25)
        '
        'ToggleSearchButton
        '
        Me.ToggleSearchButton.Name = "ToggleSearchButton"
        Me.ToggleSearchButton.Size = New System.Drawing.Size(140, 22)
        Me.ToggleSearchButton.Text = "ToggleSearchButton"
        '
        'TabellaCo
        '
        Me.TabellaCo.Location = New System.Drawing.Point(0, 0)
        Me.TabellaCo.Name = "TabellaCo"
        Me.TabellaCo.Size = New System.Drawing.Size(819, 520)
        Me.TabellaCo.TabIndex = 207
        '
        'DataGridView_1
        '
        Me.DataGridView_1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_1.Name = "DataGridView_1"
        Me.DataGridView_1.Size = New System.Drawing.Size(370, 130)
        Me.DataGridView_1.TabIndex = 209
        '
        'lbl_search
        '
        Me.lbl_search.Location = New System.Drawing.Point(3, 5)
        Me.lbl_search.Name = "lbl_search"
        Me.lbl_search.Size = New System.Drawing.Size(120, 17)
        Me.lbl_search.TabIndex = 210
        '
        'text_search
        '
        Me.text_search.Location = New System.Drawing.Point(3, 28)
        Me.text_search.Name = "text_search"
        Me.text_search.Size = New System.Drawing.Size(360, 23)
        Me.text_search.TabIndex = 211
        '
        'lab_SELECT_ROWS_t
        '
        Me.lab_SELECT_ROWS_t.Location = New System.Drawing.Point(3, 3)
        Me.lab_SELECT_ROWS_t.Name = "lab_SELECT_ROWS_t"
        Me.lab_SELECT_ROWS_t.Size = New System.Drawing.Size(210, 23)
        Me.lab_SELECT_ROWS_t.TabIndex = 212
        '
        'cmb_COLS_t
        '
        Me.cmb_COLS_t.Location = New System.Drawing.Point(3, 29)
        Me.cmb_COLS_t.Name = "cmb_COLS_t"
        Me.cmb_COLS_t.Size = New System.Drawing.Size(210, 23)
        Me.cmb_COLS_t.TabIndex = 213
        '
        'lab_SELECT_ROWS_c
        '
        Me.lab_SELECT_ROWS_c.Location = New System.Drawing.Point(3, 55)
        Me.lab_SELECT_ROWS_c.Name = "lab_SELECT_ROWS_c"
        Me.lab_SELECT_ROWS_c.Size = New System.Drawing.Size(210, 23)
        Me.lab_SELECT_ROWS_c.TabIndex = 214
        '
        'cmb_COLS_r
        '
        Me.cmb_COLS_r.Location = New System.Drawing.Point(3, 81)
        Me.cmb_COLS_r.Name = "cmb_COLS_r"
        Me.cmb_COLS_r.Size = New System.Drawing.Size(210, 23)
        Me.cmb_COLS_r.TabIndex = 215
        '
        'cmb_FROM_c
        '
        Me.cmb_FROM_c.Location = New System.Drawing.Point(3, 107)
        Me.cmb_FROM_c.Name = "cmb_FROM_c"
        Me.cmb_FROM_c.Size = New System.Drawing.Size(210, 23)
        Me.cmb_FROM_c.TabIndex = 216
        '
        '_comboBoxB
        '
        Me._comboBoxB.Location = New System.Drawing.Point(3, 133)
        Me._comboBoxB.Name = "_comboBoxB"
        Me._comboBoxB.Size = New System.Drawing.Size(210, 23)
        Me._comboBoxB.TabIndex = 217
        '
        'v_AUTHOR_NAMES
        '
        Me.v_AUTHOR_NAMES.Location = New System.Drawing.Point(3, 159)
        Me.v_AUTHOR_NAMES.Name = "v_AUTHOR_NAMES"
        Me.v_AUTHOR_NAMES.Size = New System.Drawing.Size(210, 23)
        Me.v_AUTHOR_NAMES.TabIndex = 218
        Me.v_AUTHOR_NAMES.UseVisualStyleBackColor = True
        '
        'v_POS_c
        '
        Me.v_POS_c.Location = New System.Drawing.Point(3, 185)
        Me.v_POS_c.Name = "v_POS_c"
        Me.v_POS_c.Size = New System.Drawing.Size(210, 23)
        Me.v_POS_c.TabIndex = 219
        Me.v_POS_c.UseVisualStyleBackColor = True
        '
        'v_AUTORI
        '
        Me.v_AUTORI.Location = New System.Drawing.Point(3, 211)
        Me.v_AUTORI.Name = "v_AUTORI"
        Me.v_AUTORI.Size = New System.Drawing.Size(210, 23)
        Me.v_AUTORI.TabIndex = 220
        Me.v_AUTORI.Text = "v_AUTORI"
        Me.v_AUTORI.UseVisualStyleBackColor = True
        '
        'remove_PO
        '
        Me.remove_PO.Location = New System.Drawing.Point(3, 237)
        Me.remove_PO.Name = "remove_PO"
        Me.remove_PO.Size = New System.Drawing.Size(210, 23)
        Me.remove_PO.TabIndex = 221
        Me.remove_PO.UseVisualStyleBackColor = True
        '
        'remove_PA
        '
        Me.remove_PA.Location = New System.Drawing.Point(3, 263)
        Me.remove_PA.Name = "remove_PA"
        Me.remove_PA.Size = New System.Drawing.Size(210, 23)
        Me.remove_PA.TabIndex = 222
        Me.remove_PA.UseVisualStyleBackColor = True
        '
        'v_WEIGHT
        '
        Me.v_WEIGHT.Location = New System.Drawing.Point(3, 289)
        Me.v_WEIGHT.Name = "v_WEIGHT"
        Me.v_WEIGHT.Size = New System.Drawing.Size(210, 23)
        Me.v_WEIGHT.TabIndex = 223
        Me.v_WEIGHT.UseVisualStyleBackColor = True
        '
        'txt_WEIGHT
        '
        Me.txt_WEIGHT.Location = New System.Drawing.Point(3, 315)
        Me.txt_WEIGHT.Name = "txt_WEIGHT"
        Me.txt_WEIGHT.Size = New System.Drawing.Size(210, 23)
        Me.txt_WEIGHT.TabIndex = 224
        '
        'chk_FRQ
        '
        Me.chk_FRQ.Location = New System.Drawing.Point(3, 341)
        Me.chk_FRQ.Name = "chk_FRQ"
        Me.chk_FRQ.Size = New System.Drawing.Size(210, 23)
        Me.chk_FRQ.TabIndex = 225
        Me.chk_FRQ.UseVisualStyleBackColor = True
        '
        'ChK3_COLT
        '
        Me.ChK3_COLT.Location = New System.Drawing.Point(3, 367)
        Me.ChK3_COLT.Name = "ChK3_COLT"
        Me.ChK3_COLT.Size = New System.Drawing.Size(210, 23)
        Me.ChK3_COLT.TabIndex = 226
        Me.ChK3_COLT.Text = "ChK3_COLT"
        Me.ChK3_COLT.UseVisualStyleBackColor = True
        '
        'show_SepXL
        '
        Me.show_SepXL.Location = New System.Drawing.Point(3, 393)
        Me.show_SepXL.Name = "show_SepXL"
        Me.show_SepXL.Size = New System.Drawing.Size(210, 23)
        Me.show_SepXL.TabIndex = 227
        Me.show_SepXL.Text = "show_SepXL"
        Me.show_SepXL.UseVisualStyleBackColor = True
        '
        'opt_NO_LABELS
        '
        Me.opt_NO_LABELS.Location = New System.Drawing.Point(3, 419)
        Me.opt_NO_LABELS.Name = "opt_NO_LABELS"
        Me.opt_NO_LABELS.Size = New System.Drawing.Size(210, 23)
        Me.opt_NO_LABELS.TabIndex = 228
        Me.opt_NO_LABELS.UseVisualStyleBackColor = True
        '
        'radio_L_COLS
        '
        Me.radio_L_COLS.Location = New System.Drawing.Point(3, 445)
        Me.radio_L_COLS.Name = "radio_L_COLS"
        Me.radio_L_COLS.Size = New System.Drawing.Size(210, 23)
        Me.radio_L_COLS.TabIndex = 229
        Me.radio_L_COLS.UseVisualStyleBackColor = True
        '
        'rb_txtLAB_r
        '
        Me.rb_txtLAB_r.Location = New System.Drawing.Point(3, 471)
        Me.rb_txtLAB_r.Name = "rb_txtLAB_r"
        Me.rb_txtLAB_r.Size = New System.Drawing.Size(210, 23)
        Me.rb_txtLAB_r.TabIndex = 230
        Me.rb_txtLAB_r.UseVisualStyleBackColor = True
        '
        'rb_txtFAL_r
        '
        Me.rb_txtFAL_r.Location = New System.Drawing.Point(3, 497)
        Me.rb_txtFAL_r.Name = "rb_txtFAL_r"
        Me.rb_txtFAL_r.Size = New System.Drawing.Size(210, 23)
        Me.rb_txtFAL_r.TabIndex = 231
        Me.rb_txtFAL_r.UseVisualStyleBackColor = True
        '
        'lab_W_MIN
        '
        Me.lab_W_MIN.Location = New System.Drawing.Point(3, 523)
        Me.lab_W_MIN.Name = "lab_W_MIN"
        Me.lab_W_MIN.Size = New System.Drawing.Size(210, 23)
        Me.lab_W_MIN.TabIndex = 232
        Me.lab_W_MIN.Text = "lab_W_MIN"
        '
        'UpDown_MINFRE
        '
        Me.UpDown_MINFRE.Location = New System.Drawing.Point(3, 549)
        Me.UpDown_MINFRE.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDown_MINFRE.Name = "UpDown_MINFRE"
        Me.UpDown_MINFRE.Size = New System.Drawing.Size(210, 23)
        Me.UpDown_MINFRE.TabIndex = 233
        Me.UpDown_MINFRE.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lb_ARCH_IO
        '
        Me.lb_ARCH_IO.Location = New System.Drawing.Point(3, 575)
        Me.lb_ARCH_IO.Name = "lb_ARCH_IO"
        Me.lb_ARCH_IO.Size = New System.Drawing.Size(210, 23)
        Me.lb_ARCH_IO.TabIndex = 234
        '
        'num_coc
        '
        Me.num_coc.Location = New System.Drawing.Point(3, 601)
        Me.num_coc.Name = "num_coc"
        Me.num_coc.Size = New System.Drawing.Size(210, 23)
        Me.num_coc.TabIndex = 235
        '
        'num_art
        '
        Me.num_art.Location = New System.Drawing.Point(3, 627)
        Me.num_art.Name = "num_art"
        Me.num_art.Size = New System.Drawing.Size(210, 23)
        Me.num_art.TabIndex = 236
        '
        'txt_NTABtotal
        '
        Me.txt_NTABtotal.Location = New System.Drawing.Point(3, 653)
        Me.txt_NTABtotal.Name = "txt_NTABtotal"
        Me.txt_NTABtotal.Size = New System.Drawing.Size(210, 23)
        Me.txt_NTABtotal.TabIndex = 237
        '
        '_firstButton
        '
        Me._firstButton.Location = New System.Drawing.Point(0, 3)
        Me._firstButton.Name = "_firstButton"
        Me._firstButton.Size = New System.Drawing.Size(46, 30)
        Me._firstButton.TabIndex = 238
        Me._firstButton.Text = "_firstButton"
        Me._firstButton.UseVisualStyleBackColor = True
        '
        'cmd_X_COL
        '
        Me.cmd_X_COL.Location = New System.Drawing.Point(47, 3)
        Me.cmd_X_COL.Name = "cmd_X_COL"
        Me.cmd_X_COL.Size = New System.Drawing.Size(46, 30)
        Me.cmd_X_COL.TabIndex = 239
        Me.cmd_X_COL.UseVisualStyleBackColor = True
        '
        'cmd_page_1
        '
        Me.cmd_page_1.Location = New System.Drawing.Point(94, 3)
        Me.cmd_page_1.Name = "cmd_page_1"
        Me.cmd_page_1.Size = New System.Drawing.Size(46, 30)
        Me.cmd_page_1.TabIndex = 240
        Me.cmd_page_1.Text = "cmd_page_1"
        Me.cmd_page_1.UseVisualStyleBackColor = True
        '
        'OK_o
        '
        Me.OK_o.Location = New System.Drawing.Point(141, 3)
        Me.OK_o.Name = "OK_o"
        Me.OK_o.Size = New System.Drawing.Size(46, 30)
        Me.OK_o.TabIndex = 241
        Me.OK_o.UseVisualStyleBackColor = True
        '
        'bt_SAVE
        '
        Me.bt_SAVE.Location = New System.Drawing.Point(188, 3)
        Me.bt_SAVE.Name = "bt_SAVE"
        Me.bt_SAVE.Size = New System.Drawing.Size(46, 30)
        Me.bt_SAVE.TabIndex = 242
        Me.bt_SAVE.Text = "bt_SAVE"
        Me.bt_SAVE.UseVisualStyleBackColor = True
        '
        'cmd_selMINI
        '
        Me.cmd_selMINI.Location = New System.Drawing.Point(235, 3)
        Me.cmd_selMINI.Name = "cmd_selMINI"
        Me.cmd_selMINI.Size = New System.Drawing.Size(46, 30)
        Me.cmd_selMINI.TabIndex = 243
        Me.cmd_selMINI.Text = "cmd_selMINI"
        Me.cmd_selMINI.UseVisualStyleBackColor = True
        '
        'editCHART_TFD
        '
        Me.editCHART_TFD.Location = New System.Drawing.Point(282, 3)
        Me.editCHART_TFD.Name = "editCHART_TFD"
        Me.editCHART_TFD.Size = New System.Drawing.Size(46, 30)
        Me.editCHART_TFD.TabIndex = 244
        Me.editCHART_TFD.Text = "editCHART_TFD"
        Me.editCHART_TFD.UseVisualStyleBackColor = True
        '
        'OptionCT_WORDS
        '
        Me.OptionCT_WORDS.Location = New System.Drawing.Point(329, 3)
        Me.OptionCT_WORDS.Name = "OptionCT_WORDS"
        Me.OptionCT_WORDS.Size = New System.Drawing.Size(46, 30)
        Me.OptionCT_WORDS.TabIndex = 245
        Me.OptionCT_WORDS.Text = "OptionCT_WORDS"
        Me.OptionCT_WORDS.UseVisualStyleBackColor = True
        '
        'lbl_title
        '
        Me.lbl_title.Location = New System.Drawing.Point(1075, 170)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.Size = New System.Drawing.Size(120, 23)
        Me.lbl_title.TabIndex = 246
        Me.lbl_title.Text = "lbl_title"
        '
        'lbl_word_type
        '
        Me.lbl_word_type.Location = New System.Drawing.Point(1075, 195)
        Me.lbl_word_type.Name = "lbl_word_type"
        Me.lbl_word_type.Size = New System.Drawing.Size(120, 23)
        Me.lbl_word_type.TabIndex = 247
        '
        'combo_select_word_type
        '
        Me.combo_select_word_type.Location = New System.Drawing.Point(1075, 220)
        Me.combo_select_word_type.Name = "combo_select_word_type"
        Me.combo_select_word_type.Size = New System.Drawing.Size(120, 23)
        Me.combo_select_word_type.TabIndex = 248
        '
        'lbl_grouping_var
        '
        Me.lbl_grouping_var.Location = New System.Drawing.Point(1075, 245)
        Me.lbl_grouping_var.Name = "lbl_grouping_var"
        Me.lbl_grouping_var.Size = New System.Drawing.Size(120, 23)
        Me.lbl_grouping_var.TabIndex = 249
        '
        'combo_select_grouping_var
        '
        Me.combo_select_grouping_var.Location = New System.Drawing.Point(1075, 270)
        Me.combo_select_grouping_var.Name = "combo_select_grouping_var"
        Me.combo_select_grouping_var.Size = New System.Drawing.Size(120, 23)
        Me.combo_select_grouping_var.TabIndex = 250
        '
        'box_standard
        '
        Me.box_standard.Location = New System.Drawing.Point(1075, 295)
        Me.box_standard.Name = "box_standard"
        Me.box_standard.Size = New System.Drawing.Size(120, 23)
        Me.box_standard.TabIndex = 251
        Me.box_standard.Text = "box_standard"
        Me.box_standard.UseVisualStyleBackColor = True
        '
        'box_weighting
        '
        Me.box_weighting.Location = New System.Drawing.Point(1075, 320)
        Me.box_weighting.Name = "box_weighting"
        Me.box_weighting.Size = New System.Drawing.Size(120, 23)
        Me.box_weighting.TabIndex = 252
        Me.box_weighting.Text = "box_weighting"
        Me.box_weighting.UseVisualStyleBackColor = True
        '
        'box_row_standard
        '
        Me.box_row_standard.Location = New System.Drawing.Point(1075, 345)
        Me.box_row_standard.Name = "box_row_standard"
        Me.box_row_standard.Size = New System.Drawing.Size(120, 23)
        Me.box_row_standard.TabIndex = 253
        Me.box_row_standard.Text = "box_row_standard"
        Me.box_row_standard.UseVisualStyleBackColor = True
        '
        'box_row_grouped
        '
        Me.box_row_grouped.Location = New System.Drawing.Point(1075, 370)
        Me.box_row_grouped.Name = "box_row_grouped"
        Me.box_row_grouped.Size = New System.Drawing.Size(120, 23)
        Me.box_row_grouped.TabIndex = 254
        Me.box_row_grouped.Text = "box_row_grouped"
        Me.box_row_grouped.UseVisualStyleBackColor = True
        '
        'box_text_rows
        '
        Me.box_text_rows.Location = New System.Drawing.Point(1075, 395)
        Me.box_text_rows.Name = "box_text_rows"
        Me.box_text_rows.Size = New System.Drawing.Size(120, 23)
        Me.box_text_rows.TabIndex = 255
        Me.box_text_rows.Text = "box_text_rows"
        Me.box_text_rows.UseVisualStyleBackColor = True
        '
        'box_use_row_text
        '
        Me.box_use_row_text.Location = New System.Drawing.Point(1075, 420)
        Me.box_use_row_text.Name = "box_use_row_text"
        Me.box_use_row_text.Size = New System.Drawing.Size(120, 23)
        Me.box_use_row_text.TabIndex = 256
        Me.box_use_row_text.Text = "box_use_row_text"
        Me.box_use_row_text.UseVisualStyleBackColor = True
        '
        'box_vocabulary
        '
        Me.box_vocabulary.Location = New System.Drawing.Point(1075, 445)
        Me.box_vocabulary.Name = "box_vocabulary"
        Me.box_vocabulary.Size = New System.Drawing.Size(120, 23)
        Me.box_vocabulary.TabIndex = 257
        Me.box_vocabulary.Text = "box_vocabulary"
        Me.box_vocabulary.UseVisualStyleBackColor = True
        '
        'text_max_words
        '
        Me.text_max_words.Location = New System.Drawing.Point(1075, 470)
        Me.text_max_words.Name = "text_max_words"
        Me.text_max_words.Size = New System.Drawing.Size(120, 23)
        Me.text_max_words.TabIndex = 258
        '
        'text_max_text_rows
        '
        Me.text_max_text_rows.Location = New System.Drawing.Point(1200, 170)
        Me.text_max_text_rows.Name = "text_max_text_rows"
        Me.text_max_text_rows.Size = New System.Drawing.Size(120, 23)
        Me.text_max_text_rows.TabIndex = 259
        '
        'btn_data_type
        '
        Me.btn_data_type.Location = New System.Drawing.Point(1200, 195)
        Me.btn_data_type.Name = "btn_data_type"
        Me.btn_data_type.Size = New System.Drawing.Size(120, 23)
        Me.btn_data_type.TabIndex = 260
        Me.btn_data_type.Text = "btn_data_type"
        Me.btn_data_type.UseVisualStyleBackColor = True
        '
        'btn_frequency_matrix
        '
        Me.btn_frequency_matrix.Location = New System.Drawing.Point(1200, 220)
        Me.btn_frequency_matrix.Name = "btn_frequency_matrix"
        Me.btn_frequency_matrix.Size = New System.Drawing.Size(120, 23)
        Me.btn_frequency_matrix.TabIndex = 261
        Me.btn_frequency_matrix.Text = "btn_frequency_matrix"
        Me.btn_frequency_matrix.UseVisualStyleBackColor = True
        '
        'btn_text_type
        '
        Me.btn_text_type.Location = New System.Drawing.Point(1200, 245)
        Me.btn_text_type.Name = "btn_text_type"
        Me.btn_text_type.Size = New System.Drawing.Size(120, 23)
        Me.btn_text_type.TabIndex = 262
        Me.btn_text_type.UseVisualStyleBackColor = True
        '
        'btn_word_type
        '
        Me.btn_word_type.Location = New System.Drawing.Point(1200, 270)
        Me.btn_word_type.Name = "btn_word_type"
        Me.btn_word_type.Size = New System.Drawing.Size(120, 23)
        Me.btn_word_type.TabIndex = 263
        Me.btn_word_type.Text = "btn_word_type"
        Me.btn_word_type.UseVisualStyleBackColor = True
        '
        'btnTables
        '
        Me.btnTables.Location = New System.Drawing.Point(1200, 295)
        Me.btnTables.Name = "btnTables"
        Me.btnTables.Size = New System.Drawing.Size(120, 23)
        Me.btnTables.TabIndex = 264
        Me.btnTables.Text = "btnTables"
        Me.btnTables.UseVisualStyleBackColor = True
        '
        'txtF1
        '
        Me.txtF1.Location = New System.Drawing.Point(1200, 320)
        Me.txtF1.Name = "txtF1"
        Me.txtF1.Size = New System.Drawing.Size(120, 23)
        Me.txtF1.TabIndex = 265
        '
        'txtF2
        '
        Me.txtF2.Location = New System.Drawing.Point(1200, 345)
        Me.txtF2.Name = "txtF2"
        Me.txtF2.Size = New System.Drawing.Size(120, 23)
        Me.txtF2.TabIndex = 266
        '
        'lstKS1
        '
        Me.lstKS1.Location = New System.Drawing.Point(1200, 370)
        Me.lstKS1.Name = "lstKS1"
        Me.lstKS1.Size = New System.Drawing.Size(120, 23)
        Me.lstKS1.TabIndex = 267
        '
        'lstKS2
        '
        Me.lstKS2.Location = New System.Drawing.Point(1200, 395)
        Me.lstKS2.Name = "lstKS2"
        Me.lstKS2.Size = New System.Drawing.Size(120, 23)
        Me.lstKS2.TabIndex = 268
        '
        'txtC1
        '
        Me.txtC1.Location = New System.Drawing.Point(1200, 420)
        Me.txtC1.Name = "txtC1"
        Me.txtC1.Size = New System.Drawing.Size(120, 23)
        Me.txtC1.TabIndex = 269
        '
        'txtC2
        '
        Me.txtC2.Location = New System.Drawing.Point(1200, 445)
        Me.txtC2.Name = "txtC2"
        Me.txtC2.Size = New System.Drawing.Size(120, 23)
        Me.txtC2.TabIndex = 270
        '
        'rdbCT1
        '
        Me.rdbCT1.Location = New System.Drawing.Point(1200, 470)
        Me.rdbCT1.Name = "rdbCT1"
        Me.rdbCT1.Size = New System.Drawing.Size(120, 23)
        Me.rdbCT1.TabIndex = 271
        Me.rdbCT1.Text = "rdbCT1"
        Me.rdbCT1.UseVisualStyleBackColor = True
        '
        'tDOCS_S_VALUE
        '
        Me.tDOCS_S_VALUE.Location = New System.Drawing.Point(1325, 170)
        Me.tDOCS_S_VALUE.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.tDOCS_S_VALUE.Name = "tDOCS_S_VALUE"
        Me.tDOCS_S_VALUE.Size = New System.Drawing.Size(120, 23)
        Me.tDOCS_S_VALUE.TabIndex = 272
        Me.tDOCS_S_VALUE.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'KeywordBox
        '
        Me.KeywordBox.Location = New System.Drawing.Point(1325, 195)
        Me.KeywordBox.Name = "KeywordBox"
        Me.KeywordBox.Size = New System.Drawing.Size(120, 23)
        Me.KeywordBox.TabIndex = 273
        '
        'AlternateKeywordBox
        '
        Me.AlternateKeywordBox.Location = New System.Drawing.Point(1325, 220)
        Me.AlternateKeywordBox.Name = "AlternateKeywordBox"
        Me.AlternateKeywordBox.Size = New System.Drawing.Size(120, 23)
        Me.AlternateKeywordBox.TabIndex = 274
        '
        'CheckBox_tb_selected
        '
        Me.CheckBox_tb_selected.Location = New System.Drawing.Point(1325, 245)
        Me.CheckBox_tb_selected.Name = "CheckBox_tb_selected"
        Me.CheckBox_tb_selected.Size = New System.Drawing.Size(120, 23)
        Me.CheckBox_tb_selected.TabIndex = 275
        Me.CheckBox_tb_selected.Text = "CheckBox_tb_selected"
        Me.CheckBox_tb_selected.UseVisualStyleBackColor = True
        '
        'CheckBox_text_indexing
        '
        Me.CheckBox_text_indexing.Location = New System.Drawing.Point(1325, 270)
        Me.CheckBox_text_indexing.Name = "CheckBox_text_indexing"
        Me.CheckBox_text_indexing.Size = New System.Drawing.Size(120, 23)
        Me.CheckBox_text_indexing.TabIndex = 276
        Me.CheckBox_text_indexing.Text = "CheckBox_text_indexing"
        Me.CheckBox_text_indexing.UseVisualStyleBackColor = True
        '
        'ReloadButton
        '
        Me.ReloadButton.Location = New System.Drawing.Point(1325, 295)
        Me.ReloadButton.Name = "ReloadButton"
        Me.ReloadButton.Size = New System.Drawing.Size(120, 23)
        Me.ReloadButton.TabIndex = 277
        Me.ReloadButton.Text = "ReloadButton"
        Me.ReloadButton.UseVisualStyleBackColor = True
        '
        'TabellaCo
        '
        Me.TabellaCo.ContextMenuStrip = Me.ContextMenuStrip1
        '
        'MainForm15
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1459, 762)
        Me.Controls.Add(Me.menu_MAIN)
        Me.Controls.Add(Me.tool_SEARCH)
        Me.Controls.Add(Me.pan_OPTIONS)
        Me.Controls.Add(Me.pan_GRID)
        Me.Controls.Add(Me.pan_BUTTONS)
        Me.Controls.Add(Me.SearchPanel)
        Me.Controls.Add(Me.Panel_grid)
        Me.Controls.Add(Me.lab_STATUS)
        Me.Controls.Add(Me.exp_DOCUMENT_HTML)
        Me.Controls.Add(Me.lbl_title)
        Me.Controls.Add(Me.lbl_word_type)
        Me.Controls.Add(Me.combo_select_word_type)
        Me.Controls.Add(Me.lbl_grouping_var)
        Me.Controls.Add(Me.combo_select_grouping_var)
        Me.Controls.Add(Me.box_standard)
        Me.Controls.Add(Me.box_weighting)
        Me.Controls.Add(Me.box_row_standard)
        Me.Controls.Add(Me.box_row_grouped)
        Me.Controls.Add(Me.box_text_rows)
        Me.Controls.Add(Me.box_use_row_text)
        Me.Controls.Add(Me.box_vocabulary)
        Me.Controls.Add(Me.text_max_words)
        Me.Controls.Add(Me.text_max_text_rows)
        Me.Controls.Add(Me.btn_data_type)
        Me.Controls.Add(Me.btn_frequency_matrix)
        Me.Controls.Add(Me.btn_text_type)
        Me.Controls.Add(Me.btn_word_type)
        Me.Controls.Add(Me.btnTables)
        Me.Controls.Add(Me.txtF1)
        Me.Controls.Add(Me.txtF2)
        Me.Controls.Add(Me.lstKS1)
        Me.Controls.Add(Me.lstKS2)
        Me.Controls.Add(Me.txtC1)
        Me.Controls.Add(Me.txtC2)
        Me.Controls.Add(Me.rdbCT1)
        Me.Controls.Add(Me.tDOCS_S_VALUE)
        Me.Controls.Add(Me.KeywordBox)
        Me.Controls.Add(Me.AlternateKeywordBox)
        Me.Controls.Add(Me.CheckBox_tb_selected)
        Me.Controls.Add(Me.CheckBox_text_indexing)
        Me.Controls.Add(Me.ReloadButton)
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
        CType(Me.TabellaCo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDown_MINFRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tDOCS_S_VALUE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menu_MAIN.ResumeLayout(False)
        Me.menu_MAIN.PerformLayout()
        Me.tool_SEARCH.ResumeLayout(False)
        Me.tool_SEARCH.PerformLayout()
        Me.pan_OPTIONS.ResumeLayout(False)
        Me.pan_OPTIONS.PerformLayout()
        Me.pan_GRID.ResumeLayout(False)
        Me.pan_BUTTONS.ResumeLayout(False)
        Me.pan_BUTTONS.PerformLayout()
        Me.SearchPanel.ResumeLayout(False)
        Me.SearchPanel.PerformLayout()
        Me.Panel_grid.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents toolTipMain As System.Windows.Forms.ToolTip
    Friend WithEvents btnRightTool As System.Windows.Forms.Button
    Friend WithEvents btnMiddleTool As System.Windows.Forms.Button
    Friend WithEvents btnLeftTool As System.Windows.Forms.Button
    Friend WithEvents ctxButtonMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuButtonOption1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuButtonOption2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents dlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents tmrMain As System.Windows.Forms.Timer
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgFont As System.Windows.Forms.FontDialog
    Friend WithEvents gridResults As System.Windows.Forms.DataGridView
    Friend WithEvents ctxGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuGridItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGridItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGridItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGridItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGridItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents pnlOptions As System.Windows.Forms.Panel
    Friend WithEvents btnExtra As System.Windows.Forms.Button
    Friend WithEvents btnPanelAction As System.Windows.Forms.Button
    Friend WithEvents lblPanelCaption As System.Windows.Forms.Label
    Friend WithEvents btnRun As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnImageHidden As System.Windows.Forms.Button
    Friend WithEvents grpMeasure As System.Windows.Forms.GroupBox
    Friend WithEvents txtValue2 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue1 As System.Windows.Forms.TextBox
    Friend WithEvents rdoMeasure2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMeasure1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblMeasure2 As System.Windows.Forms.Label
    Friend WithEvents lblMeasure1 As System.Windows.Forms.Label
    Friend WithEvents grpSelection As System.Windows.Forms.GroupBox
    Friend WithEvents lblThreshold As System.Windows.Forms.Label
    Friend WithEvents nudThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdoSelection2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSelection1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblSelection1 As System.Windows.Forms.Label
    Friend WithEvents lblSelection2 As System.Windows.Forms.Label
    Friend WithEvents rdoPanelOption2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPanelOption1 As System.Windows.Forms.RadioButton
    Friend WithEvents cboBottom As System.Windows.Forms.ComboBox
    Friend WithEvents cboMiddle As System.Windows.Forms.ComboBox
    Friend WithEvents cboTop As System.Windows.Forms.ComboBox
    Friend WithEvents grpSource As System.Windows.Forms.GroupBox
    Friend WithEvents lblSource2 As System.Windows.Forms.Label
    Friend WithEvents lblSource1 As System.Windows.Forms.Label
    Friend WithEvents lblBottomCaption As System.Windows.Forms.Label
    Friend WithEvents lblMiddleCaption As System.Windows.Forms.Label
    Friend WithEvents lblTopCaption As System.Windows.Forms.Label
    Friend WithEvents pnlTools As System.Windows.Forms.Panel
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbMain As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSecond As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssbMore As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnuMoreItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMoreItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tstInfo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnFormAction As System.Windows.Forms.Button
    Friend WithEvents SearchPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel_grid As System.Windows.Forms.Panel
    Friend WithEvents mnuBags_block As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveContextsItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UseKeywordItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UseLemmasItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToggleSearchButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabellaCo As System.Windows.Forms.DataGridView
    Friend WithEvents dgC As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView_1 As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_search As System.Windows.Forms.Label
    Friend WithEvents text_search As System.Windows.Forms.TextBox
    Friend WithEvents OptionCT_WORDS As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_title As System.Windows.Forms.Label
    Friend WithEvents lbl_word_type As System.Windows.Forms.Label
    Friend WithEvents combo_select_word_type As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_grouping_var As System.Windows.Forms.Label
    Friend WithEvents combo_select_grouping_var As System.Windows.Forms.ComboBox
    Friend WithEvents box_standard As System.Windows.Forms.CheckBox
    Friend WithEvents box_weighting As System.Windows.Forms.CheckBox
    Friend WithEvents box_row_standard As System.Windows.Forms.CheckBox
    Friend WithEvents box_row_grouped As System.Windows.Forms.CheckBox
    Friend WithEvents box_text_rows As System.Windows.Forms.CheckBox
    Friend WithEvents box_use_row_text As System.Windows.Forms.CheckBox
    Friend WithEvents box_vocabulary As System.Windows.Forms.CheckBox
    Friend WithEvents text_max_words As System.Windows.Forms.TextBox
    Friend WithEvents text_max_text_rows As System.Windows.Forms.TextBox
    Friend WithEvents btn_data_type As System.Windows.Forms.Button
    Friend WithEvents btn_frequency_matrix As System.Windows.Forms.Button
    Friend WithEvents btn_text_type As System.Windows.Forms.Button
    Friend WithEvents btn_word_type As System.Windows.Forms.Button
    Friend WithEvents btnTables As System.Windows.Forms.Button
    Friend WithEvents txtF1 As System.Windows.Forms.TextBox
    Friend WithEvents txtF2 As System.Windows.Forms.TextBox
    Friend WithEvents lstKS1 As System.Windows.Forms.ComboBox
    Friend WithEvents lstKS2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtC1 As System.Windows.Forms.TextBox
    Friend WithEvents txtC2 As System.Windows.Forms.TextBox
    Friend WithEvents rdbCT1 As System.Windows.Forms.RadioButton
    Friend WithEvents tDOCS_S_VALUE As System.Windows.Forms.NumericUpDown
    Friend WithEvents KeywordBox As System.Windows.Forms.TextBox
    Friend WithEvents AlternateKeywordBox As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_tb_selected As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_text_indexing As System.Windows.Forms.CheckBox
    Friend WithEvents ReloadButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox_graphs_subdocuments_rows As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip

End Class

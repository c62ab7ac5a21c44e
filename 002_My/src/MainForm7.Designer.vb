Partial Friend NotInheritable Class MainForm7
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm7))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.BrowseButton2 = New System.Windows.Forms.Button()
        Me.TreeContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.SortComboBox = New System.Windows.Forms.ComboBox()
        Me.CaseComboBox = New System.Windows.Forms.ComboBox()
        Me.EditorButton = New System.Windows.Forms.Button()
        Me._exportButton = New System.Windows.Forms.Button()
        Me.SearchTextBox2 = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.FontDialog = New System.Windows.Forms.FontDialog()
        Me.ColorDialog = New System.Windows.Forms.ColorDialog()
        Me.PrintDialog = New System.Windows.Forms.PrintDialog()
        Me.MainContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeRecordMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConcordanceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.ContinueButton = New System.Windows.Forms.Button()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.FirstRadio = New System.Windows.Forms.RadioButton()
        Me.SecondRadio = New System.Windows.Forms.RadioButton()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ItemList = New System.Windows.Forms.ListBox()
        Me.NodeContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.FirstNodeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NodeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LastNodeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.FilterGroup = New System.Windows.Forms.GroupBox()
        Me.CodesGrid = New System.Windows.Forms.DataGridView()
        Me.CodesNamesColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodesMeaningColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResultGroup = New System.Windows.Forms.GroupBox()
        Me.ToListsButton = New System.Windows.Forms.Button()
        Me.RecodeToGridButton = New System.Windows.Forms.Button()
        Me.ReadNumbersButton = New System.Windows.Forms.Button()
        Me.HideIntegersRadio = New System.Windows.Forms.RadioButton()
        Me.ExtendedViewRadio = New System.Windows.Forms.RadioButton()
        Me.CompactLabel = New System.Windows.Forms.Label()
        Me.ShowCodingButton = New System.Windows.Forms.Button()
        Me.ShowScriptButton = New System.Windows.Forms.Button()
        Me.DeselectButton = New System.Windows.Forms.Button()
        Me.BackButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.CountUpDown = New System.Windows.Forms.NumericUpDown()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.PatternTextBox = New System.Windows.Forms.TextBox()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.LogTextBox = New System.Windows.Forms.TextBox()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.CancelButton2 = New System.Windows.Forms.Button()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.ImportDialog = New System.Windows.Forms.OpenFileDialog()
        Me.LogoPicture = New System.Windows.Forms.PictureBox()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.GeneralTab = New System.Windows.Forms.TabPage()
        Me.MainGrid = New System.Windows.Forms.DataGridView()
        Me.AdvancedTab = New System.Windows.Forms.TabPage()
        Me.PreviewGrid = New System.Windows.Forms.DataGridView()
        Me.LogTab = New System.Windows.Forms.TabPage()
        Me.ResultGrid = New System.Windows.Forms.DataGridView()
        Me.IconList = New System.Windows.Forms.ImageList(Me._components)
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.TopPanel = New System.Windows.Forms.Panel()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.RightOptionRadio = New System.Windows.Forms.RadioButton()
        Me.LeftOptionRadio = New System.Windows.Forms.RadioButton()
        Me.ProcessButton = New System.Windows.Forms.Button()
        Me.SearchOptionsGroup = New System.Windows.Forms.GroupBox()
        Me.MinValueLabel = New System.Windows.Forms.Label()
        Me.MinValueTextBox = New System.Windows.Forms.TextBox()
        Me.ComputeGroup = New System.Windows.Forms.GroupBox()
        Me.ComputeTextBox = New System.Windows.Forms.TextBox()
        Me.SourceGroup = New System.Windows.Forms.GroupBox()
        Me.SourceTextBox = New System.Windows.Forms.TextBox()
        Me.FunctionsGroup = New System.Windows.Forms.GroupBox()
        Me.FunctionsTextBox = New System.Windows.Forms.TextBox()
        Me.VariablesGroup = New System.Windows.Forms.GroupBox()
        Me.NewVariableTextBox = New System.Windows.Forms.TextBox()
        Me.NewDocumentsTextBox = New System.Windows.Forms.TextBox()
        Me.CurrentVariableTextBox = New System.Windows.Forms.TextBox()
        Me.NewLabelTextBox = New System.Windows.Forms.TextBox()
        Me.ExtraTextBox = New System.Windows.Forms.TextBox()
        Me.ExtraLabel = New System.Windows.Forms.Label()
        Me.NewLabelCaption = New System.Windows.Forms.Label()
        Me.NewDocumentsLabel = New System.Windows.Forms.Label()
        Me.NewVariableLabel = New System.Windows.Forms.Label()
        Me.CurrentVariableLabel = New System.Windows.Forms.Label()
        Me.SidePanel = New System.Windows.Forms.Panel()
        Me.FrequencyGroup = New System.Windows.Forms.GroupBox()
        Me.RelativeFrequencyLabel = New System.Windows.Forms.Label()
        Me.RelativeFrequencyTextBox = New System.Windows.Forms.TextBox()
        Me.FrequencyLabel = New System.Windows.Forms.Label()
        Me.FrequencyTextBox = New System.Windows.Forms.TextBox()
        Me.NormalizedFrequencyLabel = New System.Windows.Forms.Label()
        Me.NameHintLabel = New System.Windows.Forms.Label()
        Me.NormalizedFrequencyTextBox = New System.Windows.Forms.TextBox()
        Me.NormalizedValueTextBox = New System.Windows.Forms.TextBox()
        Me.ShowComputeButton = New System.Windows.Forms.Button()
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.SelectToolButton = New System.Windows.Forms.ToolStripButton()
        Me.SelectToolButton2 = New System.Windows.Forms.ToolStripButton()
        Me.SelectSplitButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.SelectFromCodesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectFromTextsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.OutputTab = New System.Windows.Forms.TabPage()
        Me.TopMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.ActionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SideToolStrip = New System.Windows.Forms.ToolStrip()
        Me.KeywordTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me._TextBox_Icon_Expand = New System.Windows.Forms.ToolStripButton()
        Me.RightPanel = New System.Windows.Forms.Panel()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.ListPanel = New System.Windows.Forms.Panel()
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.Me_DataGridView_STOPlist = New System.Windows.Forms.DataGridView()
        Me.CasesGrid = New System.Windows.Forms.DataGridView()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.ListModeOption = New System.Windows.Forms.RadioButton()
        Me.GridModeOption = New System.Windows.Forms.RadioButton()
        Me.ListModeRadio = New System.Windows.Forms.RadioButton()
        Me.DetailModeRadio = New System.Windows.Forms.RadioButton()
        Me.AllCasesRadio = New System.Windows.Forms.RadioButton()
        Me.DefaultOption = New System.Windows.Forms.RadioButton()
        Me.Me_RadioButton_LOAD_Yes = New System.Windows.Forms.RadioButton()
        Me.CheckBox_Collapse = New System.Windows.Forms.CheckBox()
        Me.CheckChooseContext = New System.Windows.Forms.CheckBox()
        Me.CB_menu = New System.Windows.Forms.CheckBox()
        Me.CB_classificador = New System.Windows.Forms.CheckBox()
        Me.ModeCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ge_dico = New System.Windows.Forms.CheckBox()
        Me.ad_dico = New System.Windows.Forms.CheckBox()
        Me.ExtraOptionControl = New System.Windows.Forms.CheckBox()
        Me.OptionComboBox = New System.Windows.Forms.ComboBox()
        Me.CBX_menu = New System.Windows.Forms.ComboBox()
        Me.FieldComboBox = New System.Windows.Forms.ComboBox()
        Me.TargetComboBox = New System.Windows.Forms.ComboBox()
        Me.cb_Method = New System.Windows.Forms.ComboBox()
        Me.cmbSel = New System.Windows.Forms.ComboBox()
        Me._ComboBox_Options = New System.Windows.Forms.ComboBox()
        Me.OpenTextButton = New System.Windows.Forms.Button()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.PositiveCaseButton = New System.Windows.Forms.Button()
        Me.ListButton = New System.Windows.Forms.Button()
        Me.DetailButton = New System.Windows.Forms.Button()
        Me.Bsn_dico = New System.Windows.Forms.Button()
        Me.CollapseControl = New System.Windows.Forms.Button()
        Me.ModeControl = New System.Windows.Forms.Button()
        Me.InputControl1 = New System.Windows.Forms.TextBox()
        Me.InputControl2 = New System.Windows.Forms.TextBox()
        Me.InputControl3 = New System.Windows.Forms.TextBox()
        Me.InputControl4 = New System.Windows.Forms.TextBox()
        Me.StatusControl = New System.Windows.Forms.TextBox()
        Me.mc_dico = New System.Windows.Forms.TextBox()
        Me.TXT_tot_cat = New System.Windows.Forms.TextBox()
        Me.RunIcon = New System.Windows.Forms.PictureBox()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.PromptLabel = New System.Windows.Forms.Label()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.SectionLabel = New System.Windows.Forms.Label()
        Me.LegendLabel = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.KeyLabel = New System.Windows.Forms.Label()
        Me.FirstCountLabel = New System.Windows.Forms.Label()
        Me.SecondCountLabel = New System.Windows.Forms.Label()
        Me.ThirdCountLabel = New System.Windows.Forms.Label()
        Me.FourthCountLabel = New System.Windows.Forms.Label()
        Me.RunHintLabel = New System.Windows.Forms.Label()
        Me.TypesValue = New System.Windows.Forms.Label()
        Me.TokensValue = New System.Windows.Forms.Label()
        Me.TypesValue2 = New System.Windows.Forms.Label()
        Me.RatioValue = New System.Windows.Forms.Label()
        Me.GuiraudValue = New System.Windows.Forms.Label()
        Me.CarrollValue = New System.Windows.Forms.Label()
        Me.CountValue = New System.Windows.Forms.Label()
        Me.CountRatioValue = New System.Windows.Forms.Label()
        Me.HerdanValue = New System.Windows.Forms.Label()
        Me.TreeContextMenu.SuspendLayout()
        Me.MainContextMenu.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.NodeContextMenu.SuspendLayout()
        Me.DetailsGroup.SuspendLayout()
        Me.FilterGroup.SuspendLayout()
        CType(Me.CodesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu.SuspendLayout()
        Me.ResultGroup.SuspendLayout()
        CType(Me.CountUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainTabs.SuspendLayout()
        Me.GeneralTab.SuspendLayout()
        CType(Me.MainGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AdvancedTab.SuspendLayout()
        CType(Me.PreviewGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LogTab.SuspendLayout()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopPanel.SuspendLayout()
        Me.BottomPanel.SuspendLayout()
        Me.SearchOptionsGroup.SuspendLayout()
        Me.ComputeGroup.SuspendLayout()
        Me.SourceGroup.SuspendLayout()
        Me.FunctionsGroup.SuspendLayout()
        Me.VariablesGroup.SuspendLayout()
        Me.SidePanel.SuspendLayout()
        Me.FrequencyGroup.SuspendLayout()
        Me.MainToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ConfirmButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConfirmButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfirmButton.Image = CType(resources.GetObject("Cmd_JumpTo.Image"), System.Drawing.Image)
        Me.ConfirmButton.Location = New System.Drawing.Point(159, 833)
        Me.ConfirmButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ConfirmButton.Name = "cmd_JumpTo"
        Me.ConfirmButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmButton.Size = New System.Drawing.Size(49, 46)
        Me.ConfirmButton.TabIndex = 12
        Me.ConfirmButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HelpToolTip.SetToolTip(Me.ConfirmButton, "Jump to a specific row")
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject("Cmd_Search.Image"), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(227, 833)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton.Name = "cmd_Search"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(49, 46)
        Me.CancelButton.TabIndex = 1
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HelpToolTip.SetToolTip(Me.CancelButton, "Search...")
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'BrowseButton2
        '
        Me.BrowseButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BrowseButton2.ContextMenuStrip = Me.TreeContextMenu
        Me.BrowseButton2.Cursor = System.Windows.Forms.Cursors.Default
        Me.BrowseButton2.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BrowseButton2.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.BrowseButton2.Location = New System.Drawing.Point(23, 833)
        Me.BrowseButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.BrowseButton2.Name = ""
        Me.BrowseButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BrowseButton2.Size = New System.Drawing.Size(49, 46)
        Me.BrowseButton2.TabIndex = 0
        Me.BrowseButton2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HelpToolTip.SetToolTip(Me.BrowseButton2, "")
        Me.BrowseButton2.UseVisualStyleBackColor = False
        '
        'TreeContextMenu
        '
        Me.TreeContextMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.TreeContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMenuItem, Me.SaveMenuItem, Me.ExitMenuItem})
        Me.TreeContextMenu.Name = "ctxCasi"
        Me.TreeContextMenu.Size = New System.Drawing.Size(247, 76)
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "mnuCambiaRecord"
        Me.OpenMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.OpenMenuItem.Text = "Modify text identifier"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Name = "mnuConcordanze"
        Me.SaveMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.SaveMenuItem.Text = "Show occurrences of a word"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "mnuTipologie"
        Me.ExitMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.ExitMenuItem.Text = "Show word types"
        '
        'NameTextBox
        '
        Me.NameTextBox.AcceptsReturn = True
        Me.NameTextBox.BackColor = System.Drawing.Color.White
        Me.NameTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NameTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NameTextBox.Location = New System.Drawing.Point(20, 277)
        Me.NameTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.NameTextBox.MaxLength = 0
        Me.NameTextBox.Name = "txt_SearchText"
        Me.NameTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NameTextBox.Size = New System.Drawing.Size(197, 27)
        Me.NameTextBox.TabIndex = 37
        Me.HelpToolTip.SetToolTip(Me.NameTextBox, "Insert text to be searched")
        '
        'SortComboBox
        '
        Me.SortComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.SortComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.SortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SortComboBox.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SortComboBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SortComboBox.Location = New System.Drawing.Point(1235, 33)
        Me.SortComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SortComboBox.Name = "cbo_SelectSearchRows"
        Me.SortComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SortComboBox.Size = New System.Drawing.Size(48, 26)
        Me.SortComboBox.TabIndex = 56
        Me.HelpToolTip.SetToolTip(Me.SortComboBox, "Select rows containing text")
        '
        'CaseComboBox
        '
        Me.CaseComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.CaseComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaseComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CaseComboBox.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaseComboBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CaseComboBox.Location = New System.Drawing.Point(19, 18)
        Me.CaseComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.CaseComboBox.Name = "cbo_CaseSensitive_ErrorTextOnly"
        Me.CaseComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaseComboBox.Size = New System.Drawing.Size(217, 25)
        Me.CaseComboBox.TabIndex = 16
        Me.HelpToolTip.SetToolTip(Me.CaseComboBox, "Case sensitive search")
        '
        'EditorButton
        '
        Me.EditorButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.EditorButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EditorButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditorButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EditorButton.Image = CType(resources.GetObject("Cmd_ShowEditor.Image"), System.Drawing.Image)
        Me.EditorButton.Location = New System.Drawing.Point(88, 833)
        Me.EditorButton.Margin = New System.Windows.Forms.Padding(4)
        Me.EditorButton.Name = "cmd_ShowEditor"
        Me.EditorButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EditorButton.Size = New System.Drawing.Size(49, 46)
        Me.EditorButton.TabIndex = 123
        Me.EditorButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HelpToolTip.SetToolTip(Me.EditorButton, "Open Text Editor")
        Me.EditorButton.UseVisualStyleBackColor = False
        '
        '_exportButton
        '
        Me._exportButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._exportButton.Cursor = System.Windows.Forms.Cursors.Default
        Me._exportButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._exportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me._exportButton.Location = New System.Drawing.Point(295, 833)
        Me._exportButton.Margin = New System.Windows.Forms.Padding(4)
        Me._exportButton.Name = "_exportButton"
        Me._exportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._exportButton.Size = New System.Drawing.Size(49, 46)
        Me._exportButton.TabIndex = 205
        Me._exportButton.Text = "Export"
        Me._exportButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HelpToolTip.SetToolTip(Me._exportButton, "Export the texts")
        Me._exportButton.UseVisualStyleBackColor = False
        '
        'SearchTextBox2
        '
        Me.SearchTextBox2.AcceptsReturn = True
        Me.SearchTextBox2.BackColor = System.Drawing.Color.White
        Me.SearchTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SearchTextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SearchTextBox2.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchTextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SearchTextBox2.Location = New System.Drawing.Point(-37, 879)
        Me.SearchTextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.SearchTextBox2.MaxLength = 0
        Me.SearchTextBox2.Name = "txt_TextEditor"
        Me.SearchTextBox2.ReadOnly = True
        Me.SearchTextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SearchTextBox2.Size = New System.Drawing.Size(985, 14)
        Me.SearchTextBox2.TabIndex = 23
        Me.SearchTextBox2.Text = "GALLEFEN Text Editor"
        '
        'MainContextMenu
        '
        Me.MainContextMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportMenuItem, Me.FileMenuItem, Me.EditMenuItem, Me.ViewMenuItem, Me.HelpMenuItem, Me.ChangeRecordMenuItem, Me.ConcordanceMenuItem})
        Me.MainContextMenu.Name = ""
        Me.MainContextMenu.Size = New System.Drawing.Size(247, 172)
        '
        'ExportMenuItem
        '
        Me.ExportMenuItem.Name = ""
        Me.ExportMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.ExportMenuItem.Text = ""
        '
        'FileMenuItem
        '
        Me.FileMenuItem.Name = ""
        Me.FileMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.FileMenuItem.Text = ""
        '
        'EditMenuItem
        '
        Me.EditMenuItem.Name = ""
        Me.EditMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.EditMenuItem.Text = ""
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.Name = ""
        Me.ViewMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.ViewMenuItem.Text = ""
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Name = ""
        Me.HelpMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.HelpMenuItem.Text = ""
        '
        'ChangeRecordMenuItem
        '
        Me.ChangeRecordMenuItem.Name = ""
        Me.ChangeRecordMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.ChangeRecordMenuItem.Text = "Modify text identifier"
        '
        'ConcordanceMenuItem
        '
        Me.ConcordanceMenuItem.Name = ""
        Me.ConcordanceMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.ConcordanceMenuItem.Text = "Show occurrences of a word"
        '
        'OptionsGroup
        '
        Me.OptionsGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OptionsGroup.Controls.Add(Me.ContinueButton)
        Me.OptionsGroup.Controls.Add(Me.ApplyButton)
        Me.OptionsGroup.Controls.Add(Me.FirstRadio)
        Me.OptionsGroup.Controls.Add(Me.SecondRadio)
        Me.OptionsGroup.Controls.Add(Me.NameLabel)
        Me.OptionsGroup.Controls.Add(Me.NameTextBox)
        Me.OptionsGroup.Controls.Add(Me.TitleLabel)
        Me.OptionsGroup.Controls.Add(Me.ItemList)
        Me.OptionsGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OptionsGroup.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold)
        Me.OptionsGroup.ForeColor = System.Drawing.Color.White
        Me.OptionsGroup.Location = New System.Drawing.Point(5, 0)
        Me.OptionsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup.Name = "grp_DocsView"
        Me.OptionsGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup.Size = New System.Drawing.Size(280, 325)
        Me.OptionsGroup.TabIndex = 25
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "DOCUMENTS' VIEW"
        '
        'ContinueButton
        '
        Me.ContinueButton.BackColor = System.Drawing.SystemColors.Control
        Me.ContinueButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ContinueButton.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContinueButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ContinueButton.Location = New System.Drawing.Point(20, 30)
        Me.ContinueButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ContinueButton.Name = "cmd_ReduceLanguage"
        Me.ContinueButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ContinueButton.Size = New System.Drawing.Size(239, 28)
        Me.ContinueButton.TabIndex = 70
        Me.ContinueButton.Text = "Continue Text Analysis"
        Me.ContinueButton.UseVisualStyleBackColor = False
        '
        'ApplyButton
        '
        Me.ApplyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ApplyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ApplyButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ApplyButton.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.ApplyButton.Location = New System.Drawing.Point(224, 274)
        Me.ApplyButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ApplyButton.Name = "cbo_DocsView_Display"
        Me.ApplyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ApplyButton.Size = New System.Drawing.Size(36, 32)
        Me.ApplyButton.TabIndex = 61
        Me.ApplyButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ApplyButton.UseVisualStyleBackColor = False
        '
        'FirstRadio
        '
        Me.FirstRadio.AutoSize = True
        Me.FirstRadio.Location = New System.Drawing.Point(153, 78)
        Me.FirstRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.FirstRadio.Name = ""
        Me.FirstRadio.Size = New System.Drawing.Size(68, 18)
        Me.FirstRadio.TabIndex = 40
        Me.FirstRadio.Text = ""
        Me.FirstRadio.UseVisualStyleBackColor = True
        '
        'SecondRadio
        '
        Me.SecondRadio.AutoSize = True
        Me.SecondRadio.Checked = True
        Me.SecondRadio.Location = New System.Drawing.Point(18, 78)
        Me.SecondRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.SecondRadio.Name = ""
        Me.SecondRadio.Size = New System.Drawing.Size(81, 18)
        Me.SecondRadio.TabIndex = 39
        Me.SecondRadio.TabStop = True
        Me.SecondRadio.Text = ""
        Me.SecondRadio.UseVisualStyleBackColor = True
        '
        'NameLabel
        '
        Me.NameLabel.BackColor = System.Drawing.Color.Transparent
        Me.NameLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.NameLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameLabel.ForeColor = System.Drawing.Color.White
        Me.NameLabel.Location = New System.Drawing.Point(21, 112)
        Me.NameLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NameLabel.Name = ""
        Me.NameLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NameLabel.Size = New System.Drawing.Size(240, 18)
        Me.NameLabel.TabIndex = 38
        Me.NameLabel.Text = ""
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.White
        Me.TitleLabel.Location = New System.Drawing.Point(23, 260)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel.Name = ""
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(240, 21)
        Me.TitleLabel.TabIndex = 36
        Me.TitleLabel.Text = ""
        '
        'ItemList
        '
        Me.ItemList.BackColor = System.Drawing.Color.White
        Me.ItemList.ContextMenuStrip = Me.NodeContextMenu
        Me.ItemList.Cursor = System.Windows.Forms.Cursors.Default
        Me.ItemList.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ItemList.ItemHeight = 17
        Me.ItemList.Location = New System.Drawing.Point(20, 134)
        Me.ItemList.Margin = New System.Windows.Forms.Padding(4)
        Me.ItemList.Name = ""
        Me.ItemList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ItemList.Size = New System.Drawing.Size(239, 106)
        Me.ItemList.TabIndex = 27
        '
        'NodeContextMenu
        '
        Me.NodeContextMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.NodeContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FirstNodeMenuItem, Me.NodeMenuItem, Me.LastNodeMenuItem})
        Me.NodeContextMenu.Name = "ctxCasi"
        Me.NodeContextMenu.Size = New System.Drawing.Size(226, 76)
        '
        'FirstNodeMenuItem
        '
        Me.FirstNodeMenuItem.Name = ""
        Me.FirstNodeMenuItem.Size = New System.Drawing.Size(225, 24)
        Me.FirstNodeMenuItem.Text = ""
        '
        'NodeMenuItem
        '
        Me.NodeMenuItem.Name = ""
        Me.NodeMenuItem.Size = New System.Drawing.Size(225, 24)
        Me.NodeMenuItem.Text = ""
        '
        'LastNodeMenuItem
        '
        Me.LastNodeMenuItem.Name = ""
        Me.LastNodeMenuItem.Size = New System.Drawing.Size(225, 24)
        Me.LastNodeMenuItem.Text = ""
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.SystemColors.Control
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SaveButton.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SaveButton.Location = New System.Drawing.Point(19, 57)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SaveButton.Name = "cmd_SearchInDocumentsClose"
        Me.SaveButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SaveButton.Size = New System.Drawing.Size(221, 28)
        Me.SaveButton.TabIndex = 36
        Me.SaveButton.Text = "Close"
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(21, 89)
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel.Name = "cmd_Crea_Cod"
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(218, 16)
        Me.StatusLabel.TabIndex = 13
        Me.StatusLabel.Text = "Create new variable:"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DetailsGroup
        '
        Me.DetailsGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DetailsGroup.Controls.Add(Me.ResetButton)
        Me.DetailsGroup.Controls.Add(Me.TypeComboBox)
        Me.DetailsGroup.Controls.Add(Me.SaveButton)
        Me.DetailsGroup.Controls.Add(Me.StatusLabel)
        Me.DetailsGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DetailsGroup.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold)
        Me.DetailsGroup.ForeColor = System.Drawing.Color.White
        Me.DetailsGroup.Location = New System.Drawing.Point(5, 448)
        Me.DetailsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.DetailsGroup.Name = "grp_SearchInDocuments"
        Me.DetailsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.DetailsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailsGroup.Size = New System.Drawing.Size(257, 149)
        Me.DetailsGroup.TabIndex = 32
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = " SEARCH IN DOCUMENTS"
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.SystemColors.Control
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResetButton.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResetButton.Location = New System.Drawing.Point(19, 25)
        Me.ResetButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ResetButton.Name = "cmd_SearchWithinDocuments_ReduceLanguageAndExit"
        Me.ResetButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResetButton.Size = New System.Drawing.Size(221, 28)
        Me.ResetButton.TabIndex = 70
        Me.ResetButton.Text = "Reduce Language && Exit"
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'TypeComboBox
        '
        Me.TypeComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.TypeComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TypeComboBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TypeComboBox.Location = New System.Drawing.Point(19, 108)
        Me.TypeComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.TypeComboBox.Name = "cmd_IncludeOrExcludeDocs_ALL_CONTEXTS"
        Me.TypeComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TypeComboBox.Size = New System.Drawing.Size(220, 26)
        Me.TypeComboBox.TabIndex = 37
        '
        'FilterGroup
        '
        Me.FilterGroup.Controls.Add(Me.CodesGrid)
        Me.FilterGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FilterGroup.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold)
        Me.FilterGroup.ForeColor = System.Drawing.Color.White
        Me.FilterGroup.Location = New System.Drawing.Point(5, 358)
        Me.FilterGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.FilterGroup.Name = "grp_CodesLists"
        Me.FilterGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.FilterGroup.Size = New System.Drawing.Size(280, 295)
        Me.FilterGroup.TabIndex = 41
        Me.FilterGroup.TabStop = False
        Me.FilterGroup.Text = "CODES' VIEW"
        '
        'CodesGrid
        '
        Me.CodesGrid.AllowDrop = True
        Me.CodesGrid.AllowUserToAddRows = False
        Me.CodesGrid.AllowUserToDeleteRows = False
        Me.CodesGrid.AllowUserToOrderColumns = True
        Me.CodesGrid.AllowUserToResizeRows = False
        Me.CodesGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.CodesGrid.BackgroundColor = System.Drawing.Color.White
        Me.CodesGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.CodesGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CodesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodesNamesColumn, Me.CodesMeaningColumn})
        Me.CodesGrid.ContextMenuStrip = Me.GridContextMenu
        Me.CodesGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CodesGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.CodesGrid.GridColor = System.Drawing.SystemColors.ActiveBorder
        Me.CodesGrid.Location = New System.Drawing.Point(4, 18)
        Me.CodesGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.CodesGrid.MultiSelect = False
        Me.CodesGrid.Name = "cmd_PersonalizeView"
        Me.CodesGrid.RowHeadersVisible = False
        Me.CodesGrid.RowHeadersWidth = 51
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CodesGrid.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.CodesGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.CodesGrid.Size = New System.Drawing.Size(272, 273)
        Me.CodesGrid.TabIndex = 0
        '
        'CodesNamesColumn
        '
        Me.CodesNamesColumn.HeaderText = "Codes"
        Me.CodesNamesColumn.MinimumWidth = 6
        Me.CodesNamesColumn.Name = "CodesNamesColumn"
        '
        'CodesMeaningColumn
        '
        Me.CodesMeaningColumn.HeaderText = "Meaning"
        Me.CodesMeaningColumn.MinimumWidth = 6
        Me.CodesMeaningColumn.Name = "CodesMeaningColumn"
        '
        'GridContextMenu
        '
        Me.GridContextMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyMenuItem, Me.PasteMenuItem})
        Me.GridContextMenu.Name = "ctxCasi"
        Me.GridContextMenu.Size = New System.Drawing.Size(206, 52)
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = ""
        Me.CopyMenuItem.Size = New System.Drawing.Size(205, 24)
        Me.CopyMenuItem.Text = ""
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = ""
        Me.PasteMenuItem.Size = New System.Drawing.Size(205, 24)
        Me.PasteMenuItem.Text = ""
        '
        'ResultGroup
        '
        Me.ResultGroup.Controls.Add(Me.ToListsButton)
        Me.ResultGroup.Controls.Add(Me.RecodeToGridButton)
        Me.ResultGroup.Controls.Add(Me.ReadNumbersButton)
        Me.ResultGroup.Controls.Add(Me.HideIntegersRadio)
        Me.ResultGroup.Controls.Add(Me.ExtendedViewRadio)
        Me.ResultGroup.Controls.Add(Me.CompactLabel)
        Me.ResultGroup.Controls.Add(Me.ShowCodingButton)
        Me.ResultGroup.Controls.Add(Me.ShowScriptButton)
        Me.ResultGroup.Controls.Add(Me.DeselectButton)
        Me.ResultGroup.Controls.Add(Me.BackButton)
        Me.ResultGroup.Controls.Add(Me.CloseButton)
        Me.ResultGroup.Controls.Add(Me.CountUpDown)
        Me.ResultGroup.Controls.Add(Me.SearchTextBox)
        Me.ResultGroup.Controls.Add(Me.BrowseButton)
        Me.ResultGroup.Controls.Add(Me.PathTextBox)
        Me.ResultGroup.Controls.Add(Me.PatternTextBox)
        Me.ResultGroup.Controls.Add(Me.RunButton)
        Me.ResultGroup.Controls.Add(Me.LogTextBox)
        Me.ResultGroup.Controls.Add(Me.ClearButton)
        Me.ResultGroup.Controls.Add(Me.CancelButton2)
        Me.ResultGroup.Controls.Add(Me.HintLabel)
        Me.ResultGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResultGroup.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold)
        Me.ResultGroup.ForeColor = System.Drawing.Color.White
        Me.ResultGroup.Location = New System.Drawing.Point(5, 4)
        Me.ResultGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ResultGroup.Name = "grp_Script"
        Me.ResultGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.ResultGroup.Size = New System.Drawing.Size(257, 439)
        Me.ResultGroup.TabIndex = 55
        Me.ResultGroup.TabStop = False
        Me.ResultGroup.Text = "COMPUTE WORKSPACE"
        '
        'ToListsButton
        '
        Me.ToListsButton.BackColor = System.Drawing.Color.PaleGreen
        Me.ToListsButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ToListsButton.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold)
        Me.ToListsButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToListsButton.Location = New System.Drawing.Point(19, 111)
        Me.ToListsButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ToListsButton.Name = "cmd_Recode_From_Grid_to_IN"
        Me.ToListsButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToListsButton.Size = New System.Drawing.Size(221, 30)
        Me.ToListsButton.TabIndex = 81
        Me.ToListsButton.Text = "-> to lists"
        Me.ToListsButton.UseVisualStyleBackColor = False
        '
        'RecodeToGridButton
        '
        Me.RecodeToGridButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RecodeToGridButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RecodeToGridButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecodeToGridButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RecodeToGridButton.Image = CType(resources.GetObject("cmd_Recode_From_IN_to_Grid.Image"), System.Drawing.Image)
        Me.RecodeToGridButton.Location = New System.Drawing.Point(19, 148)
        Me.RecodeToGridButton.Margin = New System.Windows.Forms.Padding(4)
        Me.RecodeToGridButton.Name = "cmd_Recode_From_IN_to_Grid"
        Me.RecodeToGridButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RecodeToGridButton.Size = New System.Drawing.Size(36, 36)
        Me.RecodeToGridButton.TabIndex = 76
        Me.RecodeToGridButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RecodeToGridButton.UseVisualStyleBackColor = False
        '
        'ReadNumbersButton
        '
        Me.ReadNumbersButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ReadNumbersButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ReadNumbersButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadNumbersButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ReadNumbersButton.Image = CType(resources.GetObject("cmd_ReadFromN.Image"), System.Drawing.Image)
        Me.ReadNumbersButton.Location = New System.Drawing.Point(19, 22)
        Me.ReadNumbersButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ReadNumbersButton.Name = "cmd_ReadFromN"
        Me.ReadNumbersButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ReadNumbersButton.Size = New System.Drawing.Size(36, 36)
        Me.ReadNumbersButton.TabIndex = 75
        Me.ReadNumbersButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ReadNumbersButton.UseVisualStyleBackColor = False
        '
        'HideIntegersRadio
        '
        Me.HideIntegersRadio.AutoSize = True
        Me.HideIntegersRadio.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold)
        Me.HideIntegersRadio.ForeColor = System.Drawing.Color.Aqua
        Me.HideIntegersRadio.Location = New System.Drawing.Point(60, 155)
        Me.HideIntegersRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.HideIntegersRadio.Name = "cmd_ReadFromN_IntegerFilter"
        Me.HideIntegersRadio.Size = New System.Drawing.Size(104, 18)
        Me.HideIntegersRadio.TabIndex = 74
        Me.HideIntegersRadio.Text = "Hide integers"
        Me.HideIntegersRadio.UseVisualStyleBackColor = True
        '
        'ExtendedViewRadio
        '
        Me.ExtendedViewRadio.AutoSize = True
        Me.ExtendedViewRadio.Checked = True
        Me.ExtendedViewRadio.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold)
        Me.ExtendedViewRadio.ForeColor = System.Drawing.Color.White
        Me.ExtendedViewRadio.Location = New System.Drawing.Point(60, 30)
        Me.ExtendedViewRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.ExtendedViewRadio.Name = "lst_ViewCodes_Extended"
        Me.ExtendedViewRadio.Size = New System.Drawing.Size(94, 18)
        Me.ExtendedViewRadio.TabIndex = 73
        Me.ExtendedViewRadio.TabStop = True
        Me.ExtendedViewRadio.Text = "Extended View"
        Me.ExtendedViewRadio.UseVisualStyleBackColor = True
        '
        'CompactLabel
        '
        Me.CompactLabel.AutoSize = True
        Me.CompactLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold)
        Me.CompactLabel.Location = New System.Drawing.Point(63, 181)
        Me.CompactLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CompactLabel.Name = "rdo_ViewCodes_Compact"
        Me.CompactLabel.Size = New System.Drawing.Size(64, 14)
        Me.CompactLabel.TabIndex = 77
        Me.CompactLabel.Text = "Compact"
        '
        'ShowCodingButton
        '
        Me.ShowCodingButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ShowCodingButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ShowCodingButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowCodingButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowCodingButton.Image = CType(resources.GetObject("lbl_SearchDocs_LableRecordOrContext.Image"), System.Drawing.Image)
        Me.ShowCodingButton.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ShowCodingButton.Location = New System.Drawing.Point(201, 252)
        Me.ShowCodingButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ShowCodingButton.Name = "lbl_SearchDocs_LableRecordOrContext"
        Me.ShowCodingButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowCodingButton.Size = New System.Drawing.Size(39, 36)
        Me.ShowCodingButton.TabIndex = 72
        Me.ShowCodingButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ShowCodingButton.UseVisualStyleBackColor = False
        '
        'ShowScriptButton
        '
        Me.ShowScriptButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ShowScriptButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ShowScriptButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowScriptButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowScriptButton.Image = CType(resources.GetObject("cmd_ShowScript.Image"), System.Drawing.Image)
        Me.ShowScriptButton.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ShowScriptButton.Location = New System.Drawing.Point(201, 197)
        Me.ShowScriptButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ShowScriptButton.Name = "cmd_ShowScript"
        Me.ShowScriptButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowScriptButton.Size = New System.Drawing.Size(39, 36)
        Me.ShowScriptButton.TabIndex = 71
        Me.ShowScriptButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ShowScriptButton.UseVisualStyleBackColor = False
        '
        'DeselectButton
        '
        Me.DeselectButton.BackColor = System.Drawing.SystemColors.Control
        Me.DeselectButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeselectButton.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeselectButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeselectButton.Location = New System.Drawing.Point(19, 329)
        Me.DeselectButton.Margin = New System.Windows.Forms.Padding(4)
        Me.DeselectButton.Name = "cmd_Cod_no_da_Lista"
        Me.DeselectButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeselectButton.Size = New System.Drawing.Size(221, 28)
        Me.DeselectButton.TabIndex = 70
        Me.DeselectButton.Text = "Deselect"
        Me.DeselectButton.UseVisualStyleBackColor = False
        '
        'BackButton
        '
        Me.BackButton.BackColor = System.Drawing.SystemColors.Control
        Me.BackButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.BackButton.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BackButton.Location = New System.Drawing.Point(19, 293)
        Me.BackButton.Margin = New System.Windows.Forms.Padding(4)
        Me.BackButton.Name = "cmd_Cod_sul_Grid"
        Me.BackButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BackButton.Size = New System.Drawing.Size(221, 28)
        Me.BackButton.TabIndex = 69
        Me.BackButton.Text = "Select"
        Me.BackButton.UseVisualStyleBackColor = False
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Location = New System.Drawing.Point(19, 399)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CloseButton.Name = "cmd_Cod_in_Lista"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(221, 28)
        Me.CloseButton.TabIndex = 68
        Me.CloseButton.Text = "Assign value"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'CountUpDown
        '
        Me.CountUpDown.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountUpDown.Location = New System.Drawing.Point(169, 366)
        Me.CountUpDown.Margin = New System.Windows.Forms.Padding(4)
        Me.CountUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.CountUpDown.Name = "num_Cod_Val"
        Me.CountUpDown.Size = New System.Drawing.Size(67, 24)
        Me.CountUpDown.TabIndex = 67
        Me.CountUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'SearchTextBox
        '
        Me.SearchTextBox.AcceptsReturn = True
        Me.SearchTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SearchTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SearchTextBox.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SearchTextBox.Location = New System.Drawing.Point(20, 366)
        Me.SearchTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SearchTextBox.MaxLength = 0
        Me.SearchTextBox.Multiline = True
        Me.SearchTextBox.Name = "txt_Cod_Sel_Name"
        Me.SearchTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SearchTextBox.Size = New System.Drawing.Size(132, 25)
        Me.SearchTextBox.TabIndex = 66
        Me.SearchTextBox.Text = "Selection Name"
        Me.SearchTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BrowseButton
        '
        Me.BrowseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BrowseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.BrowseButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BrowseButton.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.BrowseButton.Location = New System.Drawing.Point(19, 251)
        Me.BrowseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.BrowseButton.Name = ""
        Me.BrowseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BrowseButton.Size = New System.Drawing.Size(36, 36)
        Me.BrowseButton.TabIndex = 62
        Me.BrowseButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BrowseButton.UseVisualStyleBackColor = False
        '
        'PathTextBox
        '
        Me.PathTextBox.AcceptsReturn = True
        Me.PathTextBox.BackColor = System.Drawing.Color.White
        Me.PathTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PathTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PathTextBox.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathTextBox.ForeColor = System.Drawing.Color.Black
        Me.PathTextBox.Location = New System.Drawing.Point(63, 254)
        Me.PathTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PathTextBox.MaxLength = 0
        Me.PathTextBox.Name = "cmd_SEPARATORE"
        Me.PathTextBox.ReadOnly = True
        Me.PathTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PathTextBox.Size = New System.Drawing.Size(130, 30)
        Me.PathTextBox.TabIndex = 59
        Me.PathTextBox.Text = " "
        Me.PathTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PatternTextBox
        '
        Me.PatternTextBox.AcceptsReturn = True
        Me.PatternTextBox.BackColor = System.Drawing.Color.White
        Me.PatternTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PatternTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PatternTextBox.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PatternTextBox.ForeColor = System.Drawing.Color.Black
        Me.PatternTextBox.Location = New System.Drawing.Point(63, 198)
        Me.PatternTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PatternTextBox.MaxLength = 0
        Me.PatternTextBox.Name = "txt_Lista_Coding"
        Me.PatternTextBox.ReadOnly = True
        Me.PatternTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PatternTextBox.Size = New System.Drawing.Size(130, 30)
        Me.PatternTextBox.TabIndex = 56
        Me.PatternTextBox.Text = " "
        Me.PatternTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RunButton
        '
        Me.RunButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RunButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RunButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RunButton.Image = CType(resources.GetObject("lbl_FilterRows.Image"), System.Drawing.Image)
        Me.RunButton.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.RunButton.Location = New System.Drawing.Point(201, 65)
        Me.RunButton.Margin = New System.Windows.Forms.Padding(4)
        Me.RunButton.Name = "lbl_FilterRows"
        Me.RunButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RunButton.Size = New System.Drawing.Size(39, 36)
        Me.RunButton.TabIndex = 54
        Me.RunButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RunButton.UseVisualStyleBackColor = False
        '
        'LogTextBox
        '
        Me.LogTextBox.AcceptsReturn = True
        Me.LogTextBox.BackColor = System.Drawing.Color.White
        Me.LogTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LogTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LogTextBox.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogTextBox.ForeColor = System.Drawing.Color.Black
        Me.LogTextBox.Location = New System.Drawing.Point(63, 66)
        Me.LogTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.LogTextBox.MaxLength = 0
        Me.LogTextBox.Name = ""
        Me.LogTextBox.ReadOnly = True
        Me.LogTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LogTextBox.Size = New System.Drawing.Size(130, 30)
        Me.LogTextBox.TabIndex = 53
        Me.LogTextBox.Text = " "
        Me.LogTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClearButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ClearButton.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClearButton.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.ClearButton.Location = New System.Drawing.Point(19, 196)
        Me.ClearButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ClearButton.Name = ""
        Me.ClearButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ClearButton.Size = New System.Drawing.Size(36, 36)
        Me.ClearButton.TabIndex = 50
        Me.ClearButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ClearButton.UseVisualStyleBackColor = False
        '
        'CancelButton2
        '
        Me.CancelButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CancelButton2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton2.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton2.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.CancelButton2.Location = New System.Drawing.Point(19, 65)
        Me.CancelButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton2.Name = ""
        Me.CancelButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton2.Size = New System.Drawing.Size(36, 36)
        Me.CancelButton2.TabIndex = 42
        Me.CancelButton2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancelButton2.UseVisualStyleBackColor = False
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold)
        Me.HintLabel.Location = New System.Drawing.Point(60, 234)
        Me.HintLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HintLabel.Name = ""
        Me.HintLabel.Size = New System.Drawing.Size(95, 14)
        Me.HintLabel.TabIndex = 65
        Me.HintLabel.Text = ""
        '
        'ImportDialog
        '
        Me.ImportDialog.FileName = ""
        '
        'LogoPicture
        '
        Me.LogoPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.LogoPicture.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.LogoPicture.Location = New System.Drawing.Point(1195, 34)
        Me.LogoPicture.Margin = New System.Windows.Forms.Padding(4)
        Me.LogoPicture.Name = ""
        Me.LogoPicture.Size = New System.Drawing.Size(32, 30)
        Me.LogoPicture.TabIndex = 57
        Me.LogoPicture.TabStop = False
        '
        'VersionLabel
        '
        Me.VersionLabel.BackColor = System.Drawing.Color.Transparent
        Me.VersionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.VersionLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionLabel.ForeColor = System.Drawing.Color.White
        Me.VersionLabel.Location = New System.Drawing.Point(1292, 43)
        Me.VersionLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.VersionLabel.Name = ""
        Me.VersionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VersionLabel.Size = New System.Drawing.Size(240, 21)
        Me.VersionLabel.TabIndex = 62
        Me.VersionLabel.Text = ""
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.GeneralTab)
        Me.MainTabs.Controls.Add(Me.AdvancedTab)
        Me.MainTabs.Controls.Add(Me.LogTab)
        Me.MainTabs.Controls.Add(Me.OutputTab)
        Me.MainTabs.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.MainTabs.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTabs.ImageList = Me.IconList
        Me.MainTabs.ItemSize = New System.Drawing.Size(160, 25)
        Me.MainTabs.Location = New System.Drawing.Point(300, 28)
        Me.MainTabs.Margin = New System.Windows.Forms.Padding(4)
        Me.MainTabs.Name = ""
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(535, 660)
        Me.MainTabs.TabIndex = 63
        '
        'GeneralTab
        '
        Me.GeneralTab.BackColor = System.Drawing.Color.LightGreen
        Me.GeneralTab.Controls.Add(Me.MainGrid)
        Me.GeneralTab.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeneralTab.ForeColor = System.Drawing.SystemColors.Desktop
        Me.GeneralTab.ImageKey = ""
        Me.GeneralTab.Location = New System.Drawing.Point(4, 29)
        Me.GeneralTab.Margin = New System.Windows.Forms.Padding(4)
        Me.GeneralTab.Name = ""
        Me.GeneralTab.Padding = New System.Windows.Forms.Padding(4)
        Me.GeneralTab.Size = New System.Drawing.Size(527, 627)
        Me.GeneralTab.TabIndex = 0
        Me.GeneralTab.Text = ""
        '
        'MainGrid
        '
        Me.MainGrid.AllowDrop = True
        Me.MainGrid.AllowUserToAddRows = False
        Me.MainGrid.AllowUserToDeleteRows = False
        Me.MainGrid.AllowUserToOrderColumns = True
        Me.MainGrid.AllowUserToResizeRows = False
        Me.MainGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.MainGrid.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MainGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.MainGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MainGrid.ContextMenuStrip = Me.MainContextMenu
        Me.MainGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainGrid.Location = New System.Drawing.Point(4, 4)
        Me.MainGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.MainGrid.MultiSelect = False
        Me.MainGrid.Name = ""
        Me.MainGrid.RowHeadersWidth = 51
        Me.MainGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.MainGrid.Size = New System.Drawing.Size(519, 619)
        Me.MainGrid.TabIndex = 1
        '
        'AdvancedTab
        '
        Me.AdvancedTab.BackColor = System.Drawing.Color.Yellow
        Me.AdvancedTab.Controls.Add(Me.PreviewGrid)
        Me.AdvancedTab.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdvancedTab.ImageKey = ""
        Me.AdvancedTab.Location = New System.Drawing.Point(4, 29)
        Me.AdvancedTab.Margin = New System.Windows.Forms.Padding(4)
        Me.AdvancedTab.Name = ""
        Me.AdvancedTab.Padding = New System.Windows.Forms.Padding(4)
        Me.AdvancedTab.Size = New System.Drawing.Size(527, 627)
        Me.AdvancedTab.TabIndex = 1
        Me.AdvancedTab.Text = ""
        '
        'PreviewGrid
        '
        Me.PreviewGrid.AllowDrop = True
        Me.PreviewGrid.AllowUserToAddRows = False
        Me.PreviewGrid.AllowUserToDeleteRows = False
        Me.PreviewGrid.AllowUserToOrderColumns = True
        Me.PreviewGrid.AllowUserToResizeRows = False
        Me.PreviewGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.PreviewGrid.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PreviewGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.PreviewGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PreviewGrid.ContextMenuStrip = Me.MainContextMenu
        Me.PreviewGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewGrid.Location = New System.Drawing.Point(4, 4)
        Me.PreviewGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.PreviewGrid.MultiSelect = False
        Me.PreviewGrid.Name = ""
        Me.PreviewGrid.RowHeadersWidth = 51
        Me.PreviewGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PreviewGrid.Size = New System.Drawing.Size(519, 619)
        Me.PreviewGrid.TabIndex = 2
        '
        'LogTab
        '
        Me.LogTab.BackColor = System.Drawing.Color.Aqua
        Me.LogTab.Controls.Add(Me.ResultGrid)
        Me.LogTab.ImageKey = ""
        Me.LogTab.Location = New System.Drawing.Point(4, 29)
        Me.LogTab.Margin = New System.Windows.Forms.Padding(4)
        Me.LogTab.Name = ""
        Me.LogTab.Padding = New System.Windows.Forms.Padding(4)
        Me.LogTab.Size = New System.Drawing.Size(527, 627)
        Me.LogTab.TabIndex = 2
        Me.LogTab.Text = ""
        '
        'ResultGrid
        '
        Me.ResultGrid.AllowDrop = True
        Me.ResultGrid.AllowUserToAddRows = False
        Me.ResultGrid.AllowUserToDeleteRows = False
        Me.ResultGrid.AllowUserToOrderColumns = True
        Me.ResultGrid.AllowUserToResizeRows = False
        Me.ResultGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ResultGrid.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.ResultGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultGrid.ContextMenuStrip = Me.MainContextMenu
        Me.ResultGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultGrid.Location = New System.Drawing.Point(4, 4)
        Me.ResultGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.ResultGrid.MultiSelect = False
        Me.ResultGrid.Name = ""
        Me.ResultGrid.RowHeadersWidth = 51
        Me.ResultGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ResultGrid.Size = New System.Drawing.Size(519, 619)
        Me.ResultGrid.TabIndex = 3
        '
        'IconList
        '
        Me.IconList.ImageStream = CType(resources.GetObject("IconList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconList.Images.SetKeyName(0, "")
        Me.IconList.Images.SetKeyName(1, "")
        Me.IconList.Images.SetKeyName(2, "")
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.SystemColors.Control
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Location = New System.Drawing.Point(5, 329)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(4)
        Me.HelpButton.Name = ""
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(280, 28)
        Me.HelpButton.TabIndex = 71
        Me.HelpButton.Text = "Reduce Language && Exit"
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'FooterLabel
        '
        Me.FooterLabel.BackColor = System.Drawing.Color.Transparent
        Me.FooterLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FooterLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.ForeColor = System.Drawing.Color.White
        Me.FooterLabel.Location = New System.Drawing.Point(1292, 78)
        Me.FooterLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FooterLabel.Name = ""
        Me.FooterLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FooterLabel.Size = New System.Drawing.Size(144, 21)
        Me.FooterLabel.TabIndex = 72
        Me.FooterLabel.Text = ""
        '
        'TopPanel
        '
        Me.TopPanel.Controls.Add(Me.ResultGroup)
        Me.TopPanel.Controls.Add(Me.DetailsGroup)
        Me.TopPanel.Location = New System.Drawing.Point(17, 22)
        Me.TopPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.TopPanel.Name = ""
        Me.TopPanel.Size = New System.Drawing.Size(267, 601)
        Me.TopPanel.TabIndex = 73
        '
        'BottomPanel
        '
        Me.BottomPanel.Controls.Add(Me.RightOptionRadio)
        Me.BottomPanel.Controls.Add(Me.LeftOptionRadio)
        Me.BottomPanel.Controls.Add(Me.ProcessButton)
        Me.BottomPanel.Controls.Add(Me.SearchOptionsGroup)
        Me.BottomPanel.Controls.Add(Me.ComputeGroup)
        Me.BottomPanel.Controls.Add(Me.SourceGroup)
        Me.BottomPanel.Controls.Add(Me.FunctionsGroup)
        Me.BottomPanel.Controls.Add(Me.VariablesGroup)
        Me.BottomPanel.Location = New System.Drawing.Point(1173, 108)
        Me.BottomPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.BottomPanel.Name = ""
        Me.BottomPanel.Size = New System.Drawing.Size(267, 613)
        Me.BottomPanel.TabIndex = 74
        '
        'RightOptionRadio
        '
        Me.RightOptionRadio.AutoSize = True
        Me.RightOptionRadio.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold)
        Me.RightOptionRadio.Location = New System.Drawing.Point(127, 564)
        Me.RightOptionRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.RightOptionRadio.Name = ""
        Me.RightOptionRadio.Size = New System.Drawing.Size(80, 18)
        Me.RightOptionRadio.TabIndex = 41
        Me.RightOptionRadio.Text = ""
        Me.RightOptionRadio.UseVisualStyleBackColor = True
        '
        'LeftOptionRadio
        '
        Me.LeftOptionRadio.AutoSize = True
        Me.LeftOptionRadio.Checked = True
        Me.LeftOptionRadio.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold)
        Me.LeftOptionRadio.Location = New System.Drawing.Point(9, 564)
        Me.LeftOptionRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.LeftOptionRadio.Name = ""
        Me.LeftOptionRadio.Size = New System.Drawing.Size(74, 18)
        Me.LeftOptionRadio.TabIndex = 40
        Me.LeftOptionRadio.TabStop = True
        Me.LeftOptionRadio.Text = ""
        Me.LeftOptionRadio.UseVisualStyleBackColor = True
        '
        'ProcessButton
        '
        Me.ProcessButton.BackColor = System.Drawing.SystemColors.Control
        Me.ProcessButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ProcessButton.Enabled = False
        Me.ProcessButton.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcessButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ProcessButton.Location = New System.Drawing.Point(5, 585)
        Me.ProcessButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ProcessButton.Name = ""
        Me.ProcessButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ProcessButton.Size = New System.Drawing.Size(257, 25)
        Me.ProcessButton.TabIndex = 36
        Me.ProcessButton.Text = ""
        Me.ProcessButton.UseVisualStyleBackColor = False
        '
        'SearchOptionsGroup
        '
        Me.SearchOptionsGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SearchOptionsGroup.Controls.Add(Me.MinValueLabel)
        Me.SearchOptionsGroup.Controls.Add(Me.MinValueTextBox)
        Me.SearchOptionsGroup.Controls.Add(Me.CaseComboBox)
        Me.SearchOptionsGroup.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchOptionsGroup.ForeColor = System.Drawing.Color.White
        Me.SearchOptionsGroup.Location = New System.Drawing.Point(5, 470)
        Me.SearchOptionsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.SearchOptionsGroup.Name = ""
        Me.SearchOptionsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.SearchOptionsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SearchOptionsGroup.Size = New System.Drawing.Size(257, 91)
        Me.SearchOptionsGroup.TabIndex = 33
        Me.SearchOptionsGroup.TabStop = False
        Me.SearchOptionsGroup.Text = ""
        '
        'MinValueLabel
        '
        Me.MinValueLabel.BackColor = System.Drawing.Color.Transparent
        Me.MinValueLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.MinValueLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinValueLabel.ForeColor = System.Drawing.Color.White
        Me.MinValueLabel.Location = New System.Drawing.Point(183, 54)
        Me.MinValueLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MinValueLabel.Name = "cmd_Compute_getMinValue"
        Me.MinValueLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MinValueLabel.Size = New System.Drawing.Size(71, 21)
        Me.MinValueLabel.TabIndex = 29
        Me.MinValueLabel.Text = "MinValue"
        Me.MinValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MinValueTextBox
        '
        Me.MinValueTextBox.AcceptsReturn = True
        Me.MinValueTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MinValueTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MinValueTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinValueTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MinValueTextBox.Location = New System.Drawing.Point(19, 50)
        Me.MinValueTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.MinValueTextBox.MaxLength = 0
        Me.MinValueTextBox.Name = ""
        Me.MinValueTextBox.ReadOnly = True
        Me.MinValueTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MinValueTextBox.Size = New System.Drawing.Size(139, 27)
        Me.MinValueTextBox.TabIndex = 18
        Me.MinValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComputeGroup
        '
        Me.ComputeGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ComputeGroup.Controls.Add(Me.ComputeTextBox)
        Me.ComputeGroup.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeGroup.ForeColor = System.Drawing.Color.White
        Me.ComputeGroup.Location = New System.Drawing.Point(5, 129)
        Me.ComputeGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ComputeGroup.Name = "grp_ViewReferences"
        Me.ComputeGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.ComputeGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComputeGroup.Size = New System.Drawing.Size(257, 58)
        Me.ComputeGroup.TabIndex = 34
        Me.ComputeGroup.TabStop = False
        Me.ComputeGroup.Text = "Compute"
        '
        'ComputeTextBox
        '
        Me.ComputeTextBox.AcceptsReturn = True
        Me.ComputeTextBox.BackColor = System.Drawing.Color.White
        Me.ComputeTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ComputeTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComputeTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComputeTextBox.Location = New System.Drawing.Point(19, 18)
        Me.ComputeTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ComputeTextBox.MaxLength = 0
        Me.ComputeTextBox.Name = "grp_Compute"
        Me.ComputeTextBox.ReadOnly = True
        Me.ComputeTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComputeTextBox.Size = New System.Drawing.Size(217, 27)
        Me.ComputeTextBox.TabIndex = 20
        Me.ComputeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SourceGroup
        '
        Me.SourceGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SourceGroup.Controls.Add(Me.SourceTextBox)
        Me.SourceGroup.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceGroup.ForeColor = System.Drawing.Color.White
        Me.SourceGroup.Location = New System.Drawing.Point(5, 0)
        Me.SourceGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.SourceGroup.Name = ""
        Me.SourceGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.SourceGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SourceGroup.Size = New System.Drawing.Size(257, 58)
        Me.SourceGroup.TabIndex = 32
        Me.SourceGroup.TabStop = False
        Me.SourceGroup.Text = ""
        '
        'SourceTextBox
        '
        Me.SourceTextBox.AcceptsReturn = True
        Me.SourceTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SourceTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SourceTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SourceTextBox.Location = New System.Drawing.Point(19, 18)
        Me.SourceTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SourceTextBox.MaxLength = 0
        Me.SourceTextBox.Name = "cmd_Compute_getMaxValue"
        Me.SourceTextBox.ReadOnly = True
        Me.SourceTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SourceTextBox.Size = New System.Drawing.Size(217, 27)
        Me.SourceTextBox.TabIndex = 8
        Me.SourceTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FunctionsGroup
        '
        Me.FunctionsGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FunctionsGroup.Controls.Add(Me.FunctionsTextBox)
        Me.FunctionsGroup.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FunctionsGroup.ForeColor = System.Drawing.Color.White
        Me.FunctionsGroup.Location = New System.Drawing.Point(5, 65)
        Me.FunctionsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.FunctionsGroup.Name = "grp_ComputeFunctions"
        Me.FunctionsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.FunctionsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FunctionsGroup.Size = New System.Drawing.Size(257, 58)
        Me.FunctionsGroup.TabIndex = 31
        Me.FunctionsGroup.TabStop = False
        Me.FunctionsGroup.Text = "Compute's userful functions"
        '
        'FunctionsTextBox
        '
        Me.FunctionsTextBox.AcceptsReturn = True
        Me.FunctionsTextBox.BackColor = System.Drawing.Color.White
        Me.FunctionsTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FunctionsTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FunctionsTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FunctionsTextBox.Location = New System.Drawing.Point(19, 18)
        Me.FunctionsTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.FunctionsTextBox.MaxLength = 0
        Me.FunctionsTextBox.Name = ""
        Me.FunctionsTextBox.ReadOnly = True
        Me.FunctionsTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FunctionsTextBox.Size = New System.Drawing.Size(217, 27)
        Me.FunctionsTextBox.TabIndex = 6
        Me.FunctionsTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'VariablesGroup
        '
        Me.VariablesGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VariablesGroup.Controls.Add(Me.NewVariableTextBox)
        Me.VariablesGroup.Controls.Add(Me.NewDocumentsTextBox)
        Me.VariablesGroup.Controls.Add(Me.CurrentVariableTextBox)
        Me.VariablesGroup.Controls.Add(Me.NewLabelTextBox)
        Me.VariablesGroup.Controls.Add(Me.ExtraTextBox)
        Me.VariablesGroup.Controls.Add(Me.ExtraLabel)
        Me.VariablesGroup.Controls.Add(Me.NewLabelCaption)
        Me.VariablesGroup.Controls.Add(Me.NewDocumentsLabel)
        Me.VariablesGroup.Controls.Add(Me.NewVariableLabel)
        Me.VariablesGroup.Controls.Add(Me.CurrentVariableLabel)
        Me.VariablesGroup.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VariablesGroup.ForeColor = System.Drawing.Color.White
        Me.VariablesGroup.Location = New System.Drawing.Point(5, 192)
        Me.VariablesGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.VariablesGroup.Name = ""
        Me.VariablesGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.VariablesGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VariablesGroup.Size = New System.Drawing.Size(257, 271)
        Me.VariablesGroup.TabIndex = 35
        Me.VariablesGroup.TabStop = False
        Me.VariablesGroup.Text = ""
        '
        'NewVariableTextBox
        '
        Me.NewVariableTextBox.AcceptsReturn = True
        Me.NewVariableTextBox.BackColor = System.Drawing.Color.White
        Me.NewVariableTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NewVariableTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewVariableTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NewVariableTextBox.Location = New System.Drawing.Point(19, 133)
        Me.NewVariableTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.NewVariableTextBox.MaxLength = 0
        Me.NewVariableTextBox.Name = ""
        Me.NewVariableTextBox.ReadOnly = True
        Me.NewVariableTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NewVariableTextBox.Size = New System.Drawing.Size(217, 27)
        Me.NewVariableTextBox.TabIndex = 31
        Me.NewVariableTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NewDocumentsTextBox
        '
        Me.NewDocumentsTextBox.AcceptsReturn = True
        Me.NewDocumentsTextBox.BackColor = System.Drawing.Color.White
        Me.NewDocumentsTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NewDocumentsTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewDocumentsTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NewDocumentsTextBox.Location = New System.Drawing.Point(19, 82)
        Me.NewDocumentsTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.NewDocumentsTextBox.MaxLength = 0
        Me.NewDocumentsTextBox.Name = "cmd_Compute_getFalse"
        Me.NewDocumentsTextBox.ReadOnly = True
        Me.NewDocumentsTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NewDocumentsTextBox.Size = New System.Drawing.Size(217, 27)
        Me.NewDocumentsTextBox.TabIndex = 30
        Me.NewDocumentsTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CurrentVariableTextBox
        '
        Me.CurrentVariableTextBox.AcceptsReturn = True
        Me.CurrentVariableTextBox.BackColor = System.Drawing.Color.White
        Me.CurrentVariableTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CurrentVariableTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentVariableTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CurrentVariableTextBox.Location = New System.Drawing.Point(19, 34)
        Me.CurrentVariableTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.CurrentVariableTextBox.MaxLength = 0
        Me.CurrentVariableTextBox.Name = ""
        Me.CurrentVariableTextBox.ReadOnly = True
        Me.CurrentVariableTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CurrentVariableTextBox.Size = New System.Drawing.Size(217, 27)
        Me.CurrentVariableTextBox.TabIndex = 29
        Me.CurrentVariableTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NewLabelTextBox
        '
        Me.NewLabelTextBox.AcceptsReturn = True
        Me.NewLabelTextBox.BackColor = System.Drawing.Color.White
        Me.NewLabelTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NewLabelTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewLabelTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NewLabelTextBox.Location = New System.Drawing.Point(19, 181)
        Me.NewLabelTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.NewLabelTextBox.MaxLength = 0
        Me.NewLabelTextBox.Name = ""
        Me.NewLabelTextBox.ReadOnly = True
        Me.NewLabelTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NewLabelTextBox.Size = New System.Drawing.Size(217, 27)
        Me.NewLabelTextBox.TabIndex = 23
        Me.NewLabelTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ExtraTextBox
        '
        Me.ExtraTextBox.AcceptsReturn = True
        Me.ExtraTextBox.BackColor = System.Drawing.Color.White
        Me.ExtraTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ExtraTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtraTextBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ExtraTextBox.Location = New System.Drawing.Point(19, 230)
        Me.ExtraTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ExtraTextBox.MaxLength = 0
        Me.ExtraTextBox.Name = ""
        Me.ExtraTextBox.ReadOnly = True
        Me.ExtraTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtraTextBox.Size = New System.Drawing.Size(217, 27)
        Me.ExtraTextBox.TabIndex = 22
        Me.ExtraTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ExtraLabel
        '
        Me.ExtraLabel.BackColor = System.Drawing.Color.Transparent
        Me.ExtraLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExtraLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtraLabel.ForeColor = System.Drawing.Color.White
        Me.ExtraLabel.Location = New System.Drawing.Point(53, 212)
        Me.ExtraLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ExtraLabel.Name = ""
        Me.ExtraLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtraLabel.Size = New System.Drawing.Size(151, 21)
        Me.ExtraLabel.TabIndex = 28
        Me.ExtraLabel.Text = ""
        Me.ExtraLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'NewLabelCaption
        '
        Me.NewLabelCaption.BackColor = System.Drawing.Color.Transparent
        Me.NewLabelCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.NewLabelCaption.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewLabelCaption.ForeColor = System.Drawing.Color.White
        Me.NewLabelCaption.Location = New System.Drawing.Point(53, 165)
        Me.NewLabelCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NewLabelCaption.Name = "lbl_Compute_New_Label"
        Me.NewLabelCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NewLabelCaption.Size = New System.Drawing.Size(151, 21)
        Me.NewLabelCaption.TabIndex = 27
        Me.NewLabelCaption.Text = "New Label"
        Me.NewLabelCaption.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'NewDocumentsLabel
        '
        Me.NewDocumentsLabel.BackColor = System.Drawing.Color.Transparent
        Me.NewDocumentsLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.NewDocumentsLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewDocumentsLabel.ForeColor = System.Drawing.Color.White
        Me.NewDocumentsLabel.Location = New System.Drawing.Point(53, 66)
        Me.NewDocumentsLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NewDocumentsLabel.Name = "lbl_Compute_New_Document"
        Me.NewDocumentsLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NewDocumentsLabel.Size = New System.Drawing.Size(151, 21)
        Me.NewDocumentsLabel.TabIndex = 26
        Me.NewDocumentsLabel.Text = "New Documents"
        Me.NewDocumentsLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'NewVariableLabel
        '
        Me.NewVariableLabel.BackColor = System.Drawing.Color.Transparent
        Me.NewVariableLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.NewVariableLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NewVariableLabel.ForeColor = System.Drawing.Color.White
        Me.NewVariableLabel.Location = New System.Drawing.Point(53, 114)
        Me.NewVariableLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NewVariableLabel.Name = "cmd_Compute_New_Variable"
        Me.NewVariableLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NewVariableLabel.Size = New System.Drawing.Size(151, 21)
        Me.NewVariableLabel.TabIndex = 25
        Me.NewVariableLabel.Text = "New variable"
        Me.NewVariableLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CurrentVariableLabel
        '
        Me.CurrentVariableLabel.BackColor = System.Drawing.Color.Transparent
        Me.CurrentVariableLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CurrentVariableLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentVariableLabel.ForeColor = System.Drawing.Color.White
        Me.CurrentVariableLabel.Location = New System.Drawing.Point(53, 17)
        Me.CurrentVariableLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CurrentVariableLabel.Name = "lbl_ComputeSourceVariable"
        Me.CurrentVariableLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CurrentVariableLabel.Size = New System.Drawing.Size(151, 21)
        Me.CurrentVariableLabel.TabIndex = 24
        Me.CurrentVariableLabel.Text = "Current variable"
        Me.CurrentVariableLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SidePanel
        '
        Me.SidePanel.Controls.Add(Me.HelpButton)
        Me.SidePanel.Controls.Add(Me.FilterGroup)
        Me.SidePanel.Controls.Add(Me.OptionsGroup)
        Me.SidePanel.Location = New System.Drawing.Point(844, 34)
        Me.SidePanel.Margin = New System.Windows.Forms.Padding(4)
        Me.SidePanel.Name = "grp_Editor"
        Me.SidePanel.Size = New System.Drawing.Size(299, 657)
        Me.SidePanel.TabIndex = 77
        '
        'FrequencyGroup
        '
        Me.FrequencyGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FrequencyGroup.Controls.Add(Me.RelativeFrequencyLabel)
        Me.FrequencyGroup.Controls.Add(Me.RelativeFrequencyTextBox)
        Me.FrequencyGroup.Controls.Add(Me.FrequencyLabel)
        Me.FrequencyGroup.Controls.Add(Me.FrequencyTextBox)
        Me.FrequencyGroup.Controls.Add(Me.NormalizedFrequencyLabel)
        Me.FrequencyGroup.Controls.Add(Me.NameHintLabel)
        Me.FrequencyGroup.Controls.Add(Me.NormalizedFrequencyTextBox)
        Me.FrequencyGroup.Controls.Add(Me.NormalizedValueTextBox)
        Me.FrequencyGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FrequencyGroup.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold)
        Me.FrequencyGroup.ForeColor = System.Drawing.Color.White
        Me.FrequencyGroup.Location = New System.Drawing.Point(23, 647)
        Me.FrequencyGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.FrequencyGroup.Name = "grp_Calcolo_FrequenzeNormalizzate"
        Me.FrequencyGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.FrequencyGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrequencyGroup.Size = New System.Drawing.Size(257, 142)
        Me.FrequencyGroup.TabIndex = 103
        Me.FrequencyGroup.TabStop = False
        Me.FrequencyGroup.Text = " Calculate NORMALIZED frequency"
        '
        'RelativeFrequencyLabel
        '
        Me.RelativeFrequencyLabel.BackColor = System.Drawing.Color.Transparent
        Me.RelativeFrequencyLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.RelativeFrequencyLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RelativeFrequencyLabel.ForeColor = System.Drawing.Color.White
        Me.RelativeFrequencyLabel.Location = New System.Drawing.Point(19, 74)
        Me.RelativeFrequencyLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RelativeFrequencyLabel.Name = "Lbl_Tipologia_Lexical_Unit"
        Me.RelativeFrequencyLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RelativeFrequencyLabel.Size = New System.Drawing.Size(195, 16)
        Me.RelativeFrequencyLabel.TabIndex = 65
        Me.RelativeFrequencyLabel.Text = "Relative Frequencies"
        '
        'RelativeFrequencyTextBox
        '
        Me.RelativeFrequencyTextBox.AcceptsReturn = True
        Me.RelativeFrequencyTextBox.BackColor = System.Drawing.Color.White
        Me.RelativeFrequencyTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RelativeFrequencyTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RelativeFrequencyTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RelativeFrequencyTextBox.Location = New System.Drawing.Point(19, 92)
        Me.RelativeFrequencyTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.RelativeFrequencyTextBox.MaxLength = 0
        Me.RelativeFrequencyTextBox.Name = "txt_Tipologia_Lexical_Unit_nome2"
        Me.RelativeFrequencyTextBox.ReadOnly = True
        Me.RelativeFrequencyTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RelativeFrequencyTextBox.Size = New System.Drawing.Size(220, 27)
        Me.RelativeFrequencyTextBox.TabIndex = 64
        Me.RelativeFrequencyTextBox.Text = " "
        Me.RelativeFrequencyTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FrequencyLabel
        '
        Me.FrequencyLabel.BackColor = System.Drawing.Color.Transparent
        Me.FrequencyLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrequencyLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrequencyLabel.ForeColor = System.Drawing.Color.White
        Me.FrequencyLabel.Location = New System.Drawing.Point(19, 18)
        Me.FrequencyLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FrequencyLabel.Name = ""
        Me.FrequencyLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrequencyLabel.Size = New System.Drawing.Size(195, 16)
        Me.FrequencyLabel.TabIndex = 63
        Me.FrequencyLabel.Text = ""
        '
        'FrequencyTextBox
        '
        Me.FrequencyTextBox.AcceptsReturn = True
        Me.FrequencyTextBox.BackColor = System.Drawing.Color.White
        Me.FrequencyTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FrequencyTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrequencyTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrequencyTextBox.Location = New System.Drawing.Point(19, 37)
        Me.FrequencyTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.FrequencyTextBox.MaxLength = 0
        Me.FrequencyTextBox.Name = ""
        Me.FrequencyTextBox.ReadOnly = True
        Me.FrequencyTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrequencyTextBox.Size = New System.Drawing.Size(220, 27)
        Me.FrequencyTextBox.TabIndex = 62
        Me.FrequencyTextBox.Text = " "
        Me.FrequencyTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NormalizedFrequencyLabel
        '
        Me.NormalizedFrequencyLabel.BackColor = System.Drawing.Color.Transparent
        Me.NormalizedFrequencyLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.NormalizedFrequencyLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NormalizedFrequencyLabel.ForeColor = System.Drawing.Color.White
        Me.NormalizedFrequencyLabel.Location = New System.Drawing.Point(23, 231)
        Me.NormalizedFrequencyLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NormalizedFrequencyLabel.Name = "lbl_TypologyLexicalItem_Filter"
        Me.NormalizedFrequencyLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NormalizedFrequencyLabel.Size = New System.Drawing.Size(151, 18)
        Me.NormalizedFrequencyLabel.TabIndex = 59
        Me.NormalizedFrequencyLabel.Text = "Normalized Frequencies"
        Me.NormalizedFrequencyLabel.Visible = False
        '
        'NameHintLabel
        '
        Me.NameHintLabel.BackColor = System.Drawing.Color.Transparent
        Me.NameHintLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.NameHintLabel.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameHintLabel.ForeColor = System.Drawing.Color.White
        Me.NameHintLabel.Location = New System.Drawing.Point(15, 151)
        Me.NameHintLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NameHintLabel.Name = "lbl_Lexical_Unit"
        Me.NameHintLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NameHintLabel.Size = New System.Drawing.Size(161, 18)
        Me.NameHintLabel.TabIndex = 57
        Me.NameHintLabel.Text = "Give it a name:"
        Me.NameHintLabel.Visible = False
        '
        'NormalizedFrequencyTextBox
        '
        Me.NormalizedFrequencyTextBox.AcceptsReturn = True
        Me.NormalizedFrequencyTextBox.BackColor = System.Drawing.Color.White
        Me.NormalizedFrequencyTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NormalizedFrequencyTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NormalizedFrequencyTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NormalizedFrequencyTextBox.Location = New System.Drawing.Point(23, 199)
        Me.NormalizedFrequencyTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.NormalizedFrequencyTextBox.MaxLength = 0
        Me.NormalizedFrequencyTextBox.Name = "txt_Tipologia_Lexical_Unit_nome"
        Me.NormalizedFrequencyTextBox.ReadOnly = True
        Me.NormalizedFrequencyTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NormalizedFrequencyTextBox.Size = New System.Drawing.Size(105, 27)
        Me.NormalizedFrequencyTextBox.TabIndex = 29
        Me.NormalizedFrequencyTextBox.Text = " "
        Me.NormalizedFrequencyTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NormalizedFrequencyTextBox.Visible = False
        '
        'NormalizedValueTextBox
        '
        Me.NormalizedValueTextBox.AcceptsReturn = True
        Me.NormalizedValueTextBox.BackColor = System.Drawing.Color.White
        Me.NormalizedValueTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NormalizedValueTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NormalizedValueTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NormalizedValueTextBox.Location = New System.Drawing.Point(23, 174)
        Me.NormalizedValueTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.NormalizedValueTextBox.MaxLength = 0
        Me.NormalizedValueTextBox.Name = "txt_Tipologia_Lexical_Unit"
        Me.NormalizedValueTextBox.ReadOnly = True
        Me.NormalizedValueTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NormalizedValueTextBox.Size = New System.Drawing.Size(105, 27)
        Me.NormalizedValueTextBox.TabIndex = 27
        Me.NormalizedValueTextBox.Text = " "
        Me.NormalizedValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NormalizedValueTextBox.Visible = False
        '
        'ShowComputeButton
        '
        Me.ShowComputeButton.BackColor = System.Drawing.SystemColors.Control
        Me.ShowComputeButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ShowComputeButton.Font = New System.Drawing.Font("Arial Narrow", 6.75!, System.Drawing.FontStyle.Bold)
        Me.ShowComputeButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowComputeButton.Location = New System.Drawing.Point(23, 791)
        Me.ShowComputeButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ShowComputeButton.Name = "cmd_ShowCompute"
        Me.ShowComputeButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowComputeButton.Size = New System.Drawing.Size(257, 30)
        Me.ShowComputeButton.TabIndex = 104
        Me.ShowComputeButton.Text = "View"
        Me.ShowComputeButton.UseVisualStyleBackColor = False
        '
        'MainToolStrip
        '
        Me.MainToolStrip.BackColor = System.Drawing.Color.White
        Me.MainToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectToolButton, Me.SelectToolButton2, Me.SelectSplitButton, Me.StatusTextBox})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "cmd_VariabileComputeBrowse"
        Me.MainToolStrip.Size = New System.Drawing.Size(1371, 63)
        Me.MainToolStrip.TabIndex = 122
        Me.MainToolStrip.Text = "cmd_VariabileComputeBrowse"
        '
        'SelectToolButton
        '
        Me.SelectToolButton.AutoSize = False
        Me.SelectToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SelectToolButton.Image = CType(resources.GetObject("Mnu_Select.Image"), System.Drawing.Image)
        Me.SelectToolButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SelectToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SelectToolButton.Name = "Mnu_Select"
        Me.SelectToolButton.Size = New System.Drawing.Size(60, 60)
        Me.SelectToolButton.Text = ""
        '
        'SelectToolButton2
        '
        Me.SelectToolButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SelectToolButton2.Image = CType(Resources2.ResourceBitmap69(), System.Drawing.Image)
        Me.SelectToolButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SelectToolButton2.Name = "Btn_Select"
        Me.SelectToolButton2.Size = New System.Drawing.Size(29, 60)
        Me.SelectToolButton2.Text = ""
        '
        'SelectSplitButton
        '
        Me.SelectSplitButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectFromCodesMenuItem, Me.SelectFromTextsMenuItem})
        Me.SelectSplitButton.Name = "tool_ComputeSelection_"
        Me.SelectSplitButton.Size = New System.Drawing.Size(19, 60)
        Me.SelectSplitButton.Visible = False
        '
        'SelectFromCodesMenuItem
        '
        Me.SelectFromCodesMenuItem.Name = "mnu_SelectFromCodes2"
        Me.SelectFromCodesMenuItem.Size = New System.Drawing.Size(142, 26)
        Me.SelectFromCodesMenuItem.Text = "From Codes"
        '
        'SelectFromTextsMenuItem
        '
        Me.SelectFromTextsMenuItem.Name = "mnu_SelectFromTexts2"
        Me.SelectFromTextsMenuItem.Size = New System.Drawing.Size(142, 26)
        Me.SelectFromTextsMenuItem.Text = "From Texts"
        '
        'StatusTextBox
        '
        Me.StatusTextBox.BackColor = System.Drawing.Color.White
        Me.StatusTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.StatusTextBox.Font = New System.Drawing.Font("Arial Narrow", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusTextBox.Name = "txt_ViewStatus"
        Me.StatusTextBox.ReadOnly = True
        Me.StatusTextBox.Size = New System.Drawing.Size(1100, 63)
        Me.StatusTextBox.Text = "Initializing generation of new workspace..."
        '
        'OutputTab
        '
        Me.OutputTab.Name = "OutputTab"
        Me.OutputTab.TabIndex = 131
        Me.OutputTab.Text = ""
        '
        'TopMenuStrip
        '
        Me.TopMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActionMenuItem})
        Me.TopMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.TopMenuStrip.Name = "TopMenuStrip"
        Me.TopMenuStrip.Size = New System.Drawing.Size(1371, 28)
        Me.TopMenuStrip.TabIndex = 132
        Me.TopMenuStrip.Text = ""
        '
        'ActionMenuItem
        '
        Me.ActionMenuItem.Name = "ActionMenuItem"
        Me.ActionMenuItem.Size = New System.Drawing.Size(100, 23)
        Me.ActionMenuItem.Text = ""
        '
        'SideToolStrip
        '
        Me.SideToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KeywordTextBox, Me._TextBox_Icon_Expand})
        Me.SideToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.SideToolStrip.Name = "SideToolStrip"
        Me.SideToolStrip.Size = New System.Drawing.Size(1371, 25)
        Me.SideToolStrip.TabIndex = 133
        Me.SideToolStrip.Text = ""
        '
        'KeywordTextBox
        '
        Me.KeywordTextBox.Name = "KeywordTextBox"
        Me.KeywordTextBox.Size = New System.Drawing.Size(300, 23)
        Me.KeywordTextBox.Text = ""
        '
        '_TextBox_Icon_Expand
        '
        Me._TextBox_Icon_Expand.Name = "_TextBox_Icon_Expand"
        Me._TextBox_Icon_Expand.Size = New System.Drawing.Size(23, 22)
        Me._TextBox_Icon_Expand.Text = ""
        '
        'RightPanel
        '
        Me.RightPanel.Location = New System.Drawing.Point(300, 900)
        Me.RightPanel.Name = "RightPanel"
        Me.RightPanel.Size = New System.Drawing.Size(200, 100)
        Me.RightPanel.TabIndex = 134
        '
        'InfoPanel
        '
        Me.InfoPanel.Location = New System.Drawing.Point(508, 900)
        Me.InfoPanel.Name = "InfoPanel"
        Me.InfoPanel.Size = New System.Drawing.Size(200, 100)
        Me.InfoPanel.TabIndex = 135
        '
        'ListPanel
        '
        Me.ListPanel.Location = New System.Drawing.Point(716, 900)
        Me.ListPanel.Name = "ListPanel"
        Me.ListPanel.Size = New System.Drawing.Size(200, 100)
        Me.ListPanel.TabIndex = 136
        '
        'DataGrid
        '
        Me.DataGrid.Location = New System.Drawing.Point(924, 900)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.Size = New System.Drawing.Size(300, 150)
        Me.DataGrid.TabIndex = 137
        Me.DataGrid.ColumnCount = 2
        '
        'Me_DataGridView_STOPlist
        '
        Me.Me_DataGridView_STOPlist.Location = New System.Drawing.Point(300, 1056)
        Me.Me_DataGridView_STOPlist.Name = "Me_DataGridView_STOPlist"
        Me.Me_DataGridView_STOPlist.Size = New System.Drawing.Size(300, 150)
        Me.Me_DataGridView_STOPlist.TabIndex = 138
        Me.Me_DataGridView_STOPlist.ColumnCount = 2
        '
        'CasesGrid
        '
        Me.CasesGrid.Location = New System.Drawing.Point(608, 1056)
        Me.CasesGrid.Name = "CasesGrid"
        Me.CasesGrid.Size = New System.Drawing.Size(300, 150)
        Me.CasesGrid.TabIndex = 139
        '
        'ItemsGrid
        '
        Me.ItemsGrid.Location = New System.Drawing.Point(916, 1056)
        Me.ItemsGrid.Name = "ItemsGrid"
        Me.ItemsGrid.Size = New System.Drawing.Size(300, 150)
        Me.ItemsGrid.TabIndex = 140
        '
        'ListModeOption
        '
        Me.ListModeOption.Location = New System.Drawing.Point(300, 1212)
        Me.ListModeOption.Name = "ListModeOption"
        Me.ListModeOption.Size = New System.Drawing.Size(150, 22)
        Me.ListModeOption.TabIndex = 141
        Me.ListModeOption.Text = ""
        '
        'GridModeOption
        '
        Me.GridModeOption.Location = New System.Drawing.Point(458, 1212)
        Me.GridModeOption.Name = "GridModeOption"
        Me.GridModeOption.Size = New System.Drawing.Size(150, 22)
        Me.GridModeOption.TabIndex = 142
        Me.GridModeOption.Text = ""
        '
        'ListModeRadio
        '
        Me.ListModeRadio.Location = New System.Drawing.Point(616, 1212)
        Me.ListModeRadio.Name = "ListModeRadio"
        Me.ListModeRadio.Size = New System.Drawing.Size(150, 22)
        Me.ListModeRadio.TabIndex = 143
        Me.ListModeRadio.Text = "ListModeRadio"
        '
        'DetailModeRadio
        '
        Me.DetailModeRadio.Location = New System.Drawing.Point(774, 1212)
        Me.DetailModeRadio.Name = "DetailModeRadio"
        Me.DetailModeRadio.Size = New System.Drawing.Size(150, 22)
        Me.DetailModeRadio.TabIndex = 144
        Me.DetailModeRadio.Text = "DetailModeRadio"
        '
        'AllCasesRadio
        '
        Me.AllCasesRadio.Location = New System.Drawing.Point(932, 1212)
        Me.AllCasesRadio.Name = "AllCasesRadio"
        Me.AllCasesRadio.Size = New System.Drawing.Size(150, 22)
        Me.AllCasesRadio.TabIndex = 145
        Me.AllCasesRadio.Text = "AllCasesRadio"
        '
        'DefaultOption
        '
        Me.DefaultOption.Location = New System.Drawing.Point(1090, 1212)
        Me.DefaultOption.Name = "DefaultOption"
        Me.DefaultOption.Size = New System.Drawing.Size(150, 22)
        Me.DefaultOption.TabIndex = 146
        Me.DefaultOption.Text = "DefaultOption"
        '
        'Me_RadioButton_LOAD_Yes
        '
        Me.Me_RadioButton_LOAD_Yes.Location = New System.Drawing.Point(300, 1240)
        Me.Me_RadioButton_LOAD_Yes.Name = "Me_RadioButton_LOAD_Yes"
        Me.Me_RadioButton_LOAD_Yes.Size = New System.Drawing.Size(150, 22)
        Me.Me_RadioButton_LOAD_Yes.TabIndex = 147
        Me.Me_RadioButton_LOAD_Yes.Text = "Me_RadioButton_LOAD_Yes"
        '
        'CheckBox_Collapse
        '
        Me.CheckBox_Collapse.Location = New System.Drawing.Point(458, 1240)
        Me.CheckBox_Collapse.Name = "CheckBox_Collapse"
        Me.CheckBox_Collapse.Size = New System.Drawing.Size(150, 22)
        Me.CheckBox_Collapse.TabIndex = 148
        Me.CheckBox_Collapse.Text = "CheckBox_Collapse"
        '
        'CheckChooseContext
        '
        Me.CheckChooseContext.Location = New System.Drawing.Point(616, 1240)
        Me.CheckChooseContext.Name = "CheckChooseContext"
        Me.CheckChooseContext.Size = New System.Drawing.Size(150, 22)
        Me.CheckChooseContext.TabIndex = 149
        Me.CheckChooseContext.Text = "CheckChooseContext"
        '
        'CB_menu
        '
        Me.CB_menu.Location = New System.Drawing.Point(774, 1240)
        Me.CB_menu.Name = "CB_menu"
        Me.CB_menu.Size = New System.Drawing.Size(150, 22)
        Me.CB_menu.TabIndex = 150
        Me.CB_menu.Text = "CB_menu"
        '
        'CB_classificador
        '
        Me.CB_classificador.Location = New System.Drawing.Point(932, 1240)
        Me.CB_classificador.Name = "CB_classificador"
        Me.CB_classificador.Size = New System.Drawing.Size(150, 22)
        Me.CB_classificador.TabIndex = 151
        Me.CB_classificador.Text = "CB_classificador"
        '
        'ModeCheckBox
        '
        Me.ModeCheckBox.Location = New System.Drawing.Point(1090, 1240)
        Me.ModeCheckBox.Name = "ModeCheckBox"
        Me.ModeCheckBox.Size = New System.Drawing.Size(150, 22)
        Me.ModeCheckBox.TabIndex = 152
        Me.ModeCheckBox.Text = "ModeCheckBox"
        '
        'Ge_dico
        '
        Me.Ge_dico.Location = New System.Drawing.Point(300, 1268)
        Me.Ge_dico.Name = "Ge_dico"
        Me.Ge_dico.Size = New System.Drawing.Size(150, 22)
        Me.Ge_dico.TabIndex = 153
        Me.Ge_dico.Text = "Ge_dico"
        '
        'ad_dico
        '
        Me.ad_dico.Location = New System.Drawing.Point(458, 1268)
        Me.ad_dico.Name = "ad_dico"
        Me.ad_dico.Size = New System.Drawing.Size(150, 22)
        Me.ad_dico.TabIndex = 154
        Me.ad_dico.Text = "ad_dico"
        '
        'ExtraOptionControl
        '
        Me.ExtraOptionControl.Location = New System.Drawing.Point(616, 1268)
        Me.ExtraOptionControl.Name = "ExtraOptionControl"
        Me.ExtraOptionControl.Size = New System.Drawing.Size(150, 22)
        Me.ExtraOptionControl.TabIndex = 155
        Me.ExtraOptionControl.Text = "ExtraOptionControl"
        '
        'OptionComboBox
        '
        Me.OptionComboBox.Location = New System.Drawing.Point(774, 1268)
        Me.OptionComboBox.Name = "OptionComboBox"
        Me.OptionComboBox.Size = New System.Drawing.Size(150, 24)
        Me.OptionComboBox.TabIndex = 156
        '
        'CBX_menu
        '
        Me.CBX_menu.Location = New System.Drawing.Point(932, 1268)
        Me.CBX_menu.Name = "CBX_menu"
        Me.CBX_menu.Size = New System.Drawing.Size(150, 24)
        Me.CBX_menu.TabIndex = 157
        '
        'FieldComboBox
        '
        Me.FieldComboBox.Location = New System.Drawing.Point(1090, 1268)
        Me.FieldComboBox.Name = "FieldComboBox"
        Me.FieldComboBox.Size = New System.Drawing.Size(150, 24)
        Me.FieldComboBox.TabIndex = 158
        '
        'TargetComboBox
        '
        Me.TargetComboBox.Location = New System.Drawing.Point(300, 1298)
        Me.TargetComboBox.Name = "TargetComboBox"
        Me.TargetComboBox.Size = New System.Drawing.Size(150, 24)
        Me.TargetComboBox.TabIndex = 159
        '
        'cb_Method
        '
        Me.cb_Method.Location = New System.Drawing.Point(458, 1298)
        Me.cb_Method.Name = "cb_Method"
        Me.cb_Method.Size = New System.Drawing.Size(150, 24)
        Me.cb_Method.TabIndex = 160
        '
        'cmbSel
        '
        Me.cmbSel.Location = New System.Drawing.Point(616, 1298)
        Me.cmbSel.Name = "cmbSel"
        Me.cmbSel.Size = New System.Drawing.Size(150, 24)
        Me.cmbSel.TabIndex = 161
        '
        '_ComboBox_Options
        '
        Me._ComboBox_Options.Location = New System.Drawing.Point(774, 1298)
        Me._ComboBox_Options.Name = "_ComboBox_Options"
        Me._ComboBox_Options.Size = New System.Drawing.Size(150, 24)
        Me._ComboBox_Options.TabIndex = 162
        '
        'OpenTextButton
        '
        Me.OpenTextButton.Location = New System.Drawing.Point(932, 1298)
        Me.OpenTextButton.Name = "OpenTextButton"
        Me.OpenTextButton.Size = New System.Drawing.Size(150, 26)
        Me.OpenTextButton.TabIndex = 163
        Me.OpenTextButton.Text = ""
        '
        'NextButton
        '
        Me.NextButton.Location = New System.Drawing.Point(1090, 1298)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(150, 26)
        Me.NextButton.TabIndex = 164
        Me.NextButton.Text = ""
        '
        'PositiveCaseButton
        '
        Me.PositiveCaseButton.Location = New System.Drawing.Point(300, 1330)
        Me.PositiveCaseButton.Name = "PositiveCaseButton"
        Me.PositiveCaseButton.Size = New System.Drawing.Size(150, 26)
        Me.PositiveCaseButton.TabIndex = 165
        Me.PositiveCaseButton.Text = "PositiveCaseButton"
        '
        'ListButton
        '
        Me.ListButton.Location = New System.Drawing.Point(458, 1330)
        Me.ListButton.Name = "ListButton"
        Me.ListButton.Size = New System.Drawing.Size(150, 26)
        Me.ListButton.TabIndex = 166
        Me.ListButton.Text = "ListButton"
        '
        'DetailButton
        '
        Me.DetailButton.Location = New System.Drawing.Point(616, 1330)
        Me.DetailButton.Name = "DetailButton"
        Me.DetailButton.Size = New System.Drawing.Size(150, 26)
        Me.DetailButton.TabIndex = 167
        Me.DetailButton.Text = "DetailButton"
        '
        'Bsn_dico
        '
        Me.Bsn_dico.Location = New System.Drawing.Point(774, 1330)
        Me.Bsn_dico.Name = "Bsn_dico"
        Me.Bsn_dico.Size = New System.Drawing.Size(150, 26)
        Me.Bsn_dico.TabIndex = 168
        Me.Bsn_dico.Text = "Bsn_dico"
        '
        'CollapseControl
        '
        Me.CollapseControl.Location = New System.Drawing.Point(932, 1330)
        Me.CollapseControl.Name = "CollapseControl"
        Me.CollapseControl.Size = New System.Drawing.Size(150, 26)
        Me.CollapseControl.TabIndex = 169
        Me.CollapseControl.Text = "CollapseControl"
        '
        'ModeControl
        '
        Me.ModeControl.Location = New System.Drawing.Point(1090, 1330)
        Me.ModeControl.Name = "ModeControl"
        Me.ModeControl.Size = New System.Drawing.Size(150, 26)
        Me.ModeControl.TabIndex = 170
        Me.ModeControl.Text = "ModeControl"
        '
        'InputControl1
        '
        Me.InputControl1.Location = New System.Drawing.Point(300, 1362)
        Me.InputControl1.Name = "InputControl1"
        Me.InputControl1.Size = New System.Drawing.Size(150, 22)
        Me.InputControl1.TabIndex = 171
        '
        'InputControl2
        '
        Me.InputControl2.Location = New System.Drawing.Point(458, 1362)
        Me.InputControl2.Name = "InputControl2"
        Me.InputControl2.Size = New System.Drawing.Size(150, 22)
        Me.InputControl2.TabIndex = 172
        '
        'InputControl3
        '
        Me.InputControl3.Location = New System.Drawing.Point(616, 1362)
        Me.InputControl3.Name = "InputControl3"
        Me.InputControl3.Size = New System.Drawing.Size(150, 22)
        Me.InputControl3.TabIndex = 173
        '
        'InputControl4
        '
        Me.InputControl4.Location = New System.Drawing.Point(774, 1362)
        Me.InputControl4.Name = "InputControl4"
        Me.InputControl4.Size = New System.Drawing.Size(150, 22)
        Me.InputControl4.TabIndex = 174
        '
        'StatusControl
        '
        Me.StatusControl.Location = New System.Drawing.Point(932, 1362)
        Me.StatusControl.Name = "StatusControl"
        Me.StatusControl.Size = New System.Drawing.Size(150, 22)
        Me.StatusControl.TabIndex = 175
        '
        'mc_dico
        '
        Me.mc_dico.Location = New System.Drawing.Point(1090, 1362)
        Me.mc_dico.Name = "mc_dico"
        Me.mc_dico.Size = New System.Drawing.Size(150, 22)
        Me.mc_dico.TabIndex = 176
        '
        'TXT_tot_cat
        '
        Me.TXT_tot_cat.Location = New System.Drawing.Point(300, 1390)
        Me.TXT_tot_cat.Name = "TXT_tot_cat"
        Me.TXT_tot_cat.Size = New System.Drawing.Size(150, 22)
        Me.TXT_tot_cat.TabIndex = 177
        '
        'RunIcon
        '
        Me.RunIcon.Location = New System.Drawing.Point(458, 1390)
        Me.RunIcon.Name = "RunIcon"
        Me.RunIcon.Size = New System.Drawing.Size(32, 32)
        Me.RunIcon.TabIndex = 178
        '
        'CaptionLabel
        '
        Me.CaptionLabel.Location = New System.Drawing.Point(498, 1390)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.Size = New System.Drawing.Size(150, 20)
        Me.CaptionLabel.TabIndex = 179
        Me.CaptionLabel.Text = ""
        '
        'SummaryLabel
        '
        Me.SummaryLabel.Location = New System.Drawing.Point(656, 1390)
        Me.SummaryLabel.Name = "SummaryLabel"
        Me.SummaryLabel.Size = New System.Drawing.Size(150, 20)
        Me.SummaryLabel.TabIndex = 180
        Me.SummaryLabel.Text = ""
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(814, 1390)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.Size = New System.Drawing.Size(150, 20)
        Me.NoteLabel.TabIndex = 181
        Me.NoteLabel.Text = ""
        '
        'CountLabel
        '
        Me.CountLabel.Location = New System.Drawing.Point(972, 1390)
        Me.CountLabel.Name = "CountLabel"
        Me.CountLabel.Size = New System.Drawing.Size(150, 20)
        Me.CountLabel.TabIndex = 182
        Me.CountLabel.Text = ""
        '
        'PromptLabel
        '
        Me.PromptLabel.Location = New System.Drawing.Point(1130, 1390)
        Me.PromptLabel.Name = "PromptLabel"
        Me.PromptLabel.Size = New System.Drawing.Size(150, 20)
        Me.PromptLabel.TabIndex = 183
        Me.PromptLabel.Text = ""
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(300, 1428)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.Size = New System.Drawing.Size(150, 20)
        Me.HeaderLabel.TabIndex = 184
        Me.HeaderLabel.Text = ""
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Location = New System.Drawing.Point(458, 1428)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(150, 20)
        Me.DescriptionLabel.TabIndex = 185
        Me.DescriptionLabel.Text = ""
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(616, 1428)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(150, 20)
        Me.InfoLabel.TabIndex = 186
        Me.InfoLabel.Text = ""
        '
        'SectionLabel
        '
        Me.SectionLabel.Location = New System.Drawing.Point(774, 1428)
        Me.SectionLabel.Name = "SectionLabel"
        Me.SectionLabel.Size = New System.Drawing.Size(150, 20)
        Me.SectionLabel.TabIndex = 187
        Me.SectionLabel.Text = ""
        '
        'LegendLabel
        '
        Me.LegendLabel.Location = New System.Drawing.Point(932, 1428)
        Me.LegendLabel.Name = "LegendLabel"
        Me.LegendLabel.Size = New System.Drawing.Size(150, 20)
        Me.LegendLabel.TabIndex = 188
        Me.LegendLabel.Text = ""
        '
        'TotalLabel
        '
        Me.TotalLabel.Location = New System.Drawing.Point(1090, 1428)
        Me.TotalLabel.Name = "TotalLabel"
        Me.TotalLabel.Size = New System.Drawing.Size(150, 20)
        Me.TotalLabel.TabIndex = 189
        Me.TotalLabel.Text = ""
        '
        'KeyLabel
        '
        Me.KeyLabel.Location = New System.Drawing.Point(300, 1454)
        Me.KeyLabel.Name = "KeyLabel"
        Me.KeyLabel.Size = New System.Drawing.Size(150, 20)
        Me.KeyLabel.TabIndex = 190
        Me.KeyLabel.Text = ""
        '
        'FirstCountLabel
        '
        Me.FirstCountLabel.Location = New System.Drawing.Point(458, 1454)
        Me.FirstCountLabel.Name = "FirstCountLabel"
        Me.FirstCountLabel.Size = New System.Drawing.Size(150, 20)
        Me.FirstCountLabel.TabIndex = 191
        Me.FirstCountLabel.Text = ""
        '
        'SecondCountLabel
        '
        Me.SecondCountLabel.Location = New System.Drawing.Point(616, 1454)
        Me.SecondCountLabel.Name = "SecondCountLabel"
        Me.SecondCountLabel.Size = New System.Drawing.Size(150, 20)
        Me.SecondCountLabel.TabIndex = 192
        Me.SecondCountLabel.Text = ""
        '
        'ThirdCountLabel
        '
        Me.ThirdCountLabel.Location = New System.Drawing.Point(774, 1454)
        Me.ThirdCountLabel.Name = "ThirdCountLabel"
        Me.ThirdCountLabel.Size = New System.Drawing.Size(150, 20)
        Me.ThirdCountLabel.TabIndex = 193
        Me.ThirdCountLabel.Text = ""
        '
        'FourthCountLabel
        '
        Me.FourthCountLabel.Location = New System.Drawing.Point(932, 1454)
        Me.FourthCountLabel.Name = "FourthCountLabel"
        Me.FourthCountLabel.Size = New System.Drawing.Size(150, 20)
        Me.FourthCountLabel.TabIndex = 194
        Me.FourthCountLabel.Text = ""
        '
        'RunHintLabel
        '
        Me.RunHintLabel.Location = New System.Drawing.Point(1090, 1454)
        Me.RunHintLabel.Name = "RunHintLabel"
        Me.RunHintLabel.Size = New System.Drawing.Size(150, 20)
        Me.RunHintLabel.TabIndex = 195
        Me.RunHintLabel.Text = "RunHintLabel"
        '
        'TypesValue
        '
        Me.TypesValue.Location = New System.Drawing.Point(300, 1480)
        Me.TypesValue.Name = "TypesValue"
        Me.TypesValue.Size = New System.Drawing.Size(150, 20)
        Me.TypesValue.TabIndex = 196
        Me.TypesValue.Text = ""
        '
        'TokensValue
        '
        Me.TokensValue.Location = New System.Drawing.Point(458, 1480)
        Me.TokensValue.Name = "TokensValue"
        Me.TokensValue.Size = New System.Drawing.Size(150, 20)
        Me.TokensValue.TabIndex = 197
        Me.TokensValue.Text = ""
        '
        'TypesValue2
        '
        Me.TypesValue2.Location = New System.Drawing.Point(616, 1480)
        Me.TypesValue2.Name = "TypesValue2"
        Me.TypesValue2.Size = New System.Drawing.Size(150, 20)
        Me.TypesValue2.TabIndex = 198
        Me.TypesValue2.Text = ""
        '
        'RatioValue
        '
        Me.RatioValue.Location = New System.Drawing.Point(774, 1480)
        Me.RatioValue.Name = "RatioValue"
        Me.RatioValue.Size = New System.Drawing.Size(150, 20)
        Me.RatioValue.TabIndex = 199
        Me.RatioValue.Text = ""
        '
        'GuiraudValue
        '
        Me.GuiraudValue.Location = New System.Drawing.Point(932, 1480)
        Me.GuiraudValue.Name = "GuiraudValue"
        Me.GuiraudValue.Size = New System.Drawing.Size(150, 20)
        Me.GuiraudValue.TabIndex = 200
        Me.GuiraudValue.Text = ""
        '
        'CarrollValue
        '
        Me.CarrollValue.Location = New System.Drawing.Point(1090, 1480)
        Me.CarrollValue.Name = "CarrollValue"
        Me.CarrollValue.Size = New System.Drawing.Size(150, 20)
        Me.CarrollValue.TabIndex = 201
        Me.CarrollValue.Text = ""
        '
        'CountValue
        '
        Me.CountValue.Location = New System.Drawing.Point(300, 1506)
        Me.CountValue.Name = "CountValue"
        Me.CountValue.Size = New System.Drawing.Size(150, 20)
        Me.CountValue.TabIndex = 202
        Me.CountValue.Text = ""
        '
        'CountRatioValue
        '
        Me.CountRatioValue.Location = New System.Drawing.Point(458, 1506)
        Me.CountRatioValue.Name = "CountRatioValue"
        Me.CountRatioValue.Size = New System.Drawing.Size(150, 20)
        Me.CountRatioValue.TabIndex = 203
        Me.CountRatioValue.Text = ""
        '
        'HerdanValue
        '
        Me.HerdanValue.Location = New System.Drawing.Point(616, 1506)
        Me.HerdanValue.Name = "HerdanValue"
        Me.HerdanValue.Size = New System.Drawing.Size(150, 20)
        Me.HerdanValue.TabIndex = 204
        Me.HerdanValue.Text = ""
        '
        'MainForm7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1371, 873)
        Me.Controls.Add(Me.EditorButton)
        Me.Controls.Add(Me._exportButton)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.ShowComputeButton)
        Me.Controls.Add(Me.FrequencyGroup)
        Me.Controls.Add(Me.SidePanel)
        Me.Controls.Add(Me.BottomPanel)
        Me.Controls.Add(Me.TopPanel)
        Me.Controls.Add(Me.FooterLabel)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.SortComboBox)
        Me.Controls.Add(Me.LogoPicture)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.BrowseButton2)
        Me.Controls.Add(Me.SearchTextBox2)
        Me.Controls.Add(Me.TopMenuStrip)
        Me.Controls.Add(Me.SideToolStrip)
        Me.Controls.Add(Me.RightPanel)
        Me.Controls.Add(Me.InfoPanel)
        Me.Controls.Add(Me.ListPanel)
        Me.Controls.Add(Me.DataGrid)
        Me.Controls.Add(Me.Me_DataGridView_STOPlist)
        Me.Controls.Add(Me.CasesGrid)
        Me.Controls.Add(Me.ItemsGrid)
        Me.Controls.Add(Me.ListModeOption)
        Me.Controls.Add(Me.GridModeOption)
        Me.Controls.Add(Me.ListModeRadio)
        Me.Controls.Add(Me.DetailModeRadio)
        Me.Controls.Add(Me.AllCasesRadio)
        Me.Controls.Add(Me.DefaultOption)
        Me.Controls.Add(Me.Me_RadioButton_LOAD_Yes)
        Me.Controls.Add(Me.CheckBox_Collapse)
        Me.Controls.Add(Me.CheckChooseContext)
        Me.Controls.Add(Me.CB_menu)
        Me.Controls.Add(Me.CB_classificador)
        Me.Controls.Add(Me.ModeCheckBox)
        Me.Controls.Add(Me.Ge_dico)
        Me.Controls.Add(Me.ad_dico)
        Me.Controls.Add(Me.ExtraOptionControl)
        Me.Controls.Add(Me.OptionComboBox)
        Me.Controls.Add(Me.CBX_menu)
        Me.Controls.Add(Me.FieldComboBox)
        Me.Controls.Add(Me.TargetComboBox)
        Me.Controls.Add(Me.cb_Method)
        Me.Controls.Add(Me.cmbSel)
        Me.Controls.Add(Me._ComboBox_Options)
        Me.Controls.Add(Me.OpenTextButton)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.PositiveCaseButton)
        Me.Controls.Add(Me.ListButton)
        Me.Controls.Add(Me.DetailButton)
        Me.Controls.Add(Me.Bsn_dico)
        Me.Controls.Add(Me.CollapseControl)
        Me.Controls.Add(Me.ModeControl)
        Me.Controls.Add(Me.InputControl1)
        Me.Controls.Add(Me.InputControl2)
        Me.Controls.Add(Me.InputControl3)
        Me.Controls.Add(Me.InputControl4)
        Me.Controls.Add(Me.StatusControl)
        Me.Controls.Add(Me.mc_dico)
        Me.Controls.Add(Me.TXT_tot_cat)
        Me.Controls.Add(Me.RunIcon)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Controls.Add(Me.SummaryLabel)
        Me.Controls.Add(Me.NoteLabel)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.PromptLabel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.SectionLabel)
        Me.Controls.Add(Me.LegendLabel)
        Me.Controls.Add(Me.TotalLabel)
        Me.Controls.Add(Me.KeyLabel)
        Me.Controls.Add(Me.FirstCountLabel)
        Me.Controls.Add(Me.SecondCountLabel)
        Me.Controls.Add(Me.ThirdCountLabel)
        Me.Controls.Add(Me.FourthCountLabel)
        Me.Controls.Add(Me.RunHintLabel)
        Me.Controls.Add(Me.TypesValue)
        Me.Controls.Add(Me.TokensValue)
        Me.Controls.Add(Me.TypesValue2)
        Me.Controls.Add(Me.RatioValue)
        Me.Controls.Add(Me.GuiraudValue)
        Me.Controls.Add(Me.CarrollValue)
        Me.Controls.Add(Me.CountValue)
        Me.Controls.Add(Me.CountRatioValue)
        Me.Controls.Add(Me.HerdanValue)
        Me.AutoScroll = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frm_GALLEFEN"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GALLEFEN 10 - Copyright © 2005-2026 John Doe jdoe@mail.example"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TreeContextMenu.ResumeLayout(False)
        Me.MainContextMenu.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        Me.NodeContextMenu.ResumeLayout(False)
        Me.DetailsGroup.ResumeLayout(False)
        Me.FilterGroup.ResumeLayout(False)
        CType(Me.CodesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu.ResumeLayout(False)
        Me.ResultGroup.ResumeLayout(False)
        Me.ResultGroup.PerformLayout()
        CType(Me.CountUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainTabs.ResumeLayout(False)
        Me.GeneralTab.ResumeLayout(False)
        CType(Me.MainGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AdvancedTab.ResumeLayout(False)
        CType(Me.PreviewGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LogTab.ResumeLayout(False)
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopPanel.ResumeLayout(False)
        Me.BottomPanel.ResumeLayout(False)
        Me.BottomPanel.PerformLayout()
        Me.SearchOptionsGroup.ResumeLayout(False)
        Me.SearchOptionsGroup.PerformLayout()
        Me.ComputeGroup.ResumeLayout(False)
        Me.ComputeGroup.PerformLayout()
        Me.SourceGroup.ResumeLayout(False)
        Me.SourceGroup.PerformLayout()
        Me.FunctionsGroup.ResumeLayout(False)
        Me.FunctionsGroup.PerformLayout()
        Me.VariablesGroup.ResumeLayout(False)
        Me.VariablesGroup.PerformLayout()
        Me.SidePanel.ResumeLayout(False)
        Me.FrequencyGroup.ResumeLayout(False)
        Me.FrequencyGroup.PerformLayout()
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

    Friend WithEvents CaseComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents EditorButton As System.Windows.Forms.Button
    Friend WithEvents ChangeRecordMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConcordanceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContinueButton As System.Windows.Forms.Button
    Friend WithEvents FirstNodeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LastNodeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CodesGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CodesNamesColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodesMeaningColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToListsButton As System.Windows.Forms.Button
    Friend WithEvents RecodeToGridButton As System.Windows.Forms.Button
    Friend WithEvents ReadNumbersButton As System.Windows.Forms.Button
    Friend WithEvents HideIntegersRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ExtendedViewRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CompactLabel As System.Windows.Forms.Label
    Friend WithEvents ShowCodingButton As System.Windows.Forms.Button
    Friend WithEvents ShowScriptButton As System.Windows.Forms.Button
    Friend WithEvents DeselectButton As System.Windows.Forms.Button
    Friend WithEvents LogTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RightOptionRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LeftOptionRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ProcessButton As System.Windows.Forms.Button
    Friend WithEvents SearchOptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MinValueLabel As System.Windows.Forms.Label
    Friend WithEvents ComputeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ComputeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SourceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SourceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FunctionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FunctionsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents VariablesGroup As System.Windows.Forms.GroupBox
    Friend WithEvents NewVariableTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NewDocumentsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CurrentVariableTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NewLabelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ExtraTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ExtraLabel As System.Windows.Forms.Label
    Friend WithEvents NewLabelCaption As System.Windows.Forms.Label
    Friend WithEvents NewDocumentsLabel As System.Windows.Forms.Label
    Friend WithEvents NewVariableLabel As System.Windows.Forms.Label
    Friend WithEvents CurrentVariableLabel As System.Windows.Forms.Label
    Friend WithEvents SidePanel As System.Windows.Forms.Panel
    Friend WithEvents FrequencyGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RelativeFrequencyLabel As System.Windows.Forms.Label
    Friend WithEvents RelativeFrequencyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FrequencyLabel As System.Windows.Forms.Label
    Friend WithEvents FrequencyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NormalizedFrequencyLabel As System.Windows.Forms.Label
    Friend WithEvents NameHintLabel As System.Windows.Forms.Label
    Friend WithEvents NormalizedFrequencyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NormalizedValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ShowComputeButton As System.Windows.Forms.Button
    Friend WithEvents SelectToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SelectToolButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents SelectSplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents SelectFromCodesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectFromTextsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents OutputTab As System.Windows.Forms.TabPage
    Friend WithEvents TopMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ActionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SideToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents KeywordTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents _TextBox_Icon_Expand As System.Windows.Forms.ToolStripButton
    Friend WithEvents InfoPanel As System.Windows.Forms.Panel
    Friend WithEvents ListPanel As System.Windows.Forms.Panel
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Me_DataGridView_STOPlist As System.Windows.Forms.DataGridView
    Friend WithEvents CasesGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ItemsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ListModeOption As System.Windows.Forms.RadioButton
    Friend WithEvents GridModeOption As System.Windows.Forms.RadioButton
    Friend WithEvents ListModeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DetailModeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AllCasesRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DefaultOption As System.Windows.Forms.RadioButton
    Friend WithEvents Me_RadioButton_LOAD_Yes As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox_Collapse As System.Windows.Forms.CheckBox
    Friend WithEvents CheckChooseContext As System.Windows.Forms.CheckBox
    Friend WithEvents CB_menu As System.Windows.Forms.CheckBox
    Friend WithEvents CB_classificador As System.Windows.Forms.CheckBox
    Friend WithEvents ModeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Ge_dico As System.Windows.Forms.CheckBox
    Friend WithEvents ad_dico As System.Windows.Forms.CheckBox
    Friend WithEvents ExtraOptionControl As System.Windows.Forms.CheckBox
    Friend WithEvents OptionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_menu As System.Windows.Forms.ComboBox
    Friend WithEvents FieldComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TargetComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents cb_Method As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSel As System.Windows.Forms.ComboBox
    Friend WithEvents _ComboBox_Options As System.Windows.Forms.ComboBox
    Friend WithEvents OpenTextButton As System.Windows.Forms.Button
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents PositiveCaseButton As System.Windows.Forms.Button
    Friend WithEvents ListButton As System.Windows.Forms.Button
    Friend WithEvents DetailButton As System.Windows.Forms.Button
    Friend WithEvents Bsn_dico As System.Windows.Forms.Button
    Friend WithEvents CollapseControl As System.Windows.Forms.Button
    Friend WithEvents ModeControl As System.Windows.Forms.Button
    Friend WithEvents InputControl1 As System.Windows.Forms.TextBox
    Friend WithEvents InputControl2 As System.Windows.Forms.TextBox
    Friend WithEvents InputControl3 As System.Windows.Forms.TextBox
    Friend WithEvents InputControl4 As System.Windows.Forms.TextBox
    Friend WithEvents StatusControl As System.Windows.Forms.TextBox
    Friend WithEvents mc_dico As System.Windows.Forms.TextBox
    Friend WithEvents TXT_tot_cat As System.Windows.Forms.TextBox
    Friend WithEvents RunIcon As System.Windows.Forms.PictureBox
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents PromptLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents SectionLabel As System.Windows.Forms.Label
    Friend WithEvents LegendLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents KeyLabel As System.Windows.Forms.Label
    Friend WithEvents FirstCountLabel As System.Windows.Forms.Label
    Friend WithEvents SecondCountLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdCountLabel As System.Windows.Forms.Label
    Friend WithEvents FourthCountLabel As System.Windows.Forms.Label
    Friend WithEvents RunHintLabel As System.Windows.Forms.Label
    Friend WithEvents TypesValue As System.Windows.Forms.Label
    Friend WithEvents TokensValue As System.Windows.Forms.Label
    Friend WithEvents TypesValue2 As System.Windows.Forms.Label
    Friend WithEvents RatioValue As System.Windows.Forms.Label
    Friend WithEvents GuiraudValue As System.Windows.Forms.Label
    Friend WithEvents CarrollValue As System.Windows.Forms.Label
    Friend WithEvents CountValue As System.Windows.Forms.Label
    Friend WithEvents CountRatioValue As System.Windows.Forms.Label
    Friend WithEvents HerdanValue As System.Windows.Forms.Label
End Class

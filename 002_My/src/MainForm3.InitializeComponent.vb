Partial Public NotInheritable Class MainForm3
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm3))
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.MainSplit = New System.Windows.Forms.SplitContainer()
        Me.ExplorationGrid = New System.Windows.Forms.DataGridView()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.DetailGrid = New System.Windows.Forms.DataGridView()
        Me.ToolPanel = New System.Windows.Forms.Panel()
        Me.StatusPanel2 = New System.Windows.Forms.Panel()
        Me.FileList = New System.Windows.Forms.ListBox()
        Me.FileListLabel = New System.Windows.Forms.Label()
        Me.FilterPanel = New System.Windows.Forms.Panel()
        Me.FilterList = New System.Windows.Forms.ListBox()
        Me.FilterLabel = New System.Windows.Forms.Label()
        Me.SearchPanel = New System.Windows.Forms.Panel()
        Me.SearchLabel = New System.Windows.Forms.Label()
        Me.OpenButton = New System.Windows.Forms.Button()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.PathPanel = New System.Windows.Forms.Panel()
        Me.PathLabel = New System.Windows.Forms.Label()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.SaveButton2 = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.StatusPanel = New System.Windows.Forms.Panel()
        Me.NotesBox = New System.Windows.Forms.RichTextBox()
        Me.LeftSplitter = New System.Windows.Forms.Splitter()
        Me.LeftPanel = New System.Windows.Forms.Panel()
        Me.NextButton = New System.Windows.Forms.Button()
        Me.PrevButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.RemoveButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.LoadProgressBar = New System.Windows.Forms.ProgressBar()
        Me.ProgressPanel = New System.Windows.Forms.Panel()
        Me.MenuPanel = New System.Windows.Forms.Panel()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.TipLabel = New System.Windows.Forms.Label()
        Me.ActionButton = New System.Windows.Forms.Button()
        Me.ExportButton2 = New System.Windows.Forms.Button()
        Me.VisibleCheck = New System.Windows.Forms.CheckBox()
        Me.DetailLabel = New System.Windows.Forms.Label()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.ModeCombo = New System.Windows.Forms.ComboBox()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.TopPanel2 = New System.Windows.Forms.Panel()
        Me.SplitPanel = New System.Windows.Forms.Panel()
        Me.ErrorLabel = New System.Windows.Forms.Label()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.RefreshButton2 = New System.Windows.Forms.Button()
        Me.ProgressLabel = New System.Windows.Forms.Label()
        Me.EnableCheck = New System.Windows.Forms.CheckBox()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.RightPanel = New System.Windows.Forms.Panel()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.LanguageButton = New System.Windows.Forms.Button()
        Me.IconList = New System.Windows.Forms.ImageList(Me._components)
        Me.ConnectButton = New System.Windows.Forms.Button()
        Me.CloseButton2 = New System.Windows.Forms.Button()
        Me.ImportButton = New System.Windows.Forms.Button()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.ResetButton2 = New System.Windows.Forms.Button()
        Me.TopPanel = New System.Windows.Forms.Panel()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.ImportDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ExportDialog = New System.Windows.Forms.OpenFileDialog()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.PreviewPictureBox = New System.Windows.Forms.PictureBox()
        Me.OnlineHelpButton = New System.Windows.Forms.Button()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.OpenFileButton = New System.Windows.Forms.Button()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.PreviewImage = New System.Windows.Forms.PictureBox()
        Me.LogoImage = New System.Windows.Forms.PictureBox()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoButton = New System.Windows.Forms.Button()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.ContentPanel.SuspendLayout()
        CType(Me.MainSplit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplit.Panel1.SuspendLayout()
        Me.MainSplit.Panel2.SuspendLayout()
        Me.MainSplit.SuspendLayout()
        CType(Me.ExplorationGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DetailGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolPanel.SuspendLayout()
        Me.StatusPanel2.SuspendLayout()
        Me.FilterPanel.SuspendLayout()
        Me.SearchPanel.SuspendLayout()
        Me.PathPanel.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.StatusPanel.SuspendLayout()
        Me.LeftPanel.SuspendLayout()
        Me.ProgressPanel.SuspendLayout()
        Me.MenuPanel.SuspendLayout()
        Me.TopPanel2.SuspendLayout()
        Me.BottomPanel.SuspendLayout()
        Me.RightPanel.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PreviewImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.MainSplit)
        Me.ContentPanel.Controls.Add(Me.LoadProgressBar)
        Me.ContentPanel.Controls.Add(Me.ProgressPanel)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(0, 86)
        Me.ContentPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ContentPanel.Name = "btnWorkingPanelVertical"
        Me.ContentPanel.Size = New System.Drawing.Size(1625, 640)
        Me.ContentPanel.TabIndex = 5
        '
        'MainSplit
        '
        Me.MainSplit.BackColor = System.Drawing.Color.NavajoWhite
        Me.MainSplit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MainSplit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplit.Location = New System.Drawing.Point(0, 247)
        Me.MainSplit.Margin = New System.Windows.Forms.Padding(4)
        Me.MainSplit.Name = "SplitContainer8"
        Me.MainSplit.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'MainSplit.Panel1
        '
        Me.MainSplit.Panel1.Controls.Add(Me.ExplorationGrid)
        Me.MainSplit.Panel1.Controls.Add(Me.ResultsGrid)
        Me.MainSplit.Panel1.Controls.Add(Me.DetailGrid)
        Me.MainSplit.Panel1.Controls.Add(Me.ToolPanel)
        '
        'MainSplit.Panel2
        '
        Me.MainSplit.Panel2.Controls.Add(Me.StatusPanel)
        Me.MainSplit.Panel2.Controls.Add(Me.LeftSplitter)
        Me.MainSplit.Panel2.Controls.Add(Me.LeftPanel)
        Me.MainSplit.Size = New System.Drawing.Size(1625, 393)
        Me.MainSplit.SplitterDistance = 261
        Me.MainSplit.SplitterWidth = 5
        Me.MainSplit.TabIndex = 10
        '
        'ExplorationGrid
        '
        Me.ExplorationGrid.AllowUserToAddRows = False
        Me.ExplorationGrid.AllowUserToDeleteRows = False
        Me.ExplorationGrid.AllowUserToResizeRows = False
        Me.ExplorationGrid.BackgroundColor = System.Drawing.Color.White
        Me.ExplorationGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ExplorationGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExplorationGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.ExplorationGrid.Location = New System.Drawing.Point(0, 62)
        Me.ExplorationGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.ExplorationGrid.Name = "dgvExploration"
        Me.ExplorationGrid.RowHeadersWidth = 51
        Me.ExplorationGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ExplorationGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ExplorationGrid.Size = New System.Drawing.Size(1268, 197)
        Me.ExplorationGrid.TabIndex = 2
        '
        'ResultsGrid
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        Me.ResultsGrid.BackgroundColor = System.Drawing.Color.White
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.ColumnHeadersVisible = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle1
        Me.ResultsGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.ResultsGrid.Location = New System.Drawing.Point(0, 31)
        Me.ResultsGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.ResultsGrid.MultiSelect = False
        Me.ResultsGrid.Name = "dgvAnalisi"
        Me.ResultsGrid.RowHeadersWidth = 51
        Me.ResultsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ResultsGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.Size = New System.Drawing.Size(1268, 31)
        Me.ResultsGrid.TabIndex = 5
        Me.ResultsGrid.Visible = False
        '
        'DetailGrid
        '
        Me.DetailGrid.AllowUserToAddRows = False
        Me.DetailGrid.AllowUserToDeleteRows = False
        Me.DetailGrid.AllowUserToResizeRows = False
        Me.DetailGrid.BackgroundColor = System.Drawing.Color.White
        Me.DetailGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DetailGrid.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DetailGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.DetailGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.DetailGrid.Location = New System.Drawing.Point(0, 0)
        Me.DetailGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.DetailGrid.MultiSelect = False
        Me.DetailGrid.Name = "dataGRIDnuovostandard"
        Me.DetailGrid.RowHeadersWidth = 51
        Me.DetailGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DetailGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DetailGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect
        Me.DetailGrid.Size = New System.Drawing.Size(1268, 31)
        Me.DetailGrid.TabIndex = 4
        '
        'ToolPanel
        '
        Me.ToolPanel.BackColor = System.Drawing.SystemColors.Window
        Me.ToolPanel.Controls.Add(Me.StatusPanel2)
        Me.ToolPanel.Controls.Add(Me.FilterPanel)
        Me.ToolPanel.Controls.Add(Me.SearchPanel)
        Me.ToolPanel.Controls.Add(Me.ButtonPanel)
        Me.ToolPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolPanel.Location = New System.Drawing.Point(1268, 0)
        Me.ToolPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ToolPanel.Name = "Pannello_finestra_per_schermi_piccoli"
        Me.ToolPanel.Size = New System.Drawing.Size(355, 259)
        Me.ToolPanel.TabIndex = 3
        '
        'StatusPanel2
        '
        Me.StatusPanel2.Controls.Add(Me.FileList)
        Me.StatusPanel2.Controls.Add(Me.FileListLabel)
        Me.StatusPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusPanel2.Location = New System.Drawing.Point(0, 38)
        Me.StatusPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.StatusPanel2.Name = "pnlProjectVertical"
        Me.StatusPanel2.Size = New System.Drawing.Size(179, 162)
        Me.StatusPanel2.TabIndex = 4
        '
        'FileList
        '
        Me.FileList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FileList.FormattingEnabled = True
        Me.FileList.ItemHeight = 16
        Me.FileList.Location = New System.Drawing.Point(0, 19)
        Me.FileList.Margin = New System.Windows.Forms.Padding(4)
        Me.FileList.Name = "lstDocsVertical"
        Me.FileList.Size = New System.Drawing.Size(179, 143)
        Me.FileList.TabIndex = 1
        '
        'FileListLabel
        '
        Me.FileListLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FileListLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FileListLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.FileListLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileListLabel.ForeColor = System.Drawing.Color.Moccasin
        Me.FileListLabel.Location = New System.Drawing.Point(0, 0)
        Me.FileListLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FileListLabel.Name = "pnlDocsVertical"
        Me.FileListLabel.Size = New System.Drawing.Size(179, 19)
        Me.FileListLabel.TabIndex = 4
        Me.FileListLabel.Text = "Active Project Text Files"
        Me.FileListLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FilterPanel
        '
        Me.FilterPanel.Controls.Add(Me.FilterList)
        Me.FilterPanel.Controls.Add(Me.FilterLabel)
        Me.FilterPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.FilterPanel.Location = New System.Drawing.Point(179, 38)
        Me.FilterPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.FilterPanel.Name = "pnlProjectsVertical"
        Me.FilterPanel.Size = New System.Drawing.Size(176, 162)
        Me.FilterPanel.TabIndex = 5
        '
        'FilterList
        '
        Me.FilterList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterList.FormattingEnabled = True
        Me.FilterList.ItemHeight = 16
        Me.FilterList.Location = New System.Drawing.Point(0, 19)
        Me.FilterList.Margin = New System.Windows.Forms.Padding(4)
        Me.FilterList.Name = "lbxProjectVertical"
        Me.FilterList.Size = New System.Drawing.Size(176, 143)
        Me.FilterList.TabIndex = 2
        '
        'FilterLabel
        '
        Me.FilterLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FilterLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FilterLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.FilterLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterLabel.ForeColor = System.Drawing.Color.Moccasin
        Me.FilterLabel.Location = New System.Drawing.Point(0, 0)
        Me.FilterLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FilterLabel.Name = "lblProjectVertical"
        Me.FilterLabel.Size = New System.Drawing.Size(176, 19)
        Me.FilterLabel.TabIndex = 5
        Me.FilterLabel.Text = "Project"
        Me.FilterLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SearchPanel
        '
        Me.SearchPanel.BackColor = System.Drawing.Color.Moccasin
        Me.SearchPanel.Controls.Add(Me.SearchLabel)
        Me.SearchPanel.Controls.Add(Me.OpenButton)
        Me.SearchPanel.Controls.Add(Me.PathTextBox)
        Me.SearchPanel.Controls.Add(Me.PathPanel)
        Me.SearchPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SearchPanel.Location = New System.Drawing.Point(0, 200)
        Me.SearchPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.SearchPanel.Name = EnvironmentProbe.DecodeString(-353907370)
        Me.SearchPanel.Size = New System.Drawing.Size(355, 59)
        Me.SearchPanel.TabIndex = 3
        Me.SearchPanel.Visible = False
        '
        'SearchLabel
        '
        Me.SearchLabel.AutoSize = True
        Me.SearchLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SearchLabel.Location = New System.Drawing.Point(8, 4)
        Me.SearchLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SearchLabel.Name = EnvironmentProbe.DecodeString(-353907354)
        Me.SearchLabel.Size = New System.Drawing.Size(99, 18)
        Me.SearchLabel.TabIndex = 3
        Me.SearchLabel.Text = EnvironmentProbe.DecodeString(-353907338)
        '
        'OpenButton
        '
        Me.OpenButton.Image = CType(resources.GetObject(EnvironmentProbe.DecodeString(-353907454)), System.Drawing.Image)
        Me.OpenButton.Location = New System.Drawing.Point(140, 20)
        Me.OpenButton.Margin = New System.Windows.Forms.Padding(4)
        Me.OpenButton.Name = EnvironmentProbe.DecodeString(-353907432)
        Me.OpenButton.Size = New System.Drawing.Size(35, 32)
        Me.OpenButton.TabIndex = 2
        Me.OpenButton.UseVisualStyleBackColor = True
        '
        'PathTextBox
        '
        Me.PathTextBox.Location = New System.Drawing.Point(4, 23)
        Me.PathTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PathTextBox.MaxLength = 15
        Me.PathTextBox.Name = EnvironmentProbe.DecodeString(-353907416)
        Me.PathTextBox.Size = New System.Drawing.Size(136, 22)
        Me.PathTextBox.TabIndex = 1
        '
        'PathPanel
        '
        Me.PathPanel.Controls.Add(Me.PathLabel)
        Me.PathPanel.Controls.Add(Me.BrowseButton)
        Me.PathPanel.Controls.Add(Me.SearchTextBox)
        Me.PathPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.PathPanel.Location = New System.Drawing.Point(179, 0)
        Me.PathPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.PathPanel.Name = EnvironmentProbe.DecodeString(-353907400)
        Me.PathPanel.Size = New System.Drawing.Size(176, 59)
        Me.PathPanel.TabIndex = 0
        Me.PathPanel.Visible = False
        '
        'PathLabel
        '
        Me.PathLabel.AutoSize = True
        Me.PathLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PathLabel.Location = New System.Drawing.Point(4, 4)
        Me.PathLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PathLabel.Name = EnvironmentProbe.DecodeString(-353907511)
        Me.PathLabel.Size = New System.Drawing.Size(81, 18)
        Me.PathLabel.TabIndex = 5
        Me.PathLabel.Text = EnvironmentProbe.DecodeString(-353907494)
        '
        'BrowseButton
        '
        Me.BrowseButton.Image = CType(resources.GetObject(EnvironmentProbe.DecodeString(-353907477)), System.Drawing.Image)
        Me.BrowseButton.Location = New System.Drawing.Point(140, 20)
        Me.BrowseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.BrowseButton.Name = EnvironmentProbe.DecodeString(-353907582)
        Me.BrowseButton.Size = New System.Drawing.Size(35, 32)
        Me.BrowseButton.TabIndex = 4
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Location = New System.Drawing.Point(4, 23)
        Me.SearchTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SearchTextBox.Name = EnvironmentProbe.DecodeString(-353907565)
        Me.SearchTextBox.Size = New System.Drawing.Size(136, 22)
        Me.SearchTextBox.TabIndex = 3
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.SaveButton2)
        Me.ButtonPanel.Controls.Add(Me.StatusLabel)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonPanel.Name = EnvironmentProbe.DecodeString(-353907540)
        Me.ButtonPanel.Size = New System.Drawing.Size(355, 38)
        Me.ButtonPanel.TabIndex = 0
        Me.ButtonPanel.Visible = False
        '
        'SaveButton2
        '
        Me.SaveButton2.Image = CType(resources.GetObject(EnvironmentProbe.DecodeString(-353907524)), System.Drawing.Image)
        Me.SaveButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton2.Location = New System.Drawing.Point(224, 2)
        Me.SaveButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.SaveButton2.Name = EnvironmentProbe.DecodeString(-353907627)
        Me.SaveButton2.Size = New System.Drawing.Size(125, 33)
        Me.SaveButton2.TabIndex = 0
        Me.SaveButton2.Text = EnvironmentProbe.DecodeString(-353907616)
        Me.SaveButton2.UseVisualStyleBackColor = True
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.Moccasin
        Me.StatusLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.StatusLabel.Location = New System.Drawing.Point(0, 0)
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel.Name = EnvironmentProbe.DecodeString(-353907595)
        Me.StatusLabel.Size = New System.Drawing.Size(355, 38)
        Me.StatusLabel.TabIndex = 1
        Me.StatusLabel.Text = EnvironmentProbe.DecodeString(-353907589)
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusPanel
        '
        Me.StatusPanel.Controls.Add(Me.NotesBox)
        Me.StatusPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusPanel.Location = New System.Drawing.Point(0, 0)
        Me.StatusPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.StatusPanel.MinimumSize = New System.Drawing.Size(267, 0)
        Me.StatusPanel.Name = EnvironmentProbe.DecodeString(-353907683)
        Me.StatusPanel.Size = New System.Drawing.Size(1119, 125)
        Me.StatusPanel.TabIndex = 9
        '
        'NotesBox
        '
        Me.NotesBox.BackColor = System.Drawing.Color.White
        Me.NotesBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NotesBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesBox.Location = New System.Drawing.Point(0, 0)
        Me.NotesBox.Margin = New System.Windows.Forms.Padding(4)
        Me.NotesBox.MinimumSize = New System.Drawing.Size(265, 4)
        Me.NotesBox.Name = EnvironmentProbe.DecodeString(-353907672)
        Me.NotesBox.ReadOnly = True
        Me.NotesBox.Size = New System.Drawing.Size(1119, 125)
        Me.NotesBox.TabIndex = 10
        Me.NotesBox.Text = ""
        '
        'LeftSplitter
        '
        Me.LeftSplitter.BackColor = System.Drawing.Color.NavajoWhite
        Me.LeftSplitter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LeftSplitter.Dock = System.Windows.Forms.DockStyle.Right
        Me.LeftSplitter.Location = New System.Drawing.Point(1119, 0)
        Me.LeftSplitter.Margin = New System.Windows.Forms.Padding(4)
        Me.LeftSplitter.Name = EnvironmentProbe.DecodeString(-353907656)
        Me.LeftSplitter.Size = New System.Drawing.Size(9, 125)
        Me.LeftSplitter.TabIndex = 7
        Me.LeftSplitter.TabStop = False
        '
        'LeftPanel
        '
        Me.LeftPanel.Controls.Add(Me.NextButton)
        Me.LeftPanel.Controls.Add(Me.PrevButton)
        Me.LeftPanel.Controls.Add(Me.AddButton)
        Me.LeftPanel.Controls.Add(Me.RemoveButton)
        Me.LeftPanel.Controls.Add(Me.EditButton)
        Me.LeftPanel.Controls.Add(Me.NameTextBox)
        Me.LeftPanel.Controls.Add(Me.ApplyButton)
        Me.LeftPanel.Controls.Add(Me.NameLabel)
        Me.LeftPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.LeftPanel.Location = New System.Drawing.Point(1128, 0)
        Me.LeftPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.LeftPanel.MinimumSize = New System.Drawing.Size(493, 0)
        Me.LeftPanel.Name = EnvironmentProbe.DecodeString(-353906744)
        Me.LeftPanel.Size = New System.Drawing.Size(495, 125)
        Me.LeftPanel.TabIndex = 8
        '
        'NextButton
        '
        Me.NextButton.Location = New System.Drawing.Point(293, 18)
        Me.NextButton.Margin = New System.Windows.Forms.Padding(4)
        Me.NextButton.Name = EnvironmentProbe.DecodeString(-353906716)
        Me.NextButton.Size = New System.Drawing.Size(43, 17)
        Me.NextButton.TabIndex = 13
        Me.NextButton.UseVisualStyleBackColor = True
        Me.NextButton.Visible = False
        '
        'PrevButton
        '
        Me.PrevButton.Location = New System.Drawing.Point(293, 1)
        Me.PrevButton.Margin = New System.Windows.Forms.Padding(4)
        Me.PrevButton.Name = EnvironmentProbe.DecodeString(-353906698)
        Me.PrevButton.Size = New System.Drawing.Size(43, 17)
        Me.PrevButton.TabIndex = 12
        Me.PrevButton.UseVisualStyleBackColor = True
        Me.PrevButton.Visible = False
        '
        'AddButton
        '
        Me.AddButton.Image = CType(resources.GetObject(EnvironmentProbe.DecodeString(-353906810)), System.Drawing.Image)
        Me.AddButton.Location = New System.Drawing.Point(243, 1)
        Me.AddButton.Margin = New System.Windows.Forms.Padding(4)
        Me.AddButton.Name = EnvironmentProbe.DecodeString(-353906792)
        Me.AddButton.Size = New System.Drawing.Size(43, 34)
        Me.AddButton.TabIndex = 11
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'RemoveButton
        '
        Me.RemoveButton.Image = CType(resources.GetObject(EnvironmentProbe.DecodeString(-353906764)), System.Drawing.Image)
        Me.RemoveButton.Location = New System.Drawing.Point(141, 1)
        Me.RemoveButton.Margin = New System.Windows.Forms.Padding(4)
        Me.RemoveButton.Name = EnvironmentProbe.DecodeString(-353906880)
        Me.RemoveButton.Size = New System.Drawing.Size(43, 34)
        Me.RemoveButton.TabIndex = 10
        Me.RemoveButton.UseVisualStyleBackColor = True
        '
        'EditButton
        '
        Me.EditButton.Image = CType(resources.GetObject(EnvironmentProbe.DecodeString(-353906858)), System.Drawing.Image)
        Me.EditButton.Location = New System.Drawing.Point(192, 1)
        Me.EditButton.Margin = New System.Windows.Forms.Padding(4)
        Me.EditButton.Name = EnvironmentProbe.DecodeString(-353906845)
        Me.EditButton.Size = New System.Drawing.Size(43, 34)
        Me.EditButton.TabIndex = 9
        Me.EditButton.UseVisualStyleBackColor = True
        '
        'NameTextBox
        '
        Me.NameTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NameTextBox.Location = New System.Drawing.Point(0, 38)
        Me.NameTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.NameTextBox.Multiline = True
        Me.NameTextBox.Name = EnvironmentProbe.DecodeString(-353906830)
        Me.NameTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.NameTextBox.Size = New System.Drawing.Size(495, 87)
        Me.NameTextBox.TabIndex = 6
        '
        'ApplyButton
        '
        Me.ApplyButton.Image = CType(resources.GetObject(EnvironmentProbe.DecodeString(-353906936)), System.Drawing.Image)
        Me.ApplyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ApplyButton.Location = New System.Drawing.Point(364, 2)
        Me.ApplyButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ApplyButton.Name = EnvironmentProbe.DecodeString(-353906911)
        Me.ApplyButton.Size = New System.Drawing.Size(125, 33)
        Me.ApplyButton.TabIndex = 7
        Me.ApplyButton.Text = EnvironmentProbe.DecodeString(-353907616)
        Me.ApplyButton.UseVisualStyleBackColor = True
        Me.ApplyButton.Visible = False
        '
        'NameLabel
        '
        Me.NameLabel.BackColor = System.Drawing.Color.Moccasin
        Me.NameLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.NameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NameLabel.Location = New System.Drawing.Point(0, 0)
        Me.NameLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NameLabel.Name = EnvironmentProbe.DecodeString(-353906884)
        Me.NameLabel.Size = New System.Drawing.Size(495, 38)
        Me.NameLabel.TabIndex = 8
        Me.NameLabel.Text = EnvironmentProbe.DecodeString(-353906994)
        Me.NameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LoadProgressBar
        '
        Me.LoadProgressBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.LoadProgressBar.Location = New System.Drawing.Point(0, 226)
        Me.LoadProgressBar.Margin = New System.Windows.Forms.Padding(4)
        Me.LoadProgressBar.Name = EnvironmentProbe.DecodeString(-353906971)
        Me.LoadProgressBar.Size = New System.Drawing.Size(1625, 21)
        Me.LoadProgressBar.TabIndex = 9
        Me.LoadProgressBar.Visible = False
        '
        'ProgressPanel
        '
        Me.ProgressPanel.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressPanel.Controls.Add(Me.MenuPanel)
        Me.ProgressPanel.Controls.Add(Me.TopPanel2)
        Me.ProgressPanel.Controls.Add(Me.BottomPanel)
        Me.ProgressPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressPanel.Location = New System.Drawing.Point(0, 0)
        Me.ProgressPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressPanel.Name = EnvironmentProbe.DecodeString(-353906956)
        Me.ProgressPanel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.ProgressPanel.Size = New System.Drawing.Size(1625, 226)
        Me.ProgressPanel.TabIndex = 8
        '
        'MenuPanel
        '
        Me.MenuPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MenuPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MenuPanel.Controls.Add(Me.MainPanel)
        Me.MenuPanel.Controls.Add(Me.TipLabel)
        Me.MenuPanel.Controls.Add(Me.ActionButton)
        Me.MenuPanel.Controls.Add(Me.ExportButton2)
        Me.MenuPanel.Controls.Add(Me.VisibleCheck)
        Me.MenuPanel.Controls.Add(Me.DetailLabel)
        Me.MenuPanel.Controls.Add(Me.HintLabel)
        Me.MenuPanel.Controls.Add(Me.ModeCombo)
        Me.MenuPanel.Controls.Add(Me.VersionLabel)
        Me.MenuPanel.Controls.Add(Me.SummaryLabel)
        Me.MenuPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuPanel.Location = New System.Drawing.Point(0, 142)
        Me.MenuPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.MenuPanel.Name = EnvironmentProbe.DecodeString(-353907066)
        Me.MenuPanel.Size = New System.Drawing.Size(1625, 71)
        Me.MenuPanel.TabIndex = 20
        '
        'MainPanel
        '
        Me.MainPanel.Location = New System.Drawing.Point(0, 5)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.MainPanel.Name = EnvironmentProbe.DecodeString(-353907054)
        Me.MainPanel.Size = New System.Drawing.Size(7, 71)
        Me.MainPanel.TabIndex = 8
        Me.MainPanel.Visible = False
        '
        'TipLabel
        '
        Me.TipLabel.AutoSize = True
        Me.TipLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipLabel.Location = New System.Drawing.Point(4, 5)
        Me.TipLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TipLabel.Name = EnvironmentProbe.DecodeString(-353907027)
        Me.TipLabel.Size = New System.Drawing.Size(196, 17)
        Me.TipLabel.TabIndex = 16
        Me.TipLabel.Text = EnvironmentProbe.DecodeString(-353907124)
        '
        'ActionButton
        '
        Me.ActionButton.Enabled = False
        Me.ActionButton.Image = CType(resources.GetObject(EnvironmentProbe.DecodeString(-353907097)), System.Drawing.Image)
        Me.ActionButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ActionButton.Location = New System.Drawing.Point(1033, 21)
        Me.ActionButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ActionButton.Name = EnvironmentProbe.DecodeString(-353907075)
        Me.ActionButton.Size = New System.Drawing.Size(93, 36)
        Me.ActionButton.TabIndex = 4
        Me.ActionButton.Text = EnvironmentProbe.DecodeString(-353907187)
        Me.ActionButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ActionButton.UseVisualStyleBackColor = True
        '
        'ExportButton2
        '
        Me.ExportButton2.Image = CType(resources.GetObject(EnvironmentProbe.DecodeString(-353907177)), System.Drawing.Image)
        Me.ExportButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExportButton2.Location = New System.Drawing.Point(1152, 21)
        Me.ExportButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.ExportButton2.Name = EnvironmentProbe.DecodeString(-353907159)
        Me.ExportButton2.Size = New System.Drawing.Size(93, 36)
        Me.ExportButton2.TabIndex = 5
        Me.ExportButton2.Text = EnvironmentProbe.DecodeString(-353914427)
        Me.ExportButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ExportButton2.UseVisualStyleBackColor = True
        '
        'VisibleCheck
        '
        Me.VisibleCheck.Checked = True
        Me.VisibleCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.VisibleCheck.Image = CType(resources.GetObject(EnvironmentProbe.DecodeString(-353914421)), System.Drawing.Image)
        Me.VisibleCheck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VisibleCheck.Location = New System.Drawing.Point(795, 22)
        Me.VisibleCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.VisibleCheck.Name = EnvironmentProbe.DecodeString(-353914385)
        Me.VisibleCheck.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me.VisibleCheck.Size = New System.Drawing.Size(220, 43)
        Me.VisibleCheck.TabIndex = 8
        Me.VisibleCheck.Text = EnvironmentProbe.DecodeString(-353914491)
        Me.VisibleCheck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.VisibleCheck.UseVisualStyleBackColor = True
        '
        'DetailLabel
        '
        Me.DetailLabel.BackColor = System.Drawing.Color.Ivory
        Me.DetailLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DetailLabel.Location = New System.Drawing.Point(99, 31)
        Me.DetailLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DetailLabel.Name = "txtProjectNameV"
        Me.DetailLabel.Size = New System.Drawing.Size(278, 25)
        Me.DetailLabel.TabIndex = 7
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Location = New System.Drawing.Point(15, 32)
        Me.HintLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HintLabel.Name = "btnOpenProjectV"
        Me.HintLabel.Size = New System.Drawing.Size(79, 17)
        Me.HintLabel.TabIndex = 6
        Me.HintLabel.Text = "Open Project"
        '
        'ModeCombo
        '
        Me.ModeCombo.BackColor = System.Drawing.Color.Khaki
        Me.ModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ModeCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModeCombo.FormattingEnabled = True
        Me.ModeCombo.Items.AddRange(New Object() {"Project...", "  New ...", "  Open...", "  Save...", "  SaveAs...", "  Close..."})
        Me.ModeCombo.Location = New System.Drawing.Point(552, 22)
        Me.ModeCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.ModeCombo.Name = "btnNewProjectV"
        Me.ModeCombo.Size = New System.Drawing.Size(220, 33)
        Me.ModeCombo.TabIndex = 2
        '
        'VersionLabel
        '
        Me.VersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.VersionLabel.Location = New System.Drawing.Point(385, 30)
        Me.VersionLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.VersionLabel.Name = "lblNewProjectV"
        Me.VersionLabel.Size = New System.Drawing.Size(159, 18)
        Me.VersionLabel.TabIndex = 3
        Me.VersionLabel.Text = "Working on Project:"
        Me.VersionLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TopPanel2
        '
        Me.TopPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.TopPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TopPanel2.Controls.Add(Me.SplitPanel)
        Me.TopPanel2.Controls.Add(Me.ErrorLabel)
        Me.TopPanel2.Controls.Add(Me.ExitButton)
        Me.TopPanel2.Controls.Add(Me.RefreshButton2)
        Me.TopPanel2.Controls.Add(Me.ProgressLabel)
        Me.TopPanel2.Controls.Add(Me.EnableCheck)
        Me.TopPanel2.Controls.Add(Me.CountLabel)
        Me.TopPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopPanel2.Location = New System.Drawing.Point(0, 71)
        Me.TopPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.TopPanel2.Name = "PanelOpzioni4"
        Me.TopPanel2.Size = New System.Drawing.Size(1625, 71)
        Me.TopPanel2.TabIndex = 19
        Me.TopPanel2.Visible = False
        '
        'SplitPanel
        '
        Me.SplitPanel.Location = New System.Drawing.Point(19, 6)
        Me.SplitPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitPanel.Name = "lblSegmentTextx"
        Me.SplitPanel.Size = New System.Drawing.Size(7, 143)
        Me.SplitPanel.TabIndex = 9
        Me.SplitPanel.Visible = False
        '
        'ErrorLabel
        '
        Me.ErrorLabel.AutoSize = True
        Me.ErrorLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorLabel.Location = New System.Drawing.Point(4, 2)
        Me.ErrorLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ErrorLabel.Name = "Label8"
        Me.ErrorLabel.Size = New System.Drawing.Size(151, 17)
        Me.ErrorLabel.TabIndex = 15
        Me.ErrorLabel.Text = "Select nr. of words per text:"
        '
        'ExitButton
        '
        Me.ExitButton.Image = CType(resources.GetObject("SegmentTextxAs.Image"), System.Drawing.Image)
        Me.ExitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExitButton.Location = New System.Drawing.Point(901, 6)
        Me.ExitButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ExitButton.Name = "SegmentTextxAs"
        Me.ExitButton.Size = New System.Drawing.Size(73, 46)
        Me.ExitButton.TabIndex = 7
        Me.ExitButton.Text = "Segment Text as..."
        Me.ExitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ExitButton.UseVisualStyleBackColor = True
        Me.ExitButton.Visible = False
        '
        'RefreshButton2
        '
        Me.RefreshButton2.Image = CType(resources.GetObject("txtSegmentTextWord.Image"), System.Drawing.Image)
        Me.RefreshButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RefreshButton2.Location = New System.Drawing.Point(4, 23)
        Me.RefreshButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RefreshButton2.Name = "txtSegmentTextWord"
        Me.RefreshButton2.Size = New System.Drawing.Size(220, 36)
        Me.RefreshButton2.TabIndex = 9
        Me.RefreshButton2.Text = "Segment Text as words"
        Me.RefreshButton2.UseVisualStyleBackColor = True
        '
        'ProgressLabel
        '
        Me.ProgressLabel.BackColor = System.Drawing.Color.Ivory
        Me.ProgressLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProgressLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ProgressLabel.Location = New System.Drawing.Point(429, 32)
        Me.ProgressLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ProgressLabel.Name = "ComboBox6Minuscolo"
        Me.ProgressLabel.Size = New System.Drawing.Size(441, 25)
        Me.ProgressLabel.TabIndex = 11
        Me.ProgressLabel.Visible = False
        '
        'EnableCheck
        '
        Me.EnableCheck.Checked = True
        Me.EnableCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableCheck.Image = CType(resources.GetObject("Label13.Image"), System.Drawing.Image)
        Me.EnableCheck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EnableCheck.Location = New System.Drawing.Point(232, 20)
        Me.EnableCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.EnableCheck.Name = "Label13"
        Me.EnableCheck.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me.EnableCheck.Size = New System.Drawing.Size(179, 44)
        Me.EnableCheck.TabIndex = 3
        Me.EnableCheck.Text = "{(<-)}   Add Spaces"
        Me.EnableCheck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EnableCheck.UseVisualStyleBackColor = True
        '
        'CountLabel
        '
        Me.CountLabel.AutoSize = True
        Me.CountLabel.Location = New System.Drawing.Point(425, 14)
        Me.CountLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CountLabel.Name = "Label1"
        Me.CountLabel.Size = New System.Drawing.Size(79, 17)
        Me.CountLabel.TabIndex = 10
        Me.CountLabel.Text = "Open Project"
        Me.CountLabel.Visible = False
        '
        'BottomPanel
        '
        Me.BottomPanel.BackColor = System.Drawing.SystemColors.Control
        Me.BottomPanel.Controls.Add(Me.RightPanel)
        Me.BottomPanel.Controls.Add(Me.TopPanel)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.BottomPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.BottomPanel.Name = "Label2"
        Me.BottomPanel.Size = New System.Drawing.Size(1625, 71)
        Me.BottomPanel.TabIndex = 18
        '
        'RightPanel
        '
        Me.RightPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RightPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RightPanel.Controls.Add(Me.ResetButton)
        Me.RightPanel.Controls.Add(Me.SaveButton)
        Me.RightPanel.Controls.Add(Me.RefreshButton)
        Me.RightPanel.Controls.Add(Me.LanguageButton)
        Me.RightPanel.Controls.Add(Me.ConnectButton)
        Me.RightPanel.Controls.Add(Me.CloseButton2)
        Me.RightPanel.Controls.Add(Me.ImportButton)
        Me.RightPanel.Controls.Add(Me.ExportButton)
        Me.RightPanel.Controls.Add(Me.CloseButton)
        Me.RightPanel.Controls.Add(Me.CancelButton)
        Me.RightPanel.Controls.Add(Me.HelpButton)
        Me.RightPanel.Controls.Add(Me.ResetButton2)
        Me.RightPanel.Controls.Add(Me.InfoButton)
        Me.RightPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RightPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.RightPanel.Name = "Button50"
        Me.RightPanel.Size = New System.Drawing.Size(1625, 71)
        Me.RightPanel.TabIndex = 15
        '
        'ResetButton
        '
        Me.ResetButton.Enabled = False
        Me.ResetButton.Image = CType(resources.GetObject("Button51.Image"), System.Drawing.Image)
        Me.ResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton.Location = New System.Drawing.Point(1147, 10)
        Me.ResetButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ResetButton.Name = "Button51"
        Me.ResetButton.Size = New System.Drawing.Size(116, 49)
        Me.ResetButton.TabIndex = 126
        Me.ResetButton.Text = "Highly Frequent Unstopped Words"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Enabled = False
        Me.SaveButton.Image = CType(resources.GetObject("Button46.Image"), System.Drawing.Image)
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(1263, 10)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SaveButton.Name = "Button46"
        Me.SaveButton.Size = New System.Drawing.Size(109, 49)
        Me.SaveButton.TabIndex = 125
        Me.SaveButton.Text = "Text TF-IDF Thesaurus"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'RefreshButton
        '
        Me.RefreshButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RefreshButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RefreshButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RefreshButton.Image = CType(resources.GetObject("Button45.Image"), System.Drawing.Image)
        Me.RefreshButton.Location = New System.Drawing.Point(1485, 10)
        Me.RefreshButton.Margin = New System.Windows.Forms.Padding(4)
        Me.RefreshButton.Name = "Button45"
        Me.RefreshButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RefreshButton.Size = New System.Drawing.Size(53, 49)
        Me.RefreshButton.TabIndex = 124
        Me.RefreshButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RefreshButton.UseVisualStyleBackColor = False
        '
        'LanguageButton
        '
        Me.LanguageButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LanguageButton.ImageIndex = 0
        Me.LanguageButton.ImageList = Me.IconList
        Me.LanguageButton.Location = New System.Drawing.Point(1373, 10)
        Me.LanguageButton.Margin = New System.Windows.Forms.Padding(4)
        Me.LanguageButton.Name = "pnlProjVoices"
        Me.LanguageButton.Size = New System.Drawing.Size(109, 49)
        Me.LanguageButton.TabIndex = 122
        Me.LanguageButton.Text = "Language and coding rules"
        Me.LanguageButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LanguageButton.UseVisualStyleBackColor = True
        '
        'IconList
        '
        Me.IconList.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconList.Images.SetKeyName(0, "Light Bulb_24.jpg")
        Me.IconList.Images.SetKeyName(1, "root.jpg")
        Me.IconList.Images.SetKeyName(2, "rules_Hotel_Icon.ico")
        Me.IconList.Images.SetKeyName(3, "vocali_icon.ico")
        '
        'ConnectButton
        '
        Me.ConnectButton.Enabled = False
        Me.ConnectButton.Image = CType(resources.GetObject("pnlProjOpt.Image"), System.Drawing.Image)
        Me.ConnectButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConnectButton.Location = New System.Drawing.Point(677, 10)
        Me.ConnectButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ConnectButton.Name = "pnlProjOpt"
        Me.ConnectButton.Size = New System.Drawing.Size(163, 49)
        Me.ConnectButton.TabIndex = 17
        Me.ConnectButton.Text = "Project Options"
        Me.ConnectButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ConnectButton.UseVisualStyleBackColor = True
        '
        'CloseButton2
        '
        Me.CloseButton2.Enabled = False
        Me.CloseButton2.Image = CType(resources.GetObject("Button44.Image"), System.Drawing.Image)
        Me.CloseButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CloseButton2.Location = New System.Drawing.Point(957, 10)
        Me.CloseButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.CloseButton2.Name = "Button44"
        Me.CloseButton2.Size = New System.Drawing.Size(188, 49)
        Me.CloseButton2.TabIndex = 2
        Me.CloseButton2.Text = "Text Exploration"
        Me.CloseButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CloseButton2.UseVisualStyleBackColor = True
        '
        'ImportButton
        '
        Me.ImportButton.Enabled = False
        Me.ImportButton.Image = CType(resources.GetObject("Button43.Image"), System.Drawing.Image)
        Me.ImportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImportButton.Location = New System.Drawing.Point(841, 10)
        Me.ImportButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ImportButton.Name = "Button43"
        Me.ImportButton.Size = New System.Drawing.Size(115, 49)
        Me.ImportButton.TabIndex = 11
        Me.ImportButton.Text = "Map of Similarity"
        Me.ImportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ImportButton.UseVisualStyleBackColor = True
        '
        'ExportButton
        '
        Me.ExportButton.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.ExportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExportButton.Location = New System.Drawing.Point(501, 10)
        Me.ExportButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ExportButton.Name = "Button6"
        Me.ExportButton.Size = New System.Drawing.Size(175, 49)
        Me.ExportButton.TabIndex = 14
        Me.ExportButton.Text = "Documents Purging"
        Me.ExportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ExportButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Image = CType(resources.GetObject("Button15.Image"), System.Drawing.Image)
        Me.CloseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CloseButton.Location = New System.Drawing.Point(1415, 10)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CloseButton.Name = "Button15"
        Me.CloseButton.Size = New System.Drawing.Size(128, 49)
        Me.CloseButton.TabIndex = 12
        Me.CloseButton.Text = "Taxonomical Analysis"
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CloseButton.UseVisualStyleBackColor = True
        Me.CloseButton.Visible = False
        '
        'CancelButton
        '
        Me.CancelButton.Image = CType(resources.GetObject("Label135.Image"), System.Drawing.Image)
        Me.CancelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelButton.Location = New System.Drawing.Point(341, 10)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton.Name = "Label135"
        Me.CancelButton.Size = New System.Drawing.Size(160, 49)
        Me.CancelButton.TabIndex = 13
        Me.CancelButton.Text = "Documents Comparison"
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.HelpButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpButton.Location = New System.Drawing.Point(4, 10)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(4)
        Me.HelpButton.Name = "Button8"
        Me.HelpButton.Size = New System.Drawing.Size(156, 49)
        Me.HelpButton.TabIndex = 1
        Me.HelpButton.Text = "Creational Interface"
        Me.HelpButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'ResetButton2
        '
        Me.ResetButton2.Image = CType(resources.GetObject("Button13.Image"), System.Drawing.Image)
        Me.ResetButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton2.Location = New System.Drawing.Point(161, 10)
        Me.ResetButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.ResetButton2.Name = "Button13"
        Me.ResetButton2.Size = New System.Drawing.Size(179, 49)
        Me.ResetButton2.TabIndex = 12
        Me.ResetButton2.Text = "Analytical Interface"
        Me.ResetButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton2.UseVisualStyleBackColor = True
        '
        'InfoButton
        '
        Me.InfoButton.Location = New System.Drawing.Point(1545, 10)
        Me.InfoButton.Margin = New System.Windows.Forms.Padding(4)
        Me.InfoButton.Name = "InfoButton"
        Me.InfoButton.Size = New System.Drawing.Size(75, 49)
        Me.InfoButton.TabIndex = 127
        Me.InfoButton.UseVisualStyleBackColor = True
        '
        'SummaryLabel
        '
        Me.SummaryLabel.Location = New System.Drawing.Point(1260, 30)
        Me.SummaryLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SummaryLabel.Name = "SummaryLabel"
        Me.SummaryLabel.Size = New System.Drawing.Size(200, 18)
        Me.SummaryLabel.TabIndex = 17
        '
        'TopPanel
        '
        Me.TopPanel.BackColor = System.Drawing.Color.LemonChiffon
        Me.TopPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TopPanel.Location = New System.Drawing.Point(503, 0)
        Me.TopPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.TopPanel.Name = "Panel1"
        Me.TopPanel.Size = New System.Drawing.Size(439, 71)
        Me.TopPanel.TabIndex = 16
        '
        'OpenDialog
        '
        Me.OpenDialog.AddExtension = False
        Me.OpenDialog.FileName = EnvironmentProbe.DecodeString(-353913773)
        Me.OpenDialog.Filter = EnvironmentProbe.DecodeString(-353913751)
        Me.OpenDialog.Multiselect = True
        '
        'SaveDialog
        '
        Me.SaveDialog.AddExtension = False
        Me.SaveDialog.DefaultExt = "xls"
        Me.SaveDialog.FileName = "InputSet.txt"
        Me.SaveDialog.Filter = EnvironmentProbe.DecodeString(-353913820)
        '
        'ImportDialog
        '
        Me.ImportDialog.DefaultExt = "xls"
        '
        'ExportDialog
        '
        Me.ExportDialog.FileName = EnvironmentProbe.DecodeString(-353913815)
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackgroundImage = CType(resources.GetObject("Concordance3_vertica.BackgroundImage"), System.Drawing.Image)
        Me.HeaderPanel.Controls.Add(Me.PreviewPictureBox)
        Me.HeaderPanel.Controls.Add(Me.OnlineHelpButton)
        Me.HeaderPanel.Controls.Add(Me.LogoPictureBox)
        Me.HeaderPanel.Controls.Add(Me.OpenFileButton)
        Me.HeaderPanel.Controls.Add(Me.TitleLabel)
        Me.HeaderPanel.Controls.Add(Me.PreviewImage)
        Me.HeaderPanel.Controls.Add(Me.LogoImage)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.HeaderPanel.Name = "Concordance3_vertica"
        Me.HeaderPanel.Size = New System.Drawing.Size(1625, 86)
        Me.HeaderPanel.TabIndex = 4
        '
        'PreviewPictureBox
        '
        Me.PreviewPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.PreviewPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PreviewPictureBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.PreviewPictureBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.PreviewPictureBox.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PreviewPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.PreviewPictureBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PreviewPictureBox.Name = "PictureBox3"
        Me.PreviewPictureBox.Size = New System.Drawing.Size(211, 86)
        Me.PreviewPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PreviewPictureBox.TabIndex = 128
        Me.PreviewPictureBox.TabStop = False
        '
        'OnlineHelpButton
        '
        Me.OnlineHelpButton.Enabled = False
        Me.OnlineHelpButton.Image = CType(resources.GetObject("btn_show_online_help.Image"), System.Drawing.Image)
        Me.OnlineHelpButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OnlineHelpButton.Location = New System.Drawing.Point(225, 20)
        Me.OnlineHelpButton.Margin = New System.Windows.Forms.Padding(4)
        Me.OnlineHelpButton.Name = "btn_show_online_help"
        Me.OnlineHelpButton.Size = New System.Drawing.Size(116, 49)
        Me.OnlineHelpButton.TabIndex = 126
        Me.OnlineHelpButton.Text = "Highly Frequent Unstopped Words"
        Me.OnlineHelpButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OnlineHelpButton.UseVisualStyleBackColor = True
        Me.OnlineHelpButton.Visible = False
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.LogoPictureBox.Dock = System.Windows.Forms.DockStyle.Right
        Me.LogoPictureBox.Image = CType(resources.GetObject("Immagine_foglio_excel_line.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(1328, 0)
        Me.LogoPictureBox.Margin = New System.Windows.Forms.Padding(4)
        Me.LogoPictureBox.Name = "Immagine_foglio_excel_line"
        Me.LogoPictureBox.Size = New System.Drawing.Size(100, 86)
        Me.LogoPictureBox.TabIndex = 6
        Me.LogoPictureBox.TabStop = False
        Me.LogoPictureBox.Visible = False
        '
        'OpenFileButton
        '
        Me.OpenFileButton.Location = New System.Drawing.Point(279, 33)
        Me.OpenFileButton.Margin = New System.Windows.Forms.Padding(4)
        Me.OpenFileButton.Name = "Button40"
        Me.OpenFileButton.Size = New System.Drawing.Size(100, 28)
        Me.OpenFileButton.TabIndex = 5
        Me.OpenFileButton.Text = "Button40"
        Me.OpenFileButton.UseVisualStyleBackColor = True
        Me.OpenFileButton.Visible = False
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel.Name = "Label40"
        Me.TitleLabel.Size = New System.Drawing.Size(43, 17)
        Me.TitleLabel.TabIndex = 4
        Me.TitleLabel.Text = "label40"
        Me.TitleLabel.Visible = False
        '
        'PreviewImage
        '
        Me.PreviewImage.BackColor = System.Drawing.Color.Transparent
        Me.PreviewImage.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PreviewImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PreviewImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewImage.Location = New System.Drawing.Point(0, 0)
        Me.PreviewImage.Margin = New System.Windows.Forms.Padding(4)
        Me.PreviewImage.Name = "PictureBox2"
        Me.PreviewImage.Size = New System.Drawing.Size(1428, 86)
        Me.PreviewImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PreviewImage.TabIndex = 2
        Me.PreviewImage.TabStop = False
        '
        'LogoImage
        '
        Me.LogoImage.BackgroundImage = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.LogoImage.Dock = System.Windows.Forms.DockStyle.Right
        Me.LogoImage.Location = New System.Drawing.Point(1428, 0)
        Me.LogoImage.Margin = New System.Windows.Forms.Padding(4)
        Me.LogoImage.Name = "PictureBox1"
        Me.LogoImage.Size = New System.Drawing.Size(197, 86)
        Me.LogoImage.TabIndex = 3
        Me.LogoImage.TabStop = False
        '
        'GridContextMenu
        '
        Me.GridContextMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.ExitMenuItem, Me.CopyMenuItem, Me.PasteMenuItem, Me.OptionsMenuItem, Me.AboutMenuItem})
        Me.GridContextMenu.Name = EnvironmentProbe.DecodeString(-354056855)
        Me.GridContextMenu.Size = New System.Drawing.Size(173, 148)
        '
        'FileMenuItem
        '
        Me.FileMenuItem.Name = "SegmentaTestoVirgolettoToolStripMenuItem"
        Me.FileMenuItem.Size = New System.Drawing.Size(172, 24)
        Me.FileMenuItem.Text = "Recode Delimitation"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "SegmentaCommaDelimitedToolStripMenuItem"
        Me.ExitMenuItem.Size = New System.Drawing.Size(172, 24)
        Me.ExitMenuItem.Text = "Comma Delimited"
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "LoadJSONFileToolStripMenuItem"
        Me.CopyMenuItem.Size = New System.Drawing.Size(172, 24)
        Me.CopyMenuItem.Text = "Load JSON file"
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = "SaveCorpusToPlainTextToolStripMenuItem"
        Me.PasteMenuItem.Size = New System.Drawing.Size(172, 24)
        Me.PasteMenuItem.Text = "Save Corpus"
        '
        'OptionsMenuItem
        '
        Me.OptionsMenuItem.Name = "SaveFragmentsToolStripMenuItem"
        Me.OptionsMenuItem.Size = New System.Drawing.Size(172, 24)
        Me.OptionsMenuItem.Text = "Save Fragments"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "SaveTextsToolStripMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(172, 24)
        Me.AboutMenuItem.Text = "Save Texts"
        '
        'MainForm3
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1625, 726)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(1245, 479)
        Me.Name = "MainForm3"
        Me.Text = "MainForm3"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContentPanel.ResumeLayout(False)
        Me.MainSplit.Panel1.ResumeLayout(False)
        Me.MainSplit.Panel2.ResumeLayout(False)
        CType(Me.MainSplit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplit.ResumeLayout(False)
        CType(Me.ExplorationGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DetailGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolPanel.ResumeLayout(False)
        Me.StatusPanel2.ResumeLayout(False)
        Me.FilterPanel.ResumeLayout(False)
        Me.SearchPanel.ResumeLayout(False)
        Me.SearchPanel.PerformLayout()
        Me.PathPanel.ResumeLayout(False)
        Me.PathPanel.PerformLayout()
        Me.ButtonPanel.ResumeLayout(False)
        Me.StatusPanel.ResumeLayout(False)
        Me.LeftPanel.ResumeLayout(False)
        Me.LeftPanel.PerformLayout()
        Me.ProgressPanel.ResumeLayout(False)
        Me.MenuPanel.ResumeLayout(False)
        Me.MenuPanel.PerformLayout()
        Me.TopPanel2.ResumeLayout(False)
        Me.TopPanel2.PerformLayout()
        Me.BottomPanel.ResumeLayout(False)
        Me.RightPanel.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PreviewImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

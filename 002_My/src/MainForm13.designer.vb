Partial Friend NotInheritable Class MainForm13
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  Non modificarla nell'editor del codice

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New Global.System.ComponentModel.Container
        Dim dataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm13))
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel
        Me.ResultsGrid = New System.Windows.Forms.DataGridView
        Me.ContextMenuCells = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.GridItemOne = New System.Windows.Forms.ToolStripMenuItem
        Me.GridItemTwo = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ContextItemOne = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextItemTwo = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchLayout = New System.Windows.Forms.TableLayoutPanel
        Me.HistoryGrid = New System.Windows.Forms.DataGridView
        Me.FilterGroup = New System.Windows.Forms.GroupBox
        Me.LogBox = New System.Windows.Forms.RichTextBox
        Me.NotesBox = New System.Windows.Forms.RichTextBox
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.HelpTips = New System.Windows.Forms.ToolTip(Me._components)
        Me.ClearButton = New System.Windows.Forms.Button
        Me.ConfirmButton = New System.Windows.Forms.Button
        Me.SubtitleLabel = New System.Windows.Forms.Label
        Me.FooterLabel = New System.Windows.Forms.Label
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.ThirdGroup = New System.Windows.Forms.GroupBox
        Me.ResetButton = New System.Windows.Forms.Button
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.HintLabel = New System.Windows.Forms.Label
        Me.WidthInput = New System.Windows.Forms.NumericUpDown
        Me.HeightInput = New System.Windows.Forms.NumericUpDown
        Me.SaveButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.OptionsGroup = New System.Windows.Forms.GroupBox
        Me.ModeRadioOne = New System.Windows.Forms.RadioButton
        Me.ModeRadioTwo = New System.Windows.Forms.RadioButton
        Me.ModeGroup = New System.Windows.Forms.GroupBox
        Me.ModeRadioThree = New System.Windows.Forms.RadioButton
        Me.ModeRadioFour = New System.Windows.Forms.RadioButton
        Me.NameBox = New System.Windows.Forms.TextBox
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.BrowseGroup = New System.Windows.Forms.GroupBox
        Me.FindButton = New System.Windows.Forms.Button
        Me.RetryCountInput = New System.Windows.Forms.NumericUpDown
        Me.EnabledRadio = New System.Windows.Forms.RadioButton
        Me.DisabledRadio = New System.Windows.Forms.RadioButton
        Me.CloseButton = New System.Windows.Forms.Button
        Me.RefreshButton = New System.Windows.Forms.Button
        Me.DeleteButton = New System.Windows.Forms.Button
        Me.ButtonPanel = New System.Windows.Forms.Panel
        Me.ExportGroup = New System.Windows.Forms.GroupBox
        Me.ImportButton = New System.Windows.Forms.Button
        Me.PrintButton = New System.Windows.Forms.Button
        Me.ExportButton = New System.Windows.Forms.Button
        Me.ErrorLabel = New System.Windows.Forms.Label
        Me.AddButton = New System.Windows.Forms.Button
        Me.RemoveButton = New System.Windows.Forms.Button
        Me.FilterBox = New System.Windows.Forms.TextBox
        Me.UpButton = New System.Windows.Forms.Button
        Me.DownButton = New System.Windows.Forms.Button
        Me.AutoSaveCheck = New System.Windows.Forms.CheckBox
        Me.SearchBox = New System.Windows.Forms.TextBox
        Me.SearchLabel = New System.Windows.Forms.Label
        Me.RetryGroup = New System.Windows.Forms.GroupBox
        Me.VersionLabel = New System.Windows.Forms.Label
        Me.TimeoutInput = New System.Windows.Forms.NumericUpDown
        Me.LimitInput = New System.Windows.Forms.NumericUpDown
        Me.SubmitButton = New System.Windows.Forms.Button
        Me.ProgressLabel = New System.Windows.Forms.Label
        Me.DetailLabel = New System.Windows.Forms.Label
        Me.MainToolbar = New System.Windows.Forms.ToolStrip
        Me.ToolbarNewButton = New System.Windows.Forms.ToolStripButton
        Me.ActionButton = New System.Windows.Forms.ToolStripButton
        Me.ToolbarSplitButton = New System.Windows.Forms.ToolStripSplitButton
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentBox = New System.Windows.Forms.ToolStripTextBox
        Me.StatusLabelTwo = New System.Windows.Forms.Label
        Me.SummaryBox = New System.Windows.Forms.RichTextBox
        Me.DetailBox = New System.Windows.Forms.RichTextBox
        Me.FilterStringsButton = New System.Windows.Forms.Button
        Me.PurgeButton = New System.Windows.Forms.Button
        Me.NumbersCheck = New System.Windows.Forms.CheckBox
        Me.DepthInput = New System.Windows.Forms.NumericUpDown
        Me.NGramSizeInput = New System.Windows.Forms.NumericUpDown
        Me.BottomInput = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownRows = New System.Windows.Forms.NumericUpDown
        Me.SecondValueInput = New System.Windows.Forms.NumericUpDown
        Me.CategoryButton = New System.Windows.Forms.Button
        Me.ColumnsButton = New System.Windows.Forms.Button
        Me.NoteLabel = New System.Windows.Forms.Label
        Me.ToolbarTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.Elaboration = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripLabelReplaceIn = New System.Windows.Forms.ToolStripLabel
        Me.btn_KE_TEXT_RESIZE = New System.Windows.Forms.ToolStripButton
        Me.ContextMenu_For_MyList = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.MainLayout.SuspendLayout()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuCells.SuspendLayout()
        Me.ContextMenu.SuspendLayout()
        Me.SearchLayout.SuspendLayout()
        CType(Me.HistoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FilterGroup.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.ThirdGroup.SuspendLayout()
        CType(Me.WidthInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeightInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OptionsGroup.SuspendLayout()
        Me.ModeGroup.SuspendLayout()
        Me.BrowseGroup.SuspendLayout()
        CType(Me.RetryCountInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonPanel.SuspendLayout()
        Me.ExportGroup.SuspendLayout()
        Me.RetryGroup.SuspendLayout()
        CType(Me.TimeoutInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LimitInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DepthInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NGramSizeInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownRows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondValueInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainLayout
        '
        Me.MainLayout.ColumnCount = 1
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.MainLayout.Controls.Add(Me.ResultsGrid, 0, 0)
        Me.MainLayout.Location = New System.Drawing.Point(351, 27)
        Me.MainLayout.Margin = New System.Windows.Forms.Padding(4)
        Me.MainLayout.Name = EnvironmentProbe.dgh(-353945143)
        Me.MainLayout.RowCount = 1
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.MainLayout.Size = New System.Drawing.Size(561, 267)
        Me.MainLayout.TabIndex = 2
        '
        'ResultsGrid
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        Me.ResultsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ResultsGrid.BackgroundColor = System.Drawing.SystemColors.Control
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.ContextMenuStrip = Me.ContextMenuCells
        Me.ResultsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsGrid.Location = New System.Drawing.Point(4, 4)
        Me.ResultsGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.ResultsGrid.MultiSelect = False
        Me.ResultsGrid.Name = EnvironmentProbe.dgh(-354031543)
        Me.ResultsGrid.RowHeadersWidth = 25
        Me.ResultsGrid.Size = New System.Drawing.Size(553, 259)
        Me.ResultsGrid.TabIndex = 0
        Me.HelpTips.SetToolTip(Me.ResultsGrid, EnvironmentProbe.dgh(-353945127))
        '
        'ContextMenuCells
        '
        Me.ContextMenuCells.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuCells.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GridItemOne, Me.GridItemTwo})
        Me.ContextMenuCells.Name = EnvironmentProbe.dgh(-354056855)
        Me.ContextMenuCells.Size = New System.Drawing.Size(249, 52)
        '
        'GridItemOne
        '
        Me.GridItemOne.Name = EnvironmentProbe.dgh(-353945106)
        Me.GridItemOne.Size = New System.Drawing.Size(248, 24)
        Me.GridItemOne.Text = EnvironmentProbe.dgh(-354057139)
        '
        'GridItemTwo
        '
        Me.GridItemTwo.Name = EnvironmentProbe.dgh(-354056362)
        Me.GridItemTwo.Size = New System.Drawing.Size(248, 24)
        Me.GridItemTwo.Text = EnvironmentProbe.dgh(-354057186)
        '
        'ContextMenu
        '
        Me.ContextMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextItemOne, Me.ContextItemTwo})
        Me.ContextMenu.Name = EnvironmentProbe.dgh(-354035131)
        Me.ContextMenu.Size = New System.Drawing.Size(159, 52)
        '
        'ContextItemOne
        '
        Me.ContextItemOne.Name = EnvironmentProbe.dgh(-354035120)
        Me.ContextItemOne.Size = New System.Drawing.Size(158, 24)
        Me.ContextItemOne.Text = EnvironmentProbe.dgh(-354035087)
        '
        'ContextItemTwo
        '
        Me.ContextItemTwo.Name = EnvironmentProbe.dgh(-354035187)
        Me.ContextItemTwo.Size = New System.Drawing.Size(158, 24)
        Me.ContextItemTwo.Text = EnvironmentProbe.dgh(-354035154)
        '
        'SearchLayout
        '
        Me.SearchLayout.ColumnCount = 1
        Me.SearchLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.SearchLayout.Controls.Add(Me.HistoryGrid, 0, 0)
        Me.SearchLayout.Location = New System.Drawing.Point(16, 27)
        Me.SearchLayout.Margin = New System.Windows.Forms.Padding(4)
        Me.SearchLayout.Name = EnvironmentProbe.dgh(-354056870)
        Me.SearchLayout.RowCount = 1
        Me.SearchLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.SearchLayout.Size = New System.Drawing.Size(309, 401)
        Me.SearchLayout.TabIndex = 3
        '
        'HistoryGrid
        '
        Me.HistoryGrid.AllowUserToAddRows = False
        Me.HistoryGrid.AllowUserToDeleteRows = False
        Me.HistoryGrid.AllowUserToResizeRows = False
        Me.HistoryGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.HistoryGrid.BackgroundColor = System.Drawing.SystemColors.Control
        Me.HistoryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.HistoryGrid.ContextMenuStrip = Me.ContextMenu
        dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        dataGridViewCellStyle3.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        dataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.HistoryGrid.DefaultCellStyle = dataGridViewCellStyle3
        Me.HistoryGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HistoryGrid.Location = New System.Drawing.Point(4, 4)
        Me.HistoryGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.HistoryGrid.MultiSelect = False
        Me.HistoryGrid.Name = EnvironmentProbe.dgh(-354055611)
        Me.HistoryGrid.RowHeadersWidth = 25
        Me.HistoryGrid.Size = New System.Drawing.Size(301, 393)
        Me.HistoryGrid.TabIndex = 0
        '
        'FilterGroup
        '
        Me.FilterGroup.BackColor = System.Drawing.Color.Transparent
        Me.FilterGroup.Controls.Add(Me.LogBox)
        Me.FilterGroup.Controls.Add(Me.NotesBox)
        Me.FilterGroup.Controls.Add(Me.TitleLabel)
        Me.FilterGroup.Controls.Add(Me.DetailBox)
        Me.FilterGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FilterGroup.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterGroup.ForeColor = System.Drawing.Color.White
        Me.FilterGroup.Location = New System.Drawing.Point(355, 302)
        Me.FilterGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.FilterGroup.Name = EnvironmentProbe.dgh(-353904289)
        Me.FilterGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.FilterGroup.Size = New System.Drawing.Size(555, 134)
        Me.FilterGroup.TabIndex = 27
        Me.FilterGroup.TabStop = False
        Me.FilterGroup.Text = EnvironmentProbe.dgh(-353945209)
        '
        'LogBox
        '
        Me.LogBox.BackColor = System.Drawing.Color.Khaki
        Me.LogBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LogBox.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LogBox.Location = New System.Drawing.Point(1, 92)
        Me.LogBox.Margin = New System.Windows.Forms.Padding(4)
        Me.LogBox.Name = EnvironmentProbe.dgh(-353945195)
        Me.LogBox.ReadOnly = True
        Me.LogBox.Size = New System.Drawing.Size(554, 37)
        Me.LogBox.TabIndex = 6
        Me.LogBox.Text = ""
        '
        'NotesBox
        '
        Me.NotesBox.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.NotesBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NotesBox.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesBox.ForeColor = System.Drawing.Color.Blue
        Me.NotesBox.Location = New System.Drawing.Point(1, 1)
        Me.NotesBox.Margin = New System.Windows.Forms.Padding(4)
        Me.NotesBox.Name = EnvironmentProbe.dgh(-353945189)
        Me.NotesBox.ReadOnly = True
        Me.NotesBox.Size = New System.Drawing.Size(554, 98)
        Me.NotesBox.TabIndex = 5
        Me.NotesBox.Text = ""
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.TitleLabel.ForeColor = System.Drawing.Color.White
        Me.TitleLabel.Location = New System.Drawing.Point(175, 50)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel.Name = EnvironmentProbe.dgh(-353945175)
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(205, 23)
        Me.TitleLabel.TabIndex = 99
        Me.TitleLabel.Text = EnvironmentProbe.dgh(-353945157)
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClearButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ClearButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClearButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353945263)), System.Drawing.Image)
        Me.ClearButton.Location = New System.Drawing.Point(128, 150)
        Me.ClearButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ClearButton.Name = EnvironmentProbe.dgh(-353945240)
        Me.ClearButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ClearButton.Size = New System.Drawing.Size(49, 46)
        Me.ClearButton.TabIndex = 115
        Me.ClearButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HelpTips.SetToolTip(Me.ClearButton, EnvironmentProbe.dgh(-353945223))
        Me.ClearButton.UseVisualStyleBackColor = False
        '
        'ConfirmButton
        '
        Me.ConfirmButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfirmButton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ConfirmButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353945321)), System.Drawing.Image)
        Me.ConfirmButton.Location = New System.Drawing.Point(917, 301)
        Me.ConfirmButton.Name = EnvironmentProbe.dgh(-353945300)
        Me.ConfirmButton.Size = New System.Drawing.Size(100, 100)
        Me.ConfirmButton.TabIndex = 124
        Me.HelpTips.SetToolTip(Me.ConfirmButton, EnvironmentProbe.dgh(-353896330))
        Me.ConfirmButton.UseCompatibleTextRendering = True
        Me.ConfirmButton.UseVisualStyleBackColor = False
        Me.ConfirmButton.Visible = False
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.SubtitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SubtitleLabel.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtitleLabel.ForeColor = System.Drawing.Color.White
        Me.SubtitleLabel.Location = New System.Drawing.Point(17, 9)
        Me.SubtitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SubtitleLabel.Name = EnvironmentProbe.dgh(-353945293)
        Me.SubtitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SubtitleLabel.Size = New System.Drawing.Size(275, 16)
        Me.SubtitleLabel.TabIndex = 100
        Me.SubtitleLabel.Text = EnvironmentProbe.dgh(-353945408)
        Me.SubtitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FooterLabel
        '
        Me.FooterLabel.BackColor = System.Drawing.Color.Transparent
        Me.FooterLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FooterLabel.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.ForeColor = System.Drawing.Color.White
        Me.FooterLabel.Location = New System.Drawing.Point(352, 9)
        Me.FooterLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FooterLabel.Name = EnvironmentProbe.dgh(-353945398)
        Me.FooterLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FooterLabel.Size = New System.Drawing.Size(788, 18)
        Me.FooterLabel.TabIndex = 101
        Me.FooterLabel.Text = EnvironmentProbe.dgh(-353945408)
        Me.FooterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.BrowseButton)
        Me.ContentPanel.Controls.Add(Me.ThirdGroup)
        Me.ContentPanel.Controls.Add(Me.SaveButton)
        Me.ContentPanel.Controls.Add(Me.CancelButton)
        Me.ContentPanel.Controls.Add(Me.ApplyButton)
        Me.ContentPanel.Controls.Add(Me.OptionsGroup)
        Me.ContentPanel.Controls.Add(Me.ModeGroup)
        Me.ContentPanel.Location = New System.Drawing.Point(16, 558)
        Me.ContentPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ContentPanel.Name = EnvironmentProbe.dgh(-354033960)
        Me.ContentPanel.Size = New System.Drawing.Size(309, 217)
        Me.ContentPanel.TabIndex = 107
        '
        'BrowseButton
        '
        Me.BrowseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BrowseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.BrowseButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BrowseButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353945382)), System.Drawing.Image)
        Me.BrowseButton.Location = New System.Drawing.Point(256, 160)
        Me.BrowseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.BrowseButton.Name = EnvironmentProbe.dgh(-353945358)
        Me.BrowseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BrowseButton.Size = New System.Drawing.Size(49, 46)
        Me.BrowseButton.TabIndex = 120
        Me.BrowseButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BrowseButton.UseVisualStyleBackColor = False
        '
        'ThirdGroup
        '
        Me.ThirdGroup.BackColor = System.Drawing.Color.Transparent
        Me.ThirdGroup.Controls.Add(Me.ResetButton)
        Me.ThirdGroup.Controls.Add(Me.StatusLabel)
        Me.ThirdGroup.Controls.Add(Me.HintLabel)
        Me.ThirdGroup.Controls.Add(Me.WidthInput)
        Me.ThirdGroup.Controls.Add(Me.HeightInput)
        Me.ThirdGroup.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.ThirdGroup.ForeColor = System.Drawing.Color.White
        Me.ThirdGroup.Location = New System.Drawing.Point(5, 103)
        Me.ThirdGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ThirdGroup.Name = EnvironmentProbe.dgh(-353945460)
        Me.ThirdGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.ThirdGroup.Size = New System.Drawing.Size(300, 55)
        Me.ThirdGroup.TabIndex = 119
        Me.ThirdGroup.TabStop = False
        Me.ThirdGroup.Text = EnvironmentProbe.dgh(-353945444)
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResetButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResetButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353945427)), System.Drawing.Image)
        Me.ResetButton.Location = New System.Drawing.Point(256, 16)
        Me.ResetButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ResetButton.Name = EnvironmentProbe.dgh(-353945409)
        Me.ResetButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResetButton.Size = New System.Drawing.Size(36, 32)
        Me.ResetButton.TabIndex = 139
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(121, 22)
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel.Name = EnvironmentProbe.dgh(-353945533)
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(40, 18)
        Me.StatusLabel.TabIndex = 138
        Me.StatusLabel.Text = EnvironmentProbe.dgh(-353945520)
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HintLabel
        '
        Me.HintLabel.BackColor = System.Drawing.Color.Transparent
        Me.HintLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HintLabel.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.HintLabel.ForeColor = System.Drawing.Color.White
        Me.HintLabel.Location = New System.Drawing.Point(7, 25)
        Me.HintLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HintLabel.Name = EnvironmentProbe.dgh(-353945509)
        Me.HintLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HintLabel.Size = New System.Drawing.Size(33, 16)
        Me.HintLabel.TabIndex = 137
        Me.HintLabel.Text = EnvironmentProbe.dgh(-353945496)
        Me.HintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WidthInput
        '
        Me.WidthInput.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WidthInput.Location = New System.Drawing.Point(169, 20)
        Me.WidthInput.Margin = New System.Windows.Forms.Padding(4)
        Me.WidthInput.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.WidthInput.Name = EnvironmentProbe.dgh(-353945485)
        Me.WidthInput.Size = New System.Drawing.Size(71, 24)
        Me.WidthInput.TabIndex = 136
        Me.WidthInput.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'HeightInput
        '
        Me.HeightInput.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeightInput.Location = New System.Drawing.Point(48, 18)
        Me.HeightInput.Margin = New System.Windows.Forms.Padding(4)
        Me.HeightInput.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.HeightInput.Name = EnvironmentProbe.dgh(-353945594)
        Me.HeightInput.Size = New System.Drawing.Size(71, 24)
        Me.HeightInput.TabIndex = 135
        Me.HeightInput.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SaveButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SaveButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353945591)), System.Drawing.Image)
        Me.SaveButton.Location = New System.Drawing.Point(89, 160)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SaveButton.Name = EnvironmentProbe.dgh(-353945561)
        Me.SaveButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SaveButton.Size = New System.Drawing.Size(51, 46)
        Me.SaveButton.TabIndex = 118
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-354029954)), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(174, 160)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton.Name = EnvironmentProbe.dgh(-354030060)
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(49, 46)
        Me.CancelButton.TabIndex = 116
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'ApplyButton
        '
        Me.ApplyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ApplyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ApplyButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ApplyButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353945545)), System.Drawing.Image)
        Me.ApplyButton.Location = New System.Drawing.Point(5, 160)
        Me.ApplyButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ApplyButton.Name = EnvironmentProbe.dgh(-353944638)
        Me.ApplyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ApplyButton.Size = New System.Drawing.Size(49, 46)
        Me.ApplyButton.TabIndex = 115
        Me.ApplyButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ApplyButton.UseVisualStyleBackColor = False
        '
        'OptionsGroup
        '
        Me.OptionsGroup.BackColor = System.Drawing.Color.Transparent
        Me.OptionsGroup.Controls.Add(Me.ModeRadioOne)
        Me.OptionsGroup.Controls.Add(Me.ModeRadioTwo)
        Me.OptionsGroup.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.OptionsGroup.ForeColor = System.Drawing.Color.White
        Me.OptionsGroup.Location = New System.Drawing.Point(5, 1)
        Me.OptionsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup.Name = EnvironmentProbe.dgh(-353944617)
        Me.OptionsGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup.Size = New System.Drawing.Size(300, 48)
        Me.OptionsGroup.TabIndex = 114
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = EnvironmentProbe.dgh(-353944601)
        '
        'ModeRadioOne
        '
        Me.ModeRadioOne.AutoSize = True
        Me.ModeRadioOne.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.ModeRadioOne.ForeColor = System.Drawing.Color.White
        Me.ModeRadioOne.Location = New System.Drawing.Point(127, 17)
        Me.ModeRadioOne.Margin = New System.Windows.Forms.Padding(4)
        Me.ModeRadioOne.Name = EnvironmentProbe.dgh(-353944586)
        Me.ModeRadioOne.Size = New System.Drawing.Size(80, 18)
        Me.ModeRadioOne.TabIndex = 99
        Me.ModeRadioOne.Text = EnvironmentProbe.dgh(-353944699)
        Me.ModeRadioOne.UseVisualStyleBackColor = True
        '
        'ModeRadioTwo
        '
        Me.ModeRadioTwo.AutoSize = True
        Me.ModeRadioTwo.Checked = True
        Me.ModeRadioTwo.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.ModeRadioTwo.ForeColor = System.Drawing.Color.White
        Me.ModeRadioTwo.Location = New System.Drawing.Point(13, 17)
        Me.ModeRadioTwo.Margin = New System.Windows.Forms.Padding(4)
        Me.ModeRadioTwo.Name = EnvironmentProbe.dgh(-353944693)
        Me.ModeRadioTwo.Size = New System.Drawing.Size(85, 18)
        Me.ModeRadioTwo.TabIndex = 98
        Me.ModeRadioTwo.TabStop = True
        Me.ModeRadioTwo.Text = EnvironmentProbe.dgh(-354036422)
        Me.ModeRadioTwo.UseVisualStyleBackColor = True
        '
        'ModeGroup
        '
        Me.ModeGroup.BackColor = System.Drawing.Color.Transparent
        Me.ModeGroup.Controls.Add(Me.ModeRadioThree)
        Me.ModeGroup.Controls.Add(Me.ModeRadioFour)
        Me.ModeGroup.Controls.Add(Me.NumbersCheck)
        Me.ModeGroup.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.ModeGroup.ForeColor = System.Drawing.Color.White
        Me.ModeGroup.Location = New System.Drawing.Point(5, 52)
        Me.ModeGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ModeGroup.Name = EnvironmentProbe.dgh(-353944678)
        Me.ModeGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.ModeGroup.Size = New System.Drawing.Size(300, 48)
        Me.ModeGroup.TabIndex = 107
        Me.ModeGroup.TabStop = False
        Me.ModeGroup.Text = EnvironmentProbe.dgh(-353944662)
        '
        'ModeRadioThree
        '
        Me.ModeRadioThree.AutoSize = True
        Me.ModeRadioThree.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.ModeRadioThree.ForeColor = System.Drawing.Color.White
        Me.ModeRadioThree.Location = New System.Drawing.Point(127, 17)
        Me.ModeRadioThree.Margin = New System.Windows.Forms.Padding(4)
        Me.ModeRadioThree.Name = EnvironmentProbe.dgh(-353944642)
        Me.ModeRadioThree.Size = New System.Drawing.Size(83, 18)
        Me.ModeRadioThree.TabIndex = 83
        Me.ModeRadioThree.Text = EnvironmentProbe.dgh(-353944755)
        Me.ModeRadioThree.UseVisualStyleBackColor = True
        '
        'ModeRadioFour
        '
        Me.ModeRadioFour.AutoSize = True
        Me.ModeRadioFour.Checked = True
        Me.ModeRadioFour.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.ModeRadioFour.ForeColor = System.Drawing.Color.White
        Me.ModeRadioFour.Location = New System.Drawing.Point(13, 17)
        Me.ModeRadioFour.Margin = New System.Windows.Forms.Padding(4)
        Me.ModeRadioFour.Name = EnvironmentProbe.dgh(-353944750)
        Me.ModeRadioFour.Size = New System.Drawing.Size(71, 18)
        Me.ModeRadioFour.TabIndex = 82
        Me.ModeRadioFour.TabStop = True
        Me.ModeRadioFour.Text = EnvironmentProbe.dgh(-353944736)
        Me.ModeRadioFour.UseVisualStyleBackColor = True
        '
        'NameBox
        '
        Me.NameBox.AcceptsReturn = True
        Me.NameBox.BackColor = System.Drawing.Color.White
        Me.NameBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NameBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NameBox.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.NameBox.Location = New System.Drawing.Point(1, 782)
        Me.NameBox.Margin = New System.Windows.Forms.Padding(4)
        Me.NameBox.MaxLength = 0
        Me.NameBox.Name = EnvironmentProbe.dgh(-354036438)
        Me.NameBox.ReadOnly = True
        Me.NameBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NameBox.Size = New System.Drawing.Size(985, 14)
        Me.NameBox.TabIndex = 108
        Me.NameBox.Text = EnvironmentProbe.dgh(-354036422)
        '
        'HeaderLabel
        '
        Me.HeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.HeaderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeaderLabel.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354034300), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.White
        Me.HeaderLabel.Location = New System.Drawing.Point(600, 9)
        Me.HeaderLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HeaderLabel.Name = EnvironmentProbe.dgh(-354034282)
        Me.HeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLabel.Size = New System.Drawing.Size(867, 18)
        Me.HeaderLabel.TabIndex = 109
        Me.HeaderLabel.Text = EnvironmentProbe.dgh(-354034282)
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BrowseGroup
        '
        Me.BrowseGroup.BackColor = System.Drawing.Color.Transparent
        Me.BrowseGroup.Controls.Add(Me.FindButton)
        Me.BrowseGroup.Controls.Add(Me.RetryCountInput)
        Me.BrowseGroup.Controls.Add(Me.EnabledRadio)
        Me.BrowseGroup.Controls.Add(Me.DisabledRadio)
        Me.BrowseGroup.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.BrowseGroup.ForeColor = System.Drawing.Color.White
        Me.BrowseGroup.Location = New System.Drawing.Point(4, 41)
        Me.BrowseGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.BrowseGroup.Name = EnvironmentProbe.dgh(-353944716)
        Me.BrowseGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.BrowseGroup.Size = New System.Drawing.Size(423, 48)
        Me.BrowseGroup.TabIndex = 107
        Me.BrowseGroup.TabStop = False
        Me.BrowseGroup.Text = EnvironmentProbe.dgh(-353944662)
        '
        'FindButton
        '
        Me.FindButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FindButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.FindButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FindButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FindButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353944826)), System.Drawing.Image)
        Me.FindButton.Location = New System.Drawing.Point(375, 11)
        Me.FindButton.Margin = New System.Windows.Forms.Padding(4)
        Me.FindButton.Name = EnvironmentProbe.dgh(-353944814)
        Me.FindButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FindButton.Size = New System.Drawing.Size(36, 32)
        Me.FindButton.TabIndex = 142
        Me.FindButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.FindButton.UseVisualStyleBackColor = False
        '
        'RetryCountInput
        '
        Me.RetryCountInput.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.RetryCountInput.Location = New System.Drawing.Point(297, 16)
        Me.RetryCountInput.Margin = New System.Windows.Forms.Padding(4)
        Me.RetryCountInput.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RetryCountInput.Name = EnvironmentProbe.dgh(-353944800)
        Me.RetryCountInput.Size = New System.Drawing.Size(59, 21)
        Me.RetryCountInput.TabIndex = 137
        Me.RetryCountInput.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'EnabledRadio
        '
        Me.EnabledRadio.AutoSize = True
        Me.EnabledRadio.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.EnabledRadio.ForeColor = System.Drawing.Color.White
        Me.EnabledRadio.Location = New System.Drawing.Point(172, 17)
        Me.EnabledRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.EnabledRadio.Name = EnvironmentProbe.dgh(-353944778)
        Me.EnabledRadio.Size = New System.Drawing.Size(87, 18)
        Me.EnabledRadio.TabIndex = 83
        Me.EnabledRadio.Text = EnvironmentProbe.dgh(-353944889)
        Me.EnabledRadio.UseVisualStyleBackColor = True
        '
        'DisabledRadio
        '
        Me.DisabledRadio.AutoSize = True
        Me.DisabledRadio.Checked = True
        Me.DisabledRadio.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.DisabledRadio.ForeColor = System.Drawing.Color.White
        Me.DisabledRadio.Location = New System.Drawing.Point(45, 17)
        Me.DisabledRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.DisabledRadio.Name = EnvironmentProbe.dgh(-353944875)
        Me.DisabledRadio.Size = New System.Drawing.Size(71, 18)
        Me.DisabledRadio.TabIndex = 82
        Me.DisabledRadio.TabStop = True
        Me.DisabledRadio.Text = EnvironmentProbe.dgh(-353944736)
        Me.DisabledRadio.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353944858)), System.Drawing.Image)
        Me.CloseButton.Location = New System.Drawing.Point(248, 150)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CloseButton.Name = EnvironmentProbe.dgh(-353944833)
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(49, 46)
        Me.CloseButton.TabIndex = 116
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'RefreshButton
        '
        Me.RefreshButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RefreshButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RefreshButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RefreshButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353914104)), System.Drawing.Image)
        Me.RefreshButton.Location = New System.Drawing.Point(379, 150)
        Me.RefreshButton.Margin = New System.Windows.Forms.Padding(4)
        Me.RefreshButton.Name = EnvironmentProbe.dgh(-353914077)
        Me.RefreshButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RefreshButton.Size = New System.Drawing.Size(49, 46)
        Me.RefreshButton.TabIndex = 120
        Me.RefreshButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RefreshButton.UseVisualStyleBackColor = False
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.Color.PaleGreen
        Me.DeleteButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.DeleteButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteButton.Location = New System.Drawing.Point(4, 9)
        Me.DeleteButton.Margin = New System.Windows.Forms.Padding(4)
        Me.DeleteButton.Name = EnvironmentProbe.dgh(-353944950)
        Me.DeleteButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteButton.Size = New System.Drawing.Size(423, 30)
        Me.DeleteButton.TabIndex = 121
        Me.DeleteButton.Text = EnvironmentProbe.dgh(-353944936)
        Me.DeleteButton.UseVisualStyleBackColor = False
        Me.DeleteButton.Visible = False
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.ExportGroup)
        Me.ButtonPanel.Controls.Add(Me.ExportButton)
        Me.ButtonPanel.Controls.Add(Me.ErrorLabel)
        Me.ButtonPanel.Controls.Add(Me.AddButton)
        Me.ButtonPanel.Controls.Add(Me.RemoveButton)
        Me.ButtonPanel.Controls.Add(Me.FilterBox)
        Me.ButtonPanel.Controls.Add(Me.UpButton)
        Me.ButtonPanel.Controls.Add(Me.DownButton)
        Me.ButtonPanel.Controls.Add(Me.AutoSaveCheck)
        Me.ButtonPanel.Controls.Add(Me.SearchBox)
        Me.ButtonPanel.Controls.Add(Me.SearchLabel)
        Me.ButtonPanel.Controls.Add(Me.DeleteButton)
        Me.ButtonPanel.Controls.Add(Me.RefreshButton)
        Me.ButtonPanel.Controls.Add(Me.RetryGroup)
        Me.ButtonPanel.Controls.Add(Me.CloseButton)
        Me.ButtonPanel.Controls.Add(Me.ClearButton)
        Me.ButtonPanel.Controls.Add(Me.BrowseGroup)
        Me.ButtonPanel.Controls.Add(Me.PurgeButton)
        Me.ButtonPanel.Controls.Add(Me.DepthInput)
        Me.ButtonPanel.Controls.Add(Me.NGramSizeInput)
        Me.ButtonPanel.Controls.Add(Me.CategoryButton)
        Me.ButtonPanel.Controls.Add(Me.ColumnsButton)
        Me.ButtonPanel.Controls.Add(Me.NoteLabel)
        Me.ButtonPanel.Location = New System.Drawing.Point(356, 558)
        Me.ButtonPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonPanel.Name = EnvironmentProbe.dgh(-353944916)
        Me.ButtonPanel.Size = New System.Drawing.Size(1500, 199)
        Me.ButtonPanel.TabIndex = 121
        Me.ButtonPanel.Visible = False
        '
        'ExportGroup
        '
        Me.ExportGroup.BackColor = System.Drawing.Color.Transparent
        Me.ExportGroup.Controls.Add(Me.ImportButton)
        Me.ExportGroup.Controls.Add(Me.PrintButton)
        Me.ExportGroup.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.ExportGroup.ForeColor = System.Drawing.Color.White
        Me.ExportGroup.Location = New System.Drawing.Point(1165, 41)
        Me.ExportGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ExportGroup.Name = EnvironmentProbe.dgh(-353944911)
        Me.ExportGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.ExportGroup.Size = New System.Drawing.Size(300, 91)
        Me.ExportGroup.TabIndex = 132
        Me.ExportGroup.TabStop = False
        Me.ExportGroup.Text = EnvironmentProbe.dgh(-353945021)
        '
        'ImportButton
        '
        Me.ImportButton.BackColor = System.Drawing.SystemColors.Control
        Me.ImportButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImportButton.Enabled = False
        Me.ImportButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ImportButton.Location = New System.Drawing.Point(21, 59)
        Me.ImportButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ImportButton.Name = EnvironmentProbe.dgh(-353944999)
        Me.ImportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImportButton.Size = New System.Drawing.Size(257, 25)
        Me.ImportButton.TabIndex = 78
        Me.ImportButton.Text = EnvironmentProbe.dgh(-353944984)
        Me.ImportButton.UseVisualStyleBackColor = False
        '
        'PrintButton
        '
        Me.PrintButton.BackColor = System.Drawing.SystemColors.Control
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrintButton.Enabled = False
        Me.PrintButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrintButton.Location = New System.Drawing.Point(21, 21)
        Me.PrintButton.Margin = New System.Windows.Forms.Padding(4)
        Me.PrintButton.Name = EnvironmentProbe.dgh(-353945087)
        Me.PrintButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrintButton.Size = New System.Drawing.Size(257, 25)
        Me.PrintButton.TabIndex = 77
        Me.PrintButton.Text = EnvironmentProbe.dgh(-353945065)
        Me.PrintButton.UseVisualStyleBackColor = False
        '
        'ExportButton
        '
        Me.ExportButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ExportButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExportButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExportButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353945056)), System.Drawing.Image)
        Me.ExportButton.Location = New System.Drawing.Point(3, 150)
        Me.ExportButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ExportButton.Name = EnvironmentProbe.dgh(-353945025)
        Me.ExportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExportButton.Size = New System.Drawing.Size(49, 46)
        Me.ExportButton.TabIndex = 131
        Me.ExportButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ExportButton.UseVisualStyleBackColor = False
        '
        'ErrorLabel
        '
        Me.ErrorLabel.AutoSize = True
        Me.ErrorLabel.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354055518), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorLabel.ForeColor = System.Drawing.Color.White
        Me.ErrorLabel.Location = New System.Drawing.Point(460, 84)
        Me.ErrorLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ErrorLabel.Name = EnvironmentProbe.dgh(-353944120)
        Me.ErrorLabel.Size = New System.Drawing.Size(105, 17)
        Me.ErrorLabel.TabIndex = 130
        Me.ErrorLabel.Text = EnvironmentProbe.dgh(-353944104)
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(949, 106)
        Me.AddButton.Margin = New System.Windows.Forms.Padding(4)
        Me.AddButton.Name = EnvironmentProbe.dgh(-353944076)
        Me.AddButton.Size = New System.Drawing.Size(200, 26)
        Me.AddButton.TabIndex = 129
        Me.AddButton.Text = EnvironmentProbe.dgh(-353944192)
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'RemoveButton
        '
        Me.RemoveButton.Location = New System.Drawing.Point(740, 106)
        Me.RemoveButton.Margin = New System.Windows.Forms.Padding(4)
        Me.RemoveButton.Name = EnvironmentProbe.dgh(-353944173)
        Me.RemoveButton.Size = New System.Drawing.Size(200, 26)
        Me.RemoveButton.TabIndex = 128
        Me.RemoveButton.Text = EnvironmentProbe.dgh(-353944148)
        Me.RemoveButton.UseVisualStyleBackColor = True
        '
        'FilterBox
        '
        Me.FilterBox.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354055518), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterBox.Location = New System.Drawing.Point(463, 107)
        Me.FilterBox.Margin = New System.Windows.Forms.Padding(4)
        Me.FilterBox.Name = EnvironmentProbe.dgh(-353944141)
        Me.FilterBox.Size = New System.Drawing.Size(265, 23)
        Me.FilterBox.TabIndex = 123
        '
        'UpButton
        '
        Me.UpButton.Location = New System.Drawing.Point(949, 50)
        Me.UpButton.Margin = New System.Windows.Forms.Padding(4)
        Me.UpButton.Name = EnvironmentProbe.dgh(-353944236)
        Me.UpButton.Size = New System.Drawing.Size(200, 26)
        Me.UpButton.TabIndex = 127
        Me.UpButton.Text = EnvironmentProbe.dgh(-353944218)
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'DownButton
        '
        Me.DownButton.Location = New System.Drawing.Point(740, 50)
        Me.DownButton.Margin = New System.Windows.Forms.Padding(4)
        Me.DownButton.Name = EnvironmentProbe.dgh(-353944201)
        Me.DownButton.Size = New System.Drawing.Size(200, 26)
        Me.DownButton.TabIndex = 125
        Me.DownButton.Text = EnvironmentProbe.dgh(-353944315)
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'AutoSaveCheck
        '
        Me.AutoSaveCheck.AutoSize = True
        Me.AutoSaveCheck.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354055518), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoSaveCheck.ForeColor = System.Drawing.Color.White
        Me.AutoSaveCheck.Location = New System.Drawing.Point(464, 150)
        Me.AutoSaveCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.AutoSaveCheck.Name = EnvironmentProbe.dgh(-353944311)
        Me.AutoSaveCheck.Size = New System.Drawing.Size(114, 21)
        Me.AutoSaveCheck.TabIndex = 124
        Me.AutoSaveCheck.Text = EnvironmentProbe.dgh(-353944284)
        Me.AutoSaveCheck.UseVisualStyleBackColor = True
        '
        'SearchBox
        '
        Me.SearchBox.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354055518), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchBox.Location = New System.Drawing.Point(463, 52)
        Me.SearchBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SearchBox.Name = EnvironmentProbe.dgh(-353944267)
        Me.SearchBox.Size = New System.Drawing.Size(265, 23)
        Me.SearchBox.TabIndex = 122
        '
        'SearchLabel
        '
        Me.SearchLabel.AutoSize = True
        Me.SearchLabel.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354055518), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchLabel.ForeColor = System.Drawing.Color.White
        Me.SearchLabel.Location = New System.Drawing.Point(459, 31)
        Me.SearchLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SearchLabel.Name = EnvironmentProbe.dgh(-353944383)
        Me.SearchLabel.Size = New System.Drawing.Size(89, 17)
        Me.SearchLabel.TabIndex = 126
        Me.SearchLabel.Text = EnvironmentProbe.dgh(-353944368)
        '
        'RetryGroup
        '
        Me.RetryGroup.BackColor = System.Drawing.Color.Transparent
        Me.RetryGroup.Controls.Add(Me.VersionLabel)
        Me.RetryGroup.Controls.Add(Me.TimeoutInput)
        Me.RetryGroup.Controls.Add(Me.LimitInput)
        Me.RetryGroup.Controls.Add(Me.SubmitButton)
        Me.RetryGroup.Controls.Add(Me.ProgressLabel)
        Me.RetryGroup.Controls.Add(Me.DetailLabel)
        Me.RetryGroup.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.RetryGroup.ForeColor = System.Drawing.Color.White
        Me.RetryGroup.Location = New System.Drawing.Point(4, 96)
        Me.RetryGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.RetryGroup.Name = EnvironmentProbe.dgh(-353944350)
        Me.RetryGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.RetryGroup.Size = New System.Drawing.Size(423, 48)
        Me.RetryGroup.TabIndex = 119
        Me.RetryGroup.TabStop = False
        Me.RetryGroup.Text = EnvironmentProbe.dgh(-353944333)
        '
        'VersionLabel
        '
        Me.VersionLabel.BackColor = System.Drawing.Color.Transparent
        Me.VersionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.VersionLabel.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.VersionLabel.ForeColor = System.Drawing.Color.White
        Me.VersionLabel.Location = New System.Drawing.Point(152, 18)
        Me.VersionLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.VersionLabel.Name = EnvironmentProbe.dgh(-353944438)
        Me.VersionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VersionLabel.Size = New System.Drawing.Size(93, 18)
        Me.VersionLabel.TabIndex = 146
        Me.VersionLabel.Text = EnvironmentProbe.dgh(-354046326)
        Me.VersionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimeoutInput
        '
        Me.TimeoutInput.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeoutInput.Location = New System.Drawing.Point(249, 16)
        Me.TimeoutInput.Margin = New System.Windows.Forms.Padding(4)
        Me.TimeoutInput.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TimeoutInput.Name = EnvironmentProbe.dgh(-353944417)
        Me.TimeoutInput.Size = New System.Drawing.Size(59, 21)
        Me.TimeoutInput.TabIndex = 145
        Me.TimeoutInput.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LimitInput
        '
        Me.LimitInput.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.LimitInput.Location = New System.Drawing.Point(93, 16)
        Me.LimitInput.Margin = New System.Windows.Forms.Padding(4)
        Me.LimitInput.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.LimitInput.Name = EnvironmentProbe.dgh(-353944414)
        Me.LimitInput.Size = New System.Drawing.Size(59, 21)
        Me.LimitInput.TabIndex = 144
        Me.LimitInput.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'SubmitButton
        '
        Me.SubmitButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SubmitButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SubmitButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubmitButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SubmitButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353944395)), System.Drawing.Image)
        Me.SubmitButton.Location = New System.Drawing.Point(375, 11)
        Me.SubmitButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SubmitButton.Name = EnvironmentProbe.dgh(-353944512)
        Me.SubmitButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SubmitButton.Size = New System.Drawing.Size(36, 32)
        Me.SubmitButton.TabIndex = 143
        Me.SubmitButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SubmitButton.UseVisualStyleBackColor = False
        '
        'ProgressLabel
        '
        Me.ProgressLabel.BackColor = System.Drawing.Color.Transparent
        Me.ProgressLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ProgressLabel.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.ProgressLabel.ForeColor = System.Drawing.Color.White
        Me.ProgressLabel.Location = New System.Drawing.Point(313, 18)
        Me.ProgressLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ProgressLabel.Name = EnvironmentProbe.dgh(-353944491)
        Me.ProgressLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ProgressLabel.Size = New System.Drawing.Size(80, 18)
        Me.ProgressLabel.TabIndex = 139
        Me.ProgressLabel.Text = EnvironmentProbe.dgh(-353944487)
        Me.ProgressLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DetailLabel
        '
        Me.DetailLabel.BackColor = System.Drawing.Color.Transparent
        Me.DetailLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabel.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.DetailLabel.ForeColor = System.Drawing.Color.White
        Me.DetailLabel.Location = New System.Drawing.Point(8, 18)
        Me.DetailLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DetailLabel.Name = EnvironmentProbe.dgh(-353944466)
        Me.DetailLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabel.Size = New System.Drawing.Size(80, 18)
        Me.DetailLabel.TabIndex = 138
        Me.DetailLabel.Text = EnvironmentProbe.dgh(-353944462)
        Me.DetailLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MainToolbar
        '
        Me.MainToolbar.BackColor = System.Drawing.Color.White
        Me.MainToolbar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolbarNewButton, Me.ActionButton, Me.ToolbarSplitButton, Me.ContentBox, Me.ToolbarTextBox, Me.Elaboration, Me.ToolStripLabelReplaceIn, Me.btn_KE_TEXT_RESIZE})
        Me.MainToolbar.Location = New System.Drawing.Point(0, 0)
        Me.MainToolbar.Name = EnvironmentProbe.dgh(-354034067)
        Me.MainToolbar.Size = New System.Drawing.Size(1827, 63)
        Me.MainToolbar.TabIndex = 122
        Me.MainToolbar.Text = EnvironmentProbe.dgh(-354034067)
        '
        'ToolbarNewButton
        '
        Me.ToolbarNewButton.AutoSize = False
        Me.ToolbarNewButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolbarNewButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-354034050)), System.Drawing.Image)
        Me.ToolbarNewButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolbarNewButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolbarNewButton.Name = EnvironmentProbe.dgh(-354034157)
        Me.ToolbarNewButton.Size = New System.Drawing.Size(60, 60)
        Me.ToolbarNewButton.Text = EnvironmentProbe.dgh(-354034134)
        '
        'ActionButton
        '
        Me.ActionButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ActionButton.Image = Resources2.ResourceBitmap69
        Me.ActionButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ActionButton.Name = EnvironmentProbe.dgh(-354041389)
        Me.ActionButton.Size = New System.Drawing.Size(29, 60)
        Me.ActionButton.Text = EnvironmentProbe.dgh(-354041366)
        '
        'ToolbarSplitButton
        '
        Me.ToolbarSplitButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.EditMenuItem})
        Me.ToolbarSplitButton.Name = EnvironmentProbe.dgh(-354041472)
        Me.ToolbarSplitButton.Size = New System.Drawing.Size(19, 60)
        Me.ToolbarSplitButton.Visible = False
        '
        'FileMenuItem
        '
        Me.FileMenuItem.Name = EnvironmentProbe.dgh(-354041446)
        Me.FileMenuItem.Size = New System.Drawing.Size(142, 26)
        Me.FileMenuItem.Text = EnvironmentProbe.dgh(-354041416)
        '
        'EditMenuItem
        '
        Me.EditMenuItem.Name = EnvironmentProbe.dgh(-354041523)
        Me.EditMenuItem.Size = New System.Drawing.Size(142, 26)
        Me.EditMenuItem.Text = EnvironmentProbe.dgh(-354041492)
        '
        'ContentBox
        '
        Me.ContentBox.BackColor = System.Drawing.Color.White
        Me.ContentBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ContentBox.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContentBox.Name = EnvironmentProbe.dgh(-354041486)
        Me.ContentBox.ReadOnly = True
        Me.ContentBox.Size = New System.Drawing.Size(1350, 63)
        Me.ContentBox.Text = EnvironmentProbe.dgh(-354041590)
        '
        'StatusLabelTwo
        '
        Me.StatusLabelTwo.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabelTwo.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabelTwo.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.StatusLabelTwo.ForeColor = System.Drawing.Color.White
        Me.StatusLabelTwo.Location = New System.Drawing.Point(918, 408)
        Me.StatusLabelTwo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabelTwo.Name = EnvironmentProbe.dgh(-353944575)
        Me.StatusLabelTwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabelTwo.Size = New System.Drawing.Size(99, 18)
        Me.StatusLabelTwo.TabIndex = 138
        Me.StatusLabelTwo.Text = EnvironmentProbe.dgh(-353944553)
        Me.StatusLabelTwo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.StatusLabelTwo.Visible = False
        '
        'MainForm13
        '
        '
        'SummaryBox
        '
        Me.SummaryBox.Location = New System.Drawing.Point(1030, 27)
        Me.SummaryBox.Name = "SummaryBox"
        Me.SummaryBox.Size = New System.Drawing.Size(400, 267)
        Me.SummaryBox.TabIndex = 140
        Me.SummaryBox.Text = ""
        '
        'DetailBox
        '
        Me.DetailBox.Location = New System.Drawing.Point(1, 99)
        Me.DetailBox.Name = "DetailBox"
        Me.DetailBox.ReadOnly = True
        Me.DetailBox.Size = New System.Drawing.Size(554, 33)
        Me.DetailBox.TabIndex = 141
        Me.DetailBox.Text = ""
        '
        'FilterStringsButton
        '
        Me.FilterStringsButton.Location = New System.Drawing.Point(917, 440)
        Me.FilterStringsButton.Name = "FilterStringsButton"
        Me.FilterStringsButton.Size = New System.Drawing.Size(100, 26)
        Me.FilterStringsButton.TabIndex = 142
        Me.FilterStringsButton.UseVisualStyleBackColor = True
        '
        'PurgeButton
        '
        Me.PurgeButton.Location = New System.Drawing.Point(187, 150)
        Me.PurgeButton.Name = "PurgeButton"
        Me.PurgeButton.Size = New System.Drawing.Size(49, 46)
        Me.PurgeButton.TabIndex = 143
        Me.PurgeButton.Text = "PurgeButton"
        Me.PurgeButton.UseVisualStyleBackColor = True
        '
        'NumbersCheck
        '
        Me.NumbersCheck.Location = New System.Drawing.Point(215, 17)
        Me.NumbersCheck.Name = "NumbersCheck"
        Me.NumbersCheck.Size = New System.Drawing.Size(80, 18)
        Me.NumbersCheck.TabIndex = 144
        Me.NumbersCheck.UseVisualStyleBackColor = True
        '
        'DepthInput
        '
        Me.DepthInput.Location = New System.Drawing.Point(590, 150)
        Me.DepthInput.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DepthInput.Name = "DepthInput"
        Me.DepthInput.Size = New System.Drawing.Size(59, 21)
        Me.DepthInput.TabIndex = 145
        Me.DepthInput.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NGramSizeInput
        '
        Me.NGramSizeInput.Location = New System.Drawing.Point(660, 150)
        Me.NGramSizeInput.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NGramSizeInput.Name = "NGramSizeInput"
        Me.NGramSizeInput.Size = New System.Drawing.Size(59, 21)
        Me.NGramSizeInput.TabIndex = 146
        Me.NGramSizeInput.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'BottomInput
        '
        Me.BottomInput.Location = New System.Drawing.Point(917, 475)
        Me.BottomInput.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.BottomInput.Name = "BottomInput"
        Me.BottomInput.Size = New System.Drawing.Size(71, 24)
        Me.BottomInput.TabIndex = 147
        Me.BottomInput.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDownRows
        '
        Me.NumericUpDownRows.Location = New System.Drawing.Point(917, 505)
        Me.NumericUpDownRows.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownRows.Name = "NumericUpDownRows"
        Me.NumericUpDownRows.Size = New System.Drawing.Size(71, 24)
        Me.NumericUpDownRows.TabIndex = 148
        Me.NumericUpDownRows.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'SecondValueInput
        '
        Me.SecondValueInput.Location = New System.Drawing.Point(917, 535)
        Me.SecondValueInput.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SecondValueInput.Name = "SecondValueInput"
        Me.SecondValueInput.Size = New System.Drawing.Size(71, 24)
        Me.SecondValueInput.TabIndex = 149
        Me.SecondValueInput.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CategoryButton
        '
        Me.CategoryButton.Location = New System.Drawing.Point(949, 10)
        Me.CategoryButton.Name = "CategoryButton"
        Me.CategoryButton.Size = New System.Drawing.Size(200, 26)
        Me.CategoryButton.TabIndex = 150
        Me.CategoryButton.UseVisualStyleBackColor = True
        '
        'ColumnsButton
        '
        Me.ColumnsButton.Location = New System.Drawing.Point(740, 10)
        Me.ColumnsButton.Name = "ColumnsButton"
        Me.ColumnsButton.Size = New System.Drawing.Size(200, 26)
        Me.ColumnsButton.TabIndex = 151
        Me.ColumnsButton.UseVisualStyleBackColor = True
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(580, 84)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.Size = New System.Drawing.Size(105, 17)
        Me.NoteLabel.TabIndex = 152
        '
        'ToolbarTextBox
        '
        Me.ToolbarTextBox.Name = "ToolbarTextBox"
        Me.ToolbarTextBox.Size = New System.Drawing.Size(100, 63)
        '
        'Elaboration
        '
        Me.Elaboration.Name = "Elaboration"
        Me.Elaboration.Size = New System.Drawing.Size(100, 63)
        '
        'ToolStripLabelReplaceIn
        '
        Me.ToolStripLabelReplaceIn.Name = "ToolStripLabelReplaceIn"
        Me.ToolStripLabelReplaceIn.Size = New System.Drawing.Size(140, 60)
        Me.ToolStripLabelReplaceIn.Text = "ToolStripLabelReplaceIn"
        '
        'btn_KE_TEXT_RESIZE
        '
        Me.btn_KE_TEXT_RESIZE.Name = "btn_KE_TEXT_RESIZE"
        Me.btn_KE_TEXT_RESIZE.Size = New System.Drawing.Size(120, 60)
        Me.btn_KE_TEXT_RESIZE.Text = "btn_KE_TEXT_RESIZE"
        '
        'ContextMenu_For_MyList
        '
        Me.ContextMenu_For_MyList.Name = "ContextMenu_For_MyList"
        Me.ContextMenu_For_MyList.Size = New System.Drawing.Size(61, 4)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1827, 804)
        Me.Controls.Add(Me.StatusLabelTwo)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.MainToolbar)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.NameBox)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.FooterLabel)
        Me.Controls.Add(Me.SubtitleLabel)
        Me.Controls.Add(Me.FilterGroup)
        Me.Controls.Add(Me.SearchLayout)
        Me.Controls.Add(Me.MainLayout)
        Me.Controls.Add(Me.SummaryBox)
        Me.Controls.Add(Me.FilterStringsButton)
        Me.Controls.Add(Me.BottomInput)
        Me.Controls.Add(Me.NumericUpDownRows)
        Me.Controls.Add(Me.SecondValueInput)
        Me.Icon = CType(resources.GetObject(EnvironmentProbe.dgh(-354030273)), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = EnvironmentProbe.dgh(-353944544)
        Me.Text = EnvironmentProbe.dgh(-353944514)
        Me.TopMost = True
        Me.MainLayout.ResumeLayout(False)
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuCells.ResumeLayout(False)
        Me.ContextMenu.ResumeLayout(False)
        Me.SearchLayout.ResumeLayout(False)
        CType(Me.HistoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FilterGroup.ResumeLayout(False)
        Me.ContentPanel.ResumeLayout(False)
        Me.ThirdGroup.ResumeLayout(False)
        CType(Me.WidthInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeightInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        Me.ModeGroup.ResumeLayout(False)
        Me.ModeGroup.PerformLayout()
        Me.BrowseGroup.ResumeLayout(False)
        Me.BrowseGroup.PerformLayout()
        CType(Me.RetryCountInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonPanel.ResumeLayout(False)
        Me.ButtonPanel.PerformLayout()
        Me.ExportGroup.ResumeLayout(False)
        Me.RetryGroup.ResumeLayout(False)
        CType(Me.TimeoutInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LimitInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DepthInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NGramSizeInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownRows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondValueInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainToolbar.ResumeLayout(False)
        Me.MainToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

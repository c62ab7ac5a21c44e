Imports System.ComponentModel
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls
Imports Syncfusion.XlsIO

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChartForm3))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel
        Me.ResultsGrid = New System.Windows.Forms.DataGridView
        Me.HeaderMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ShowMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchButton = New System.Windows.Forms.Button
        Me.ClearButton = New System.Windows.Forms.Button
        Me.SortBox = New System.Windows.Forms.ComboBox
        Me.FilterGroup = New System.Windows.Forms.GroupBox
        Me.OptionsGroup = New System.Windows.Forms.GroupBox
        Me.FormatBox = New System.Windows.Forms.ComboBox
        Me.RowMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchBox = New System.Windows.Forms.TextBox
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.ResetButton = New System.Windows.Forms.Button
        Me.RefreshButton2 = New System.Windows.Forms.Button
        Me.ExportButton = New System.Windows.Forms.Button
        Me.PreviewPicture = New System.Windows.Forms.PictureBox
        Me.GalleryPanel = New System.Windows.Forms.Panel
        Me.ImageGallery = New Nevron.UI.WinForm.Controls.NGalleryPanel
        Me.GalleryItemOne = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.IconList = New System.Windows.Forms.ImageList(Me._components)
        Me.GalleryItemTwo = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItemThree = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItemFour = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItemFive = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItemSix = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem03 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem04 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem05 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem06 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem07 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem08 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem09 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem10 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem11 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem12 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem13 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem14 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem15 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem16 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem17 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem18 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem19 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem20 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem21 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem22 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem23 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem24 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem25 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem26 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem27 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem28 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem29 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem30 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem31 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem32 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem33 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem34 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem35 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem36 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem37 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem38 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem39 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem40 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem41 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem42 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem43 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem44 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem45 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem46 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem47 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem48 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.GalleryItem49 = New Nevron.UI.WinForm.Controls.NGalleryItem
        Me.PrintButton = New System.Windows.Forms.Button
        Me.DetailPanel = New System.Windows.Forms.Panel
        Me.LayoutGroup = New System.Windows.Forms.GroupBox
        Me.ThemeComboBox = New System.Windows.Forms.ComboBox
        Me.SaveButton = New System.Windows.Forms.Button
        Me.CancelButton2 = New System.Windows.Forms.Button
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog
        Me.LogoPicture2 = New System.Windows.Forms.PictureBox
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.NextButton2 = New System.Windows.Forms.Button
        Me.PreviousButton = New System.Windows.Forms.Button
        Me.ToolbarPanel = New System.Windows.Forms.Panel
        Me.SecondaryButton = New System.Windows.Forms.Button
        Me.SortGroup = New System.Windows.Forms.GroupBox
        Me.ZoomBox = New System.Windows.Forms.ComboBox
        Me.PageSizeBox = New System.Windows.Forms.ComboBox
        Me.ColumnBox = New System.Windows.Forms.ComboBox
        Me.CountLabel = New System.Windows.Forms.Label
        Me.PageLabel = New System.Windows.Forms.Label
        Me.TotalLabel = New System.Windows.Forms.Label
        Me.LanguageGroup = New System.Windows.Forms.GroupBox
        Me.LanguageBox = New System.Windows.Forms.ComboBox
        Me.ApplyButton2 = New System.Windows.Forms.Button
        Me.ActionGroup = New System.Windows.Forms.GroupBox
        Me.ThemeBox = New System.Windows.Forms.ComboBox
        Me.StatusPanel = New System.Windows.Forms.Panel
        Me.RefreshButton = New System.Windows.Forms.Button
        Me.HelpButton = New System.Windows.Forms.Button
        Me.DragButton = New System.Windows.Forms.Button
        Me.FooterPanel = New System.Windows.Forms.Panel
        Me.MarginPanel = New System.Windows.Forms.Panel
        Me.PrimaryChart = New Gigasoft.ProEssentials.Pesgo
        Me.SecondaryChart = New Gigasoft.ProEssentials.Pego
        Me.HelpBrowser = New System.Windows.Forms.WebBrowser
        Me.DataGrid = New System.Windows.Forms.DataGridView
        Me.GridMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.FileMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem01 = New System.Windows.Forms.ToolStripMenuItem
        Me.HeaderPanel = New System.Windows.Forms.Panel
        Me.NavigateButton = New System.Windows.Forms.Button
        Me.LastPageButton = New System.Windows.Forms.Button
        Me.EditPanel = New System.Windows.Forms.Panel
        Me.CloseButton = New System.Windows.Forms.Button
        Me.ResetButton2 = New System.Windows.Forms.Button
        Me.OptionsGroup2 = New System.Windows.Forms.GroupBox
        Me.MeasureComboBox = New System.Windows.Forms.ComboBox
        Me.ConfirmButton = New System.Windows.Forms.Button
        Me.DeleteButton = New System.Windows.Forms.Button
        Me.ButtonGroup = New System.Windows.Forms.GroupBox
        Me.FontBox = New System.Windows.Forms.ComboBox
        Me.EditButton = New System.Windows.Forms.Button
        Me.InsertButton = New System.Windows.Forms.Button
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip
        Me.OpenToolButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolButton = New System.Windows.Forms.ToolStripButton
        Me.SplitToolButton = New System.Windows.Forms.ToolStripSplitButton
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveTextMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.FilterGroup2 = New System.Windows.Forms.GroupBox
        Me.FilterComboBox = New System.Windows.Forms.ComboBox
        Me.NextButton = New System.Windows.Forms.Button
        Me.BackButton = New System.Windows.Forms.Button
        Me.SummaryGroup = New System.Windows.Forms.GroupBox
        Me.SortComboBox = New System.Windows.Forms.ComboBox
        Me.CancelButton = New System.Windows.Forms.Button
        Me.DetailsGroup = New System.Windows.Forms.GroupBox
        Me.UnitComboBox = New System.Windows.Forms.ComboBox
        Me.ChartPanel = New System.Windows.Forms.Panel
        Me.ChartGroup = New System.Windows.Forms.GroupBox
        Me.TitleLabel2 = New System.Windows.Forms.Label
        Me.SubtitleLabel = New System.Windows.Forms.Label
        Me.StatusPicture = New System.Windows.Forms.PictureBox
        Me.GridRadio = New System.Windows.Forms.RadioButton
        Me.MatrixRadio = New System.Windows.Forms.RadioButton
        Me.LogRadio = New System.Windows.Forms.RadioButton
        Me.PercentRadio = New System.Windows.Forms.RadioButton
        Me.StackedRadio = New System.Windows.Forms.RadioButton
        Me.LogoPicture = New System.Windows.Forms.PictureBox
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me._components)
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.ResultsViewButton = New System.Windows.Forms.Button
        Me.StartupButton = New System.Windows.Forms.Button
        Me.LBL_TAB06_NAME = New System.Windows.Forms.Label
        Me.DetailsLabel = New System.Windows.Forms.Label
        Me.KeywordsLabel = New System.Windows.Forms.Label
        Me.LayoutPanel.SuspendLayout()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderMenu.SuspendLayout()
        Me.FilterGroup.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.RowMenu.SuspendLayout()
        CType(Me.PreviewPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GalleryPanel.SuspendLayout()
        CType(Me.ImageGallery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailPanel.SuspendLayout()
        Me.LayoutGroup.SuspendLayout()
        CType(Me.LogoPicture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolbarPanel.SuspendLayout()
        Me.SortGroup.SuspendLayout()
        Me.LanguageGroup.SuspendLayout()
        Me.ActionGroup.SuspendLayout()
        Me.StatusPanel.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        Me.MarginPanel.SuspendLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridMenu.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.EditPanel.SuspendLayout()
        Me.OptionsGroup2.SuspendLayout()
        Me.ButtonGroup.SuspendLayout()
        Me.MainToolStrip.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.FilterGroup2.SuspendLayout()
        Me.SummaryGroup.SuspendLayout()
        Me.DetailsGroup.SuspendLayout()
        Me.ChartPanel.SuspendLayout()
        Me.ChartGroup.SuspendLayout()
        CType(Me.StatusPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutPanel
        '
        Me.LayoutPanel.ColumnCount = 1
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.LayoutPanel.Controls.Add(Me.ResultsGrid, 0, 0)
        Me.LayoutPanel.Location = New System.Drawing.Point(16, 55)
        Me.LayoutPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.LayoutPanel.Name = "frmPanel_03_Reset"
        Me.LayoutPanel.RowCount = 1
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(307, 401)
        Me.LayoutPanel.TabIndex = 4
        '
        'ResultsGrid
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        Me.ResultsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ResultsGrid.BackgroundColor = System.Drawing.Color.White
        Me.ResultsGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.ContextMenuStrip = Me.HeaderMenu
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle8
        Me.ResultsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.ResultsGrid.EnableHeadersVisualStyles = False
        Me.ResultsGrid.Location = New System.Drawing.Point(4, 4)
        Me.ResultsGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.ResultsGrid.MultiSelect = False
        Me.ResultsGrid.Name = "FsDataGridView_MSG"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.ResultsGrid.RowHeadersWidth = 25
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ResultsGrid.Size = New System.Drawing.Size(299, 393)
        Me.ResultsGrid.TabIndex = 0
        '
        'HeaderMenu
        '
        Me.HeaderMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.HeaderMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowMenuItem, Me.SelectMenuItem, Me.ImportMenuItem, Me.PrintMenuItem})
        Me.HeaderMenu.Name = "ContextMenuStrip1"
        Me.HeaderMenu.Size = New System.Drawing.Size(317, 100)
        '
        'ShowMenuItem
        '
        Me.ShowMenuItem.Name = "ToolStripMenuItem7_FilElimMemo"
        Me.ShowMenuItem.Size = New System.Drawing.Size(316, 24)
        Me.ShowMenuItem.Text = "ToolStripMenuItem7_FilElimMemo"
        '
        'SelectMenuItem
        '
        Me.SelectMenuItem.Name = "ToolStripMenuItem8_FilElimMemo"
        Me.SelectMenuItem.Size = New System.Drawing.Size(316, 24)
        Me.SelectMenuItem.Text = "ToolStripMenuItem8_FilElimMemo"
        '
        'ImportMenuItem
        '
        Me.ImportMenuItem.Name = "ToolStripMenuItem9_FilElimMemo"
        Me.ImportMenuItem.Size = New System.Drawing.Size(316, 24)
        Me.ImportMenuItem.Text = "ToolStripMenuItem9_FilElimMemo"
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.Name = "ToolStripMenuItem10_FilElimMemo"
        Me.PrintMenuItem.Size = New System.Drawing.Size(316, 24)
        Me.PrintMenuItem.Text = "ToolStripMenuItem10_FilElimMemo"
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.SystemColors.Control
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SearchButton.Enabled = False
        Me.SearchButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SearchButton.Location = New System.Drawing.Point(4, 142)
        Me.SearchButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SearchButton.Name = "FmButtonChoose"
        Me.SearchButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SearchButton.Size = New System.Drawing.Size(300, 26)
        Me.SearchButton.TabIndex = 28
        Me.SearchButton.Text = "FmButtonChoose"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.SystemColors.Control
        Me.ClearButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ClearButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClearButton.Location = New System.Drawing.Point(4, 108)
        Me.ClearButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ClearButton.Name = "FmButtonSearch"
        Me.ClearButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ClearButton.Size = New System.Drawing.Size(300, 26)
        Me.ClearButton.TabIndex = 27
        Me.ClearButton.Text = "FmButtonSearch"
        Me.ClearButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ClearButton.UseVisualStyleBackColor = False
        '
        'SortBox
        '
        Me.SortBox.BackColor = System.Drawing.SystemColors.Window
        Me.SortBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.SortBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SortBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SortBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SortBox.Location = New System.Drawing.Point(12, 17)
        Me.SortBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SortBox.Name = "FsComboElimSel"
        Me.SortBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SortBox.Size = New System.Drawing.Size(276, 25)
        Me.SortBox.TabIndex = 12
        '
        'FilterGroup
        '
        Me.FilterGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FilterGroup.Controls.Add(Me.SortBox)
        Me.FilterGroup.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterGroup.ForeColor = System.Drawing.Color.White
        Me.FilterGroup.Location = New System.Drawing.Point(4, 0)
        Me.FilterGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.FilterGroup.Name = "FsGroupBox2_107"
        Me.FilterGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.FilterGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FilterGroup.Size = New System.Drawing.Size(300, 50)
        Me.FilterGroup.TabIndex = 25
        Me.FilterGroup.TabStop = False
        Me.FilterGroup.Text = "FsGroupBox2"
        '
        'OptionsGroup
        '
        Me.OptionsGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OptionsGroup.Controls.Add(Me.FormatBox)
        Me.OptionsGroup.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsGroup.ForeColor = System.Drawing.Color.White
        Me.OptionsGroup.Location = New System.Drawing.Point(4, 57)
        Me.OptionsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup.Name = "FsGroupBox1_Work"
        Me.OptionsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.OptionsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionsGroup.Size = New System.Drawing.Size(300, 50)
        Me.OptionsGroup.TabIndex = 24
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "Few Lines"
        '
        'FormatBox
        '
        Me.FormatBox.BackColor = System.Drawing.SystemColors.Window
        Me.FormatBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormatBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormatBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormatBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FormatBox.Location = New System.Drawing.Point(12, 17)
        Me.FormatBox.Margin = New System.Windows.Forms.Padding(4)
        Me.FormatBox.Name = "CL_combo4"
        Me.FormatBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FormatBox.Size = New System.Drawing.Size(276, 25)
        Me.FormatBox.TabIndex = 10
        '
        'RowMenu
        '
        Me.RowMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.RowMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyMenuItem, Me.PasteMenuItem, Me.SaveMenuItem, Me.HelpMenuItem})
        Me.RowMenu.Name = "ContextMenuStrip2"
        Me.RowMenu.Size = New System.Drawing.Size(317, 100)
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "BottoneStampa1_2"
        Me.CopyMenuItem.Size = New System.Drawing.Size(316, 24)
        Me.CopyMenuItem.Text = "Stampa1"
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = "BottoneStampa2"
        Me.PasteMenuItem.Size = New System.Drawing.Size(316, 24)
        Me.PasteMenuItem.Text = "Stampa2"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Name = "BottoneStampa3"
        Me.SaveMenuItem.Size = New System.Drawing.Size(316, 24)
        Me.SaveMenuItem.Text = "Stampa3"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Name = "BottoneStampa4"
        Me.HelpMenuItem.Size = New System.Drawing.Size(316, 24)
        Me.HelpMenuItem.Text = "Stampa4"
        '
        'SearchBox
        '
        Me.SearchBox.AcceptsReturn = True
        Me.SearchBox.BackColor = System.Drawing.Color.White
        Me.SearchBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SearchBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SearchBox.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SearchBox.Location = New System.Drawing.Point(16, 740)
        Me.SearchBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SearchBox.MaxLength = 0
        Me.SearchBox.Name = "SearchBox"
        Me.SearchBox.ReadOnly = True
        Me.SearchBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SearchBox.Size = New System.Drawing.Size(1053, 14)
        Me.SearchBox.TabIndex = 23
        Me.SearchBox.Text = "SearchBox"
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResetButton.Enabled = False
        Me.ResetButton.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResetButton.Image = CType(resources.GetObject("FilElimMemo_01.Image"), System.Drawing.Image)
        Me.ResetButton.Location = New System.Drawing.Point(67, 4)
        Me.ResetButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ResetButton.Name = "FilElimMemo_01"
        Me.ResetButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResetButton.Size = New System.Drawing.Size(49, 46)
        Me.ResetButton.TabIndex = 75
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HintToolTip.SetToolTip(Me.ResetButton, "Load")
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'RefreshButton2
        '
        Me.RefreshButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RefreshButton2.Cursor = System.Windows.Forms.Cursors.Default
        Me.RefreshButton2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RefreshButton2.Image = CType(resources.GetObject("FilElimMemo_02.Image"), System.Drawing.Image)
        Me.RefreshButton2.Location = New System.Drawing.Point(5, 4)
        Me.RefreshButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RefreshButton2.Name = "FilElimMemo_02"
        Me.RefreshButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RefreshButton2.Size = New System.Drawing.Size(49, 46)
        Me.RefreshButton2.TabIndex = 76
        Me.RefreshButton2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HintToolTip.SetToolTip(Me.RefreshButton2, "Save")
        Me.RefreshButton2.UseVisualStyleBackColor = False
        '
        'ExportButton
        '
        Me.ExportButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ExportButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExportButton.Enabled = False
        Me.ExportButton.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExportButton.Image = CType(resources.GetObject("FilElimMemo_03.Image"), System.Drawing.Image)
        Me.ExportButton.Location = New System.Drawing.Point(92, 4)
        Me.ExportButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ExportButton.Name = "FilElimMemo_03"
        Me.ExportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExportButton.Size = New System.Drawing.Size(49, 46)
        Me.ExportButton.TabIndex = 76
        Me.ExportButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HintToolTip.SetToolTip(Me.ExportButton, "Load")
        Me.ExportButton.UseVisualStyleBackColor = False
        '
        'PreviewPicture
        '
        Me.PreviewPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PreviewPicture.Image = CType(resources.GetObject("FiPictureBox1_Browse.Image"), System.Drawing.Image)
        Me.PreviewPicture.Location = New System.Drawing.Point(2055, 502)
        Me.PreviewPicture.Margin = New System.Windows.Forms.Padding(4)
        Me.PreviewPicture.Name = "FiPictureBox1_Browse"
        Me.PreviewPicture.Size = New System.Drawing.Size(21, 20)
        Me.PreviewPicture.TabIndex = 129
        Me.PreviewPicture.TabStop = False
        Me.HintToolTip.SetToolTip(Me.PreviewPicture, "VisualizeColour")
        '
        'GalleryPanel
        '
        Me.GalleryPanel.Controls.Add(Me.ImageGallery)
        Me.GalleryPanel.Location = New System.Drawing.Point(1820, 90)
        Me.GalleryPanel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GalleryPanel.Name = "_Buttons_I_0_Exit"
        Me.GalleryPanel.Size = New System.Drawing.Size(163, 711)
        Me.GalleryPanel.TabIndex = 131
        Me.HintToolTip.SetToolTip(Me.GalleryPanel, "p0Exit")
        '
        'ImageGallery
        '
        Me.ImageGallery.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImageGallery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageGallery.ItemLayout = CType(0, Nevron.UI.WinForm.Controls.GalleryPanelLayout)
        Me.ImageGallery.Items.AddRange(New Nevron.UI.WinForm.Controls.NGalleryItem() {Me.GalleryItemOne, Me.GalleryItemTwo, Me.GalleryItemThree, Me.GalleryItemFour, Me.GalleryItemFive, Me.GalleryItemSix, Me.GalleryItem03, Me.GalleryItem04, Me.GalleryItem05, Me.GalleryItem06, Me.GalleryItem07, Me.GalleryItem08, Me.GalleryItem09, Me.GalleryItem10, Me.GalleryItem11, Me.GalleryItem12, Me.GalleryItem13, Me.GalleryItem14, Me.GalleryItem15, Me.GalleryItem16, Me.GalleryItem17, Me.GalleryItem18, Me.GalleryItem19, Me.GalleryItem20, Me.GalleryItem21, Me.GalleryItem22, Me.GalleryItem23, Me.GalleryItem24, Me.GalleryItem25, Me.GalleryItem26, Me.GalleryItem27, Me.GalleryItem28, Me.GalleryItem29, Me.GalleryItem30, Me.GalleryItem31, Me.GalleryItem32, Me.GalleryItem33, Me.GalleryItem34, Me.GalleryItem35, Me.GalleryItem36, Me.GalleryItem37, Me.GalleryItem38, Me.GalleryItem39, Me.GalleryItem40, Me.GalleryItem41, Me.GalleryItem42, Me.GalleryItem43, Me.GalleryItem44, Me.GalleryItem45, Me.GalleryItem46, Me.GalleryItem47, Me.GalleryItem48, Me.GalleryItem49})
        Me.ImageGallery.ItemSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.ImageGallery.Location = New System.Drawing.Point(0, 0)
        Me.ImageGallery.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ImageGallery.Name = "NGalleryPanel1"
        Me.ImageGallery.Palette.Scheme = CType(0, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.ImageGallery.Size = New System.Drawing.Size(163, 711)
        Me.ImageGallery.TabIndex = 2
        Me.ImageGallery.Text = "NGalleryPanel1"
        Me.ImageGallery.TooltipInfo.InitialDelay = 10
        Me.ImageGallery.VScrollVisibility = CType(2, Nevron.UI.ScrollVisibility)
        '
        'GalleryItemOne
        '
        Me.GalleryItemOne.Label.ImageIndex = 0
        Me.GalleryItemOne.Label.ImageList = Me.IconList
        Me.GalleryItemOne.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItemOne.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItemOne.Label.Padding = New Nevron.UI.NPadding(4)
        Me.GalleryItemOne.Label.TooltipText = ""
        '
        'IconList
        '
        Me.IconList.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconList.Images.SetKeyName(0, "j_w1.gif")
        Me.IconList.Images.SetKeyName(1, "Pannello1.gif")
        Me.IconList.Images.SetKeyName(2, "Pano_0_1.gif")
        Me.IconList.Images.SetKeyName(3, "Frecce_Gialle_Elimina_Memo.gif")
        Me.IconList.Images.SetKeyName(4, "Script_code.gif")
        Me.IconList.Images.SetKeyName(5, "Pano_2_1.gif")
        Me.IconList.Images.SetKeyName(6, "Pano_A.gif")
        Me.IconList.Images.SetKeyName(7, "Pano_B.gif")
        Me.IconList.Images.SetKeyName(8, "Pano_C.gif")
        Me.IconList.Images.SetKeyName(9, "Pano_D.gif")
        Me.IconList.Images.SetKeyName(10, "Pano_E.gif")
        Me.IconList.Images.SetKeyName(11, "Pano_5.gif")
        Me.IconList.Images.SetKeyName(12, "Pano_6.gif")
        Me.IconList.Images.SetKeyName(13, "Histo_opera_history_1.gif")
        Me.IconList.Images.SetKeyName(14, "Histo_opera_history_2.gif")
        Me.IconList.Images.SetKeyName(15, "Histo_figure_history_3.gif")
        Me.IconList.Images.SetKeyName(16, "Histo_figure_history_4.gif")
        Me.IconList.Images.SetKeyName(17, "Histo_figure_history_1.gif")
        Me.IconList.Images.SetKeyName(18, "Compass.gif")
        Me.IconList.Images.SetKeyName(19, "GALLEFEN_PreProcessing_Environment.gif")
        Me.IconList.Images.SetKeyName(20, "8_Segments_Label.gif")
        Me.IconList.Images.SetKeyName(21, "Graph_Colour.gif")
        Me.IconList.Images.SetKeyName(22, "Foto_Portrait.jpg")
        Me.IconList.Images.SetKeyName(23, "Icona_Teschio.gif")
        Me.IconList.Images.SetKeyName(24, "Facebook_button.gif")
        Me.IconList.Images.SetKeyName(25, "Frecce_Gialle.gif")
        Me.IconList.Images.SetKeyName(26, "Pulsante_T_2001_A.gif")
        Me.IconList.Images.SetKeyName(27, "Pulsante_T_2001_B.gif")
        Me.IconList.Images.SetKeyName(28, "Pulsante_T_2001_C.gif")
        Me.IconList.Images.SetKeyName(29, "Pulsante_T_2001_B_off.gif")
        Me.IconList.Images.SetKeyName(30, "Bottom_data.gif")
        Me.IconList.Images.SetKeyName(31, "Quadro_piano_1.gif")
        Me.IconList.Images.SetKeyName(32, "Icona_Quaderno.gif")
        Me.IconList.Images.SetKeyName(33, "m22980110_108_a0d.jpg")
        Me.IconList.Images.SetKeyName(34, "m22980110_108_a0b.jpg")
        Me.IconList.Images.SetKeyName(35, "m22980110_108_a0c.jpg")
        Me.IconList.Images.SetKeyName(36, "m22980110_108_a.tif")
        Me.IconList.Images.SetKeyName(37, "Clessidra.gif")
        Me.IconList.Images.SetKeyName(38, "GalleFen_GALLERY_01.gif")
        Me.IconList.Images.SetKeyName(39, "GalleFen_GALLERY_02.gif")
        Me.IconList.Images.SetKeyName(40, "GalleFen_GALLERY_03.gif")
        Me.IconList.Images.SetKeyName(41, "GalleFen_GALLERY_04.gif")
        Me.IconList.Images.SetKeyName(42, "GalleFen_GALLERY_05.gif")
        Me.IconList.Images.SetKeyName(43, "GalleFen_GALLERY_06.gif")
        Me.IconList.Images.SetKeyName(44, "GalleFen_GALLERY_07.gif")
        Me.IconList.Images.SetKeyName(45, "m22980110_100_a.JPG")
        Me.IconList.Images.SetKeyName(46, "Motivazione.gif")
        Me.IconList.Images.SetKeyName(47, "dato.gif")
        Me.IconList.Images.SetKeyName(48, "Opzioni.gif")
        Me.IconList.Images.SetKeyName(49, "Tastiera.gif")
        Me.IconList.Images.SetKeyName(50, "Disco_Rigido.gif")
        Me.IconList.Images.SetKeyName(51, "Verde.gif")
        Me.IconList.Images.SetKeyName(52, "Image_52.gif")
        '
        'GalleryItemTwo
        '
        Me.GalleryItemTwo.Label.ImageIndex = 1
        Me.GalleryItemTwo.Label.ImageList = Me.IconList
        Me.GalleryItemTwo.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItemTwo.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItemTwo.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItemThree
        '
        Me.GalleryItemThree.Label.ImageIndex = 2
        Me.GalleryItemThree.Label.ImageList = Me.IconList
        Me.GalleryItemThree.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItemThree.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItemThree.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItemFour
        '
        Me.GalleryItemFour.Label.ImageIndex = 3
        Me.GalleryItemFour.Label.ImageList = Me.IconList
        Me.GalleryItemFour.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItemFour.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItemFour.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItemFive
        '
        Me.GalleryItemFive.Label.ImageIndex = 4
        Me.GalleryItemFive.Label.ImageList = Me.IconList
        Me.GalleryItemFive.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItemFive.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItemFive.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItemSix
        '
        Me.GalleryItemSix.Label.ImageIndex = 5
        Me.GalleryItemSix.Label.ImageList = Me.IconList
        Me.GalleryItemSix.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItemSix.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItemSix.Label.Padding = New Nevron.UI.NPadding(4)
        Me.GalleryItemSix.Label.TooltipText = ""
        '
        'GalleryItem03
        '
        Me.GalleryItem03.Label.ImageIndex = 6
        Me.GalleryItem03.Label.ImageList = Me.IconList
        Me.GalleryItem03.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem03.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem03.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem04
        '
        Me.GalleryItem04.Label.ImageIndex = 7
        Me.GalleryItem04.Label.ImageList = Me.IconList
        Me.GalleryItem04.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem04.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem04.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem05
        '
        Me.GalleryItem05.Label.ImageIndex = 8
        Me.GalleryItem05.Label.ImageList = Me.IconList
        Me.GalleryItem05.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem05.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem05.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem06
        '
        Me.GalleryItem06.Label.ImageIndex = 9
        Me.GalleryItem06.Label.ImageList = Me.IconList
        Me.GalleryItem06.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem06.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem06.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem07
        '
        Me.GalleryItem07.Label.ImageIndex = 10
        Me.GalleryItem07.Label.ImageList = Me.IconList
        Me.GalleryItem07.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem07.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem07.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem08
        '
        Me.GalleryItem08.Label.ImageIndex = 11
        Me.GalleryItem08.Label.ImageList = Me.IconList
        Me.GalleryItem08.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem08.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem08.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem09
        '
        Me.GalleryItem09.Label.ImageIndex = 12
        Me.GalleryItem09.Label.ImageList = Me.IconList
        Me.GalleryItem09.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem09.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem09.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem10
        '
        Me.GalleryItem10.Label.ImageIndex = 13
        Me.GalleryItem10.Label.ImageList = Me.IconList
        Me.GalleryItem10.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem10.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem10.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem11
        '
        Me.GalleryItem11.Label.ImageIndex = 14
        Me.GalleryItem11.Label.ImageList = Me.IconList
        Me.GalleryItem11.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem11.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem11.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem12
        '
        Me.GalleryItem12.Label.ImageIndex = 15
        Me.GalleryItem12.Label.ImageList = Me.IconList
        Me.GalleryItem12.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem12.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem12.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem13
        '
        Me.GalleryItem13.Label.ImageIndex = 16
        Me.GalleryItem13.Label.ImageList = Me.IconList
        Me.GalleryItem13.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem13.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem13.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem14
        '
        Me.GalleryItem14.Label.ImageIndex = 17
        Me.GalleryItem14.Label.ImageList = Me.IconList
        Me.GalleryItem14.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem14.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem14.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem15
        '
        Me.GalleryItem15.Label.ImageIndex = 18
        Me.GalleryItem15.Label.ImageList = Me.IconList
        Me.GalleryItem15.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem15.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem15.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem16
        '
        Me.GalleryItem16.Label.ImageIndex = 19
        Me.GalleryItem16.Label.ImageList = Me.IconList
        Me.GalleryItem16.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem16.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem16.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem17
        '
        Me.GalleryItem17.Label.ImageIndex = 20
        Me.GalleryItem17.Label.ImageList = Me.IconList
        Me.GalleryItem17.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem17.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem17.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem18
        '
        Me.GalleryItem18.Label.ImageIndex = 21
        Me.GalleryItem18.Label.ImageList = Me.IconList
        Me.GalleryItem18.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem18.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem18.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem19
        '
        Me.GalleryItem19.Label.ImageIndex = 22
        Me.GalleryItem19.Label.ImageList = Me.IconList
        Me.GalleryItem19.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem19.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem19.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem20
        '
        Me.GalleryItem20.Label.ImageIndex = 23
        Me.GalleryItem20.Label.ImageList = Me.IconList
        Me.GalleryItem20.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem20.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem20.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem21
        '
        Me.GalleryItem21.Label.ImageIndex = 24
        Me.GalleryItem21.Label.ImageList = Me.IconList
        Me.GalleryItem21.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem21.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem21.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem22
        '
        Me.GalleryItem22.Label.ImageIndex = 25
        Me.GalleryItem22.Label.ImageList = Me.IconList
        Me.GalleryItem22.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem22.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem22.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem23
        '
        Me.GalleryItem23.Label.ImageIndex = 26
        Me.GalleryItem23.Label.ImageList = Me.IconList
        Me.GalleryItem23.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem23.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem23.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem24
        '
        Me.GalleryItem24.Label.ImageIndex = 27
        Me.GalleryItem24.Label.ImageList = Me.IconList
        Me.GalleryItem24.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem24.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem24.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem25
        '
        Me.GalleryItem25.Label.ImageIndex = 28
        Me.GalleryItem25.Label.ImageList = Me.IconList
        Me.GalleryItem25.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem25.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem25.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem26
        '
        Me.GalleryItem26.Label.ImageIndex = 29
        Me.GalleryItem26.Label.ImageList = Me.IconList
        Me.GalleryItem26.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem26.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem26.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem27
        '
        Me.GalleryItem27.Label.ImageIndex = 30
        Me.GalleryItem27.Label.ImageList = Me.IconList
        Me.GalleryItem27.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem27.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem27.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem28
        '
        Me.GalleryItem28.Label.ImageIndex = 31
        Me.GalleryItem28.Label.ImageList = Me.IconList
        Me.GalleryItem28.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem28.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem28.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem29
        '
        Me.GalleryItem29.Label.ImageIndex = 32
        Me.GalleryItem29.Label.ImageList = Me.IconList
        Me.GalleryItem29.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem29.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem29.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem30
        '
        Me.GalleryItem30.Label.ImageIndex = 33
        Me.GalleryItem30.Label.ImageList = Me.IconList
        Me.GalleryItem30.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem30.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem30.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem31
        '
        Me.GalleryItem31.Label.ImageIndex = 34
        Me.GalleryItem31.Label.ImageList = Me.IconList
        Me.GalleryItem31.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem31.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem31.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem32
        '
        Me.GalleryItem32.Label.ImageIndex = 35
        Me.GalleryItem32.Label.ImageList = Me.IconList
        Me.GalleryItem32.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem32.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem32.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem33
        '
        Me.GalleryItem33.Label.ImageIndex = 36
        Me.GalleryItem33.Label.ImageList = Me.IconList
        Me.GalleryItem33.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem33.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem33.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem34
        '
        Me.GalleryItem34.Label.ImageIndex = 37
        Me.GalleryItem34.Label.ImageList = Me.IconList
        Me.GalleryItem34.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem34.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem34.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem35
        '
        Me.GalleryItem35.Label.ImageIndex = 38
        Me.GalleryItem35.Label.ImageList = Me.IconList
        Me.GalleryItem35.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem35.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem35.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem36
        '
        Me.GalleryItem36.Label.ImageIndex = 39
        Me.GalleryItem36.Label.ImageList = Me.IconList
        Me.GalleryItem36.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem36.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem36.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem37
        '
        Me.GalleryItem37.Label.ImageIndex = 40
        Me.GalleryItem37.Label.ImageList = Me.IconList
        Me.GalleryItem37.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem37.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem37.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem38
        '
        Me.GalleryItem38.Label.ImageIndex = 41
        Me.GalleryItem38.Label.ImageList = Me.IconList
        Me.GalleryItem38.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem38.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem38.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem39
        '
        Me.GalleryItem39.Label.ImageIndex = 42
        Me.GalleryItem39.Label.ImageList = Me.IconList
        Me.GalleryItem39.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem39.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem39.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem40
        '
        Me.GalleryItem40.Label.ImageIndex = 43
        Me.GalleryItem40.Label.ImageList = Me.IconList
        Me.GalleryItem40.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem40.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem40.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem41
        '
        Me.GalleryItem41.Label.ImageIndex = 44
        Me.GalleryItem41.Label.ImageList = Me.IconList
        Me.GalleryItem41.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem41.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem41.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem42
        '
        Me.GalleryItem42.Label.ImageIndex = 45
        Me.GalleryItem42.Label.ImageList = Me.IconList
        Me.GalleryItem42.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem42.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem42.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem43
        '
        Me.GalleryItem43.Label.ImageIndex = 46
        Me.GalleryItem43.Label.ImageList = Me.IconList
        Me.GalleryItem43.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem43.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem43.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem44
        '
        Me.GalleryItem44.Label.ImageIndex = 47
        Me.GalleryItem44.Label.ImageList = Me.IconList
        Me.GalleryItem44.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem44.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem44.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem45
        '
        Me.GalleryItem45.Label.ImageIndex = 48
        Me.GalleryItem45.Label.ImageList = Me.IconList
        Me.GalleryItem45.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem45.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem45.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem46
        '
        Me.GalleryItem46.Label.ImageIndex = 49
        Me.GalleryItem46.Label.ImageList = Me.IconList
        Me.GalleryItem46.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem46.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem46.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem47
        '
        Me.GalleryItem47.Label.ImageIndex = 50
        Me.GalleryItem47.Label.ImageList = Me.IconList
        Me.GalleryItem47.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem47.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem47.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem48
        '
        Me.GalleryItem48.Label.ImageIndex = 51
        Me.GalleryItem48.Label.ImageList = Me.IconList
        Me.GalleryItem48.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem48.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem48.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem49
        '
        Me.GalleryItem49.Label.ImageIndex = 52
        Me.GalleryItem49.Label.ImageList = Me.IconList
        Me.GalleryItem49.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryItem49.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GalleryItem49.Label.Padding = New Nevron.UI.NPadding(4)
        '
        'PrintButton
        '
        Me.PrintButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrintButton.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrintButton.Image = CType(resources.GetObject("PrintButton.Image"), System.Drawing.Image)
        Me.PrintButton.Location = New System.Drawing.Point(129, 4)
        Me.PrintButton.Margin = New System.Windows.Forms.Padding(4)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrintButton.Size = New System.Drawing.Size(49, 46)
        Me.PrintButton.TabIndex = 77
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PrintButton.UseVisualStyleBackColor = False
        '
        'DetailPanel
        '
        Me.DetailPanel.Controls.Add(Me.LayoutGroup)
        Me.DetailPanel.Controls.Add(Me.SaveButton)
        Me.DetailPanel.Controls.Add(Me.CancelButton2)
        Me.DetailPanel.Controls.Add(Me.FilterGroup)
        Me.DetailPanel.Controls.Add(Me.SearchButton)
        Me.DetailPanel.Controls.Add(Me.ClearButton)
        Me.DetailPanel.Controls.Add(Me.OptionsGroup)
        Me.DetailPanel.Controls.Add(Me.ResultsViewButton)
        Me.DetailPanel.Controls.Add(Me.StartupButton)
        Me.DetailPanel.Location = New System.Drawing.Point(16, 486)
        Me.DetailPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.DetailPanel.Name = "frmPanel_01_VISUAL"
        Me.DetailPanel.Size = New System.Drawing.Size(309, 240)
        Me.DetailPanel.TabIndex = 36
        '
        'LayoutGroup
        '
        Me.LayoutGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LayoutGroup.Controls.Add(Me.ThemeComboBox)
        Me.LayoutGroup.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutGroup.ForeColor = System.Drawing.Color.White
        Me.LayoutGroup.Location = New System.Drawing.Point(4, 107)
        Me.LayoutGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.LayoutGroup.Name = "FilElimMemo_Lab_06"
        Me.LayoutGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.LayoutGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LayoutGroup.Size = New System.Drawing.Size(300, 50)
        Me.LayoutGroup.TabIndex = 32
        Me.LayoutGroup.TabStop = False
        Me.LayoutGroup.Text = "Few Lines"
        '
        'ThemeComboBox
        '
        Me.ThemeComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.ThemeComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThemeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ThemeComboBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThemeComboBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ThemeComboBox.Location = New System.Drawing.Point(12, 17)
        Me.ThemeComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ThemeComboBox.Name = "FsComboTheSort"
        Me.ThemeComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThemeComboBox.Size = New System.Drawing.Size(276, 25)
        Me.ThemeComboBox.TabIndex = 10
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.SystemColors.Control
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SaveButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SaveButton.Location = New System.Drawing.Point(3, 185)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SaveButton.Name = "FilElimSwap"
        Me.SaveButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SaveButton.Size = New System.Drawing.Size(300, 26)
        Me.SaveButton.TabIndex = 31
        Me.SaveButton.Text = "FilElimSwap"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'CancelButton2
        '
        Me.CancelButton2.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton2.Location = New System.Drawing.Point(3, 164)
        Me.CancelButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton2.Name = "ButtonListToClipBoard"
        Me.CancelButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton2.Size = New System.Drawing.Size(300, 26)
        Me.CancelButton2.TabIndex = 30
        Me.CancelButton2.Text = "ButtonListToClipBoard"
        Me.CancelButton2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CancelButton2.UseVisualStyleBackColor = False
        '
        'LogoPicture2
        '
        Me.LogoPicture2.BackColor = System.Drawing.Color.Transparent
        Me.LogoPicture2.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.LogoPicture2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.LogoPicture2.InitialImage = Nothing
        Me.LogoPicture2.Location = New System.Drawing.Point(131, 90)
        Me.LogoPicture2.Margin = New System.Windows.Forms.Padding(4)
        Me.LogoPicture2.Name = "PictureBox1"
        Me.LogoPicture2.Size = New System.Drawing.Size(361, 145)
        Me.LogoPicture2.TabIndex = 38
        Me.LogoPicture2.TabStop = False
        Me.LogoPicture2.Visible = False
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.White
        Me.StatusLabel.Location = New System.Drawing.Point(31, 2)
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel.Name = "FilElimMemo_Lab_05"
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(160, 22)
        Me.StatusLabel.TabIndex = 39
        Me.StatusLabel.Text = "FilElimMemo_Lab_05"
        Me.StatusLabel.Visible = False
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.White
        Me.TitleLabel.Location = New System.Drawing.Point(324, 2)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel.Name = "FilElimMemo_Lab_04"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(160, 22)
        Me.TitleLabel.TabIndex = 40
        Me.TitleLabel.Text = "FilElimMemo_Lab_04"
        Me.TitleLabel.Visible = False
        '
        'NextButton2
        '
        Me.NextButton2.BackColor = System.Drawing.SystemColors.Control
        Me.NextButton2.Cursor = System.Windows.Forms.Cursors.Default
        Me.NextButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NextButton2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NextButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NextButton2.Location = New System.Drawing.Point(31, 28)
        Me.NextButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.NextButton2.Name = "FilElimMemo_01_Save"
        Me.NextButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NextButton2.Size = New System.Drawing.Size(264, 26)
        Me.NextButton2.TabIndex = 41
        Me.NextButton2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.NextButton2.UseVisualStyleBackColor = False
        Me.NextButton2.Visible = False
        '
        'PreviousButton
        '
        Me.PreviousButton.BackColor = System.Drawing.SystemColors.Control
        Me.PreviousButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.PreviousButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PreviousButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviousButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PreviousButton.Location = New System.Drawing.Point(324, 28)
        Me.PreviousButton.Margin = New System.Windows.Forms.Padding(4)
        Me.PreviousButton.Name = "FilElimMemo_03_Load"
        Me.PreviousButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PreviousButton.Size = New System.Drawing.Size(264, 26)
        Me.PreviousButton.TabIndex = 42
        Me.PreviousButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.PreviousButton.UseVisualStyleBackColor = False
        Me.PreviousButton.Visible = False
        '
        'ToolbarPanel
        '
        Me.ToolbarPanel.Controls.Add(Me.SecondaryButton)
        Me.ToolbarPanel.Controls.Add(Me.SortGroup)
        Me.ToolbarPanel.Controls.Add(Me.LanguageGroup)
        Me.ToolbarPanel.Controls.Add(Me.ApplyButton2)
        Me.ToolbarPanel.Controls.Add(Me.ActionGroup)
        Me.ToolbarPanel.Controls.Add(Me.LBL_TAB06_NAME)
        Me.ToolbarPanel.Location = New System.Drawing.Point(1456, 406)
        Me.ToolbarPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ToolbarPanel.Name = "Panel_frmPanel_03_Reset"
        Me.ToolbarPanel.Size = New System.Drawing.Size(309, 274)
        Me.ToolbarPanel.TabIndex = 37
        Me.ToolbarPanel.Visible = False
        '
        'SecondaryButton
        '
        Me.SecondaryButton.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondaryButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryButton.Image = CType(resources.GetObject("FilElimMemo_Button_05.Image"), System.Drawing.Image)
        Me.SecondaryButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SecondaryButton.Location = New System.Drawing.Point(4, 197)
        Me.SecondaryButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SecondaryButton.Name = "FilElimMemo_Button_05"
        Me.SecondaryButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryButton.Size = New System.Drawing.Size(297, 26)
        Me.SecondaryButton.TabIndex = 30
        Me.SecondaryButton.Text = "FilElimMemo_Button_05"
        Me.SecondaryButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SecondaryButton.UseVisualStyleBackColor = False
        '
        'SortGroup
        '
        Me.SortGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SortGroup.Controls.Add(Me.ZoomBox)
        Me.SortGroup.Controls.Add(Me.PageSizeBox)
        Me.SortGroup.Controls.Add(Me.ColumnBox)
        Me.SortGroup.Controls.Add(Me.CountLabel)
        Me.SortGroup.Controls.Add(Me.PageLabel)
        Me.SortGroup.Controls.Add(Me.TotalLabel)
        Me.SortGroup.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SortGroup.ForeColor = System.Drawing.Color.White
        Me.SortGroup.Location = New System.Drawing.Point(4, 63)
        Me.SortGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.SortGroup.Name = "FilElimMemo_06"
        Me.SortGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.SortGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SortGroup.Size = New System.Drawing.Size(297, 73)
        Me.SortGroup.TabIndex = 29
        Me.SortGroup.TabStop = False
        Me.SortGroup.Text = "FilElimMemo_06"
        '
        'ZoomBox
        '
        Me.ZoomBox.BackColor = System.Drawing.SystemColors.Window
        Me.ZoomBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.ZoomBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ZoomBox.Location = New System.Drawing.Point(217, 33)
        Me.ZoomBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ZoomBox.Name = "FilElimMemo_Combo_11"
        Me.ZoomBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ZoomBox.Size = New System.Drawing.Size(53, 21)
        Me.ZoomBox.TabIndex = 12
        '
        'PageSizeBox
        '
        Me.PageSizeBox.BackColor = System.Drawing.SystemColors.Window
        Me.PageSizeBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.PageSizeBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PageSizeBox.Location = New System.Drawing.Point(124, 33)
        Me.PageSizeBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PageSizeBox.Name = "FilElimMemo_Combo_22"
        Me.PageSizeBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PageSizeBox.Size = New System.Drawing.Size(53, 21)
        Me.PageSizeBox.TabIndex = 11
        Me.PageSizeBox.Text = "FilElimMemo_Combo_22"
        '
        'ColumnBox
        '
        Me.ColumnBox.BackColor = System.Drawing.SystemColors.Window
        Me.ColumnBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ColumnBox.Location = New System.Drawing.Point(21, 33)
        Me.ColumnBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ColumnBox.Name = "FilElimMemo_Combo_33"
        Me.ColumnBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnBox.Size = New System.Drawing.Size(53, 21)
        Me.ColumnBox.TabIndex = 10
        Me.ColumnBox.Text = "FilElimMemo_Combo_22"
        '
        'CountLabel
        '
        Me.CountLabel.BackColor = System.Drawing.Color.Transparent
        Me.CountLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CountLabel.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountLabel.ForeColor = System.Drawing.Color.White
        Me.CountLabel.Location = New System.Drawing.Point(125, 17)
        Me.CountLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CountLabel.Name = "FilElimMemo_Label_11"
        Me.CountLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountLabel.Size = New System.Drawing.Size(53, 16)
        Me.CountLabel.TabIndex = 15
        Me.CountLabel.Text = "FilElimMemo_Label_11"
        Me.CountLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PageLabel
        '
        Me.PageLabel.BackColor = System.Drawing.Color.Transparent
        Me.PageLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.PageLabel.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageLabel.ForeColor = System.Drawing.Color.White
        Me.PageLabel.Location = New System.Drawing.Point(21, 17)
        Me.PageLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PageLabel.Name = "FilElimMemo_Label_22"
        Me.PageLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PageLabel.Size = New System.Drawing.Size(53, 16)
        Me.PageLabel.TabIndex = 14
        Me.PageLabel.Text = "FilElimMemo_Label_11"
        Me.PageLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TotalLabel
        '
        Me.TotalLabel.BackColor = System.Drawing.Color.Transparent
        Me.TotalLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TotalLabel.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalLabel.ForeColor = System.Drawing.Color.White
        Me.TotalLabel.Location = New System.Drawing.Point(217, 17)
        Me.TotalLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TotalLabel.Name = "FilElimMemo_Label_33"
        Me.TotalLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TotalLabel.Size = New System.Drawing.Size(53, 17)
        Me.TotalLabel.TabIndex = 13
        Me.TotalLabel.Text = "FilElimMemo_Label_33"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LanguageGroup
        '
        Me.LanguageGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LanguageGroup.Controls.Add(Me.LanguageBox)
        Me.LanguageGroup.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LanguageGroup.ForeColor = System.Drawing.Color.White
        Me.LanguageGroup.Location = New System.Drawing.Point(4, 4)
        Me.LanguageGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.LanguageGroup.Name = "FilElimMemo_Right"
        Me.LanguageGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.LanguageGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LanguageGroup.Size = New System.Drawing.Size(297, 52)
        Me.LanguageGroup.TabIndex = 25
        Me.LanguageGroup.TabStop = False
        Me.LanguageGroup.Text = "FsGroupBox2"
        '
        'LanguageBox
        '
        Me.LanguageBox.BackColor = System.Drawing.SystemColors.Window
        Me.LanguageBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.LanguageBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LanguageBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LanguageBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LanguageBox.Location = New System.Drawing.Point(12, 17)
        Me.LanguageBox.Margin = New System.Windows.Forms.Padding(4)
        Me.LanguageBox.Name = "FilElimMemo_Combo_44"
        Me.LanguageBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LanguageBox.Size = New System.Drawing.Size(276, 25)
        Me.LanguageBox.TabIndex = 12
        '
        'ApplyButton2
        '
        Me.ApplyButton2.BackColor = System.Drawing.SystemColors.Control
        Me.ApplyButton2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ApplyButton2.Enabled = False
        Me.ApplyButton2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ApplyButton2.Location = New System.Drawing.Point(4, 224)
        Me.ApplyButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.ApplyButton2.Name = "ApplyButton2"
        Me.ApplyButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ApplyButton2.Size = New System.Drawing.Size(297, 26)
        Me.ApplyButton2.TabIndex = 28
        Me.ApplyButton2.Text = "FmButtonChoose"
        Me.ApplyButton2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ApplyButton2.UseVisualStyleBackColor = False
        '
        'ActionGroup
        '
        Me.ActionGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ActionGroup.Controls.Add(Me.ThemeBox)
        Me.ActionGroup.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionGroup.ForeColor = System.Drawing.Color.White
        Me.ActionGroup.Location = New System.Drawing.Point(4, 142)
        Me.ActionGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ActionGroup.Name = "ActionGroup"
        Me.ActionGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.ActionGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ActionGroup.Size = New System.Drawing.Size(297, 52)
        Me.ActionGroup.TabIndex = 24
        Me.ActionGroup.TabStop = False
        Me.ActionGroup.Text = "Few Lines"
        '
        'ThemeBox
        '
        Me.ThemeBox.BackColor = System.Drawing.SystemColors.Window
        Me.ThemeBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThemeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ThemeBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThemeBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ThemeBox.Location = New System.Drawing.Point(12, 17)
        Me.ThemeBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ThemeBox.Name = "ThemeBox"
        Me.ThemeBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThemeBox.Size = New System.Drawing.Size(276, 25)
        Me.ThemeBox.TabIndex = 10
        '
        'StatusPanel
        '
        Me.StatusPanel.Controls.Add(Me.RefreshButton)
        Me.StatusPanel.Controls.Add(Me.ExportButton)
        Me.StatusPanel.Controls.Add(Me.HelpButton)
        Me.StatusPanel.Controls.Add(Me.DragButton)
        Me.StatusPanel.Location = New System.Drawing.Point(1441, 224)
        Me.StatusPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.StatusPanel.Name = "frmPanel_06_THES"
        Me.StatusPanel.Size = New System.Drawing.Size(307, 53)
        Me.StatusPanel.TabIndex = 43
        '
        'RefreshButton
        '
        Me.RefreshButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RefreshButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RefreshButton.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RefreshButton.Image = CType(resources.GetObject("FmDataGridView4.Image"), System.Drawing.Image)
        Me.RefreshButton.Location = New System.Drawing.Point(173, 4)
        Me.RefreshButton.Margin = New System.Windows.Forms.Padding(4)
        Me.RefreshButton.Name = "FmDataGridView4"
        Me.RefreshButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RefreshButton.Size = New System.Drawing.Size(49, 46)
        Me.RefreshButton.TabIndex = 77
        Me.RefreshButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RefreshButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Image = CType(resources.GetObject("FmDataGridView3.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(253, 4)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(4)
        Me.HelpButton.Name = "FmDataGridView3"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(49, 46)
        Me.HelpButton.TabIndex = 31
        Me.HelpButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'DragButton
        '
        Me.DragButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DragButton.ContextMenuStrip = Me.RowMenu
        Me.DragButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DragButton.Enabled = False
        Me.DragButton.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DragButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DragButton.Image = CType(resources.GetObject("DragButton.Image"), System.Drawing.Image)
        Me.DragButton.Location = New System.Drawing.Point(7, 4)
        Me.DragButton.Margin = New System.Windows.Forms.Padding(4)
        Me.DragButton.Name = "DragButton"
        Me.DragButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DragButton.Size = New System.Drawing.Size(49, 46)
        Me.DragButton.TabIndex = 29
        Me.DragButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.DragButton.UseVisualStyleBackColor = False
        '
        'FooterPanel
        '
        Me.FooterPanel.Controls.Add(Me.StatusLabel)
        Me.FooterPanel.Controls.Add(Me.PreviousButton)
        Me.FooterPanel.Controls.Add(Me.NextButton2)
        Me.FooterPanel.Controls.Add(Me.TitleLabel)
        Me.FooterPanel.Controls.Add(Me.LogoPicture2)
        Me.FooterPanel.Location = New System.Drawing.Point(404, 55)
        Me.FooterPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.FooterPanel.Name = "frmPanel_07_SEGM"
        Me.FooterPanel.Size = New System.Drawing.Size(896, 767)
        Me.FooterPanel.TabIndex = 44
        '
        'MarginPanel
        '
        Me.MarginPanel.Controls.Add(Me.PrimaryChart)
        Me.MarginPanel.Controls.Add(Me.SecondaryChart)
        Me.MarginPanel.Controls.Add(Me.HelpBrowser)
        Me.MarginPanel.Controls.Add(Me.DataGrid)
        Me.MarginPanel.Location = New System.Drawing.Point(333, 55)
        Me.MarginPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.MarginPanel.Name = "FilElimMemo_05"
        Me.MarginPanel.Size = New System.Drawing.Size(819, 634)
        Me.MarginPanel.TabIndex = 93
        Me.MarginPanel.Visible = False
        '
        'PrimaryChart
        '
        Me.PrimaryChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrimaryChart.Location = New System.Drawing.Point(0, 0)
        Me.PrimaryChart.Margin = New System.Windows.Forms.Padding(4)
        Me.PrimaryChart.Name = "Fs_PES_ElimMemo_Immagine"
        Me.PrimaryChart.Size = New System.Drawing.Size(819, 634)
        Me.PrimaryChart.TabIndex = 94
        Me.PrimaryChart.Text = "Fs_PES_ElimMemo_Immagine"
        '
        'SecondaryChart
        '
        Me.SecondaryChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SecondaryChart.Location = New System.Drawing.Point(0, 0)
        Me.SecondaryChart.Margin = New System.Windows.Forms.Padding(4)
        Me.SecondaryChart.Name = "Fs_Pego_ElimMemo_Immagine"
        Me.SecondaryChart.Size = New System.Drawing.Size(819, 634)
        Me.SecondaryChart.TabIndex = 93
        Me.SecondaryChart.Text = "Fs_Pego_ElimMemo_Immagine"
        '
        'HelpBrowser
        '
        Me.HelpBrowser.Location = New System.Drawing.Point(0, 0)
        Me.HelpBrowser.Margin = New System.Windows.Forms.Padding(4)
        Me.HelpBrowser.MinimumSize = New System.Drawing.Size(27, 25)
        Me.HelpBrowser.Name = "PE_elim_docum_WebBrowser2_Lab"
        Me.HelpBrowser.Size = New System.Drawing.Size(819, 634)
        Me.HelpBrowser.TabIndex = 92
        Me.HelpBrowser.Visible = False
        '
        'DataGrid
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.AllowUserToDeleteRows = False
        Me.DataGrid.AllowUserToOrderColumns = True
        Me.DataGrid.AllowUserToResizeRows = False
        Me.DataGrid.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.ContextMenuStrip = Me.GridMenu
        Me.DataGrid.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGrid.EnableHeadersVisualStyles = False
        Me.DataGrid.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGrid.MultiSelect = False
        Me.DataGrid.Name = "FsElim_Memo_Visual_Grid"
        Me.DataGrid.RowHeadersWidth = 51
        Me.DataGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGrid.ShowCellToolTips = False
        Me.DataGrid.Size = New System.Drawing.Size(819, 634)
        Me.DataGrid.TabIndex = 91
        '
        'GridMenu
        '
        Me.GridMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.GridMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem, Me.ViewMenuItem, Me.MenuItem01})
        Me.GridMenu.Name = "ContextMenuStrip1"
        Me.GridMenu.Size = New System.Drawing.Size(271, 76)
        '
        'FileMenuItem
        '
        Me.FileMenuItem.Name = "CopyToWordToolStripMenuItem"
        Me.FileMenuItem.Size = New System.Drawing.Size(270, 24)
        Me.FileMenuItem.Text = "ToolStripMenuItem9_FilElimMemo"
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.Name = "CopyToExcelToolStripMenuItem"
        Me.ViewMenuItem.Size = New System.Drawing.Size(270, 24)
        Me.ViewMenuItem.Text = "ToolStripMenuItem10_FilElimMemo"
        '
        'MenuItem01
        '
        Me.MenuItem01.Name = "CopyToClipBoardToolStripMenuItem"
        Me.MenuItem01.Size = New System.Drawing.Size(270, 24)
        Me.MenuItem01.Text = "ToolStripMenuItem10_Lab5"
        Me.MenuItem01.Visible = False
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.Add(Me.PrintButton)
        Me.HeaderPanel.Controls.Add(Me.RefreshButton2)
        Me.HeaderPanel.Controls.Add(Me.ResetButton)
        Me.HeaderPanel.Controls.Add(Me.NavigateButton)
        Me.HeaderPanel.Controls.Add(Me.LastPageButton)
        Me.HeaderPanel.Location = New System.Drawing.Point(1357, 358)
        Me.HeaderPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.Size = New System.Drawing.Size(307, 53)
        Me.HeaderPanel.TabIndex = 94
        Me.HeaderPanel.Visible = False
        '
        'NavigateButton
        '
        Me.NavigateButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.NavigateButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.NavigateButton.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavigateButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NavigateButton.Image = CType(resources.GetObject("NavigateButton.Image"), System.Drawing.Image)
        Me.NavigateButton.Location = New System.Drawing.Point(253, 4)
        Me.NavigateButton.Margin = New System.Windows.Forms.Padding(4)
        Me.NavigateButton.Name = "NavigateButton"
        Me.NavigateButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NavigateButton.Size = New System.Drawing.Size(49, 46)
        Me.NavigateButton.TabIndex = 31
        Me.NavigateButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.NavigateButton.UseVisualStyleBackColor = False
        '
        'LastPageButton
        '
        Me.LastPageButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LastPageButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.LastPageButton.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LastPageButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LastPageButton.Image = CType(resources.GetObject("LastPageButton.Image"), System.Drawing.Image)
        Me.LastPageButton.Location = New System.Drawing.Point(191, 4)
        Me.LastPageButton.Margin = New System.Windows.Forms.Padding(4)
        Me.LastPageButton.Name = "LastPageButton"
        Me.LastPageButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LastPageButton.Size = New System.Drawing.Size(49, 46)
        Me.LastPageButton.TabIndex = 30
        Me.LastPageButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.LastPageButton.UseVisualStyleBackColor = False
        '
        'EditPanel
        '
        Me.EditPanel.Controls.Add(Me.CloseButton)
        Me.EditPanel.Controls.Add(Me.ResetButton2)
        Me.EditPanel.Controls.Add(Me.OptionsGroup2)
        Me.EditPanel.Controls.Add(Me.ConfirmButton)
        Me.EditPanel.Controls.Add(Me.DeleteButton)
        Me.EditPanel.Controls.Add(Me.ButtonGroup)
        Me.EditPanel.Controls.Add(Me.EditButton)
        Me.EditPanel.Controls.Add(Me.InsertButton)
        Me.EditPanel.Controls.Add(Me.KeywordsLabel)
        Me.EditPanel.Location = New System.Drawing.Point(1456, 667)
        Me.EditPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.EditPanel.Name = "EditPanel"
        Me.EditPanel.Size = New System.Drawing.Size(309, 301)
        Me.EditPanel.TabIndex = 95
        Me.EditPanel.Visible = False
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Image = CType(resources.GetObject("CloseButton.Image"), System.Drawing.Image)
        Me.CloseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CloseButton.Location = New System.Drawing.Point(4, 140)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(297, 26)
        Me.CloseButton.TabIndex = 101
        Me.CloseButton.Text = "FilElimMemo_Button_05"
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'ResetButton2
        '
        Me.ResetButton2.BackColor = System.Drawing.SystemColors.Control
        Me.ResetButton2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResetButton2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ResetButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResetButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton2.Location = New System.Drawing.Point(4, 6)
        Me.ResetButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.ResetButton2.Name = "ResetButton2"
        Me.ResetButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResetButton2.Size = New System.Drawing.Size(297, 26)
        Me.ResetButton2.TabIndex = 100
        Me.ResetButton2.Text = "ResetButton2"
        Me.ResetButton2.UseVisualStyleBackColor = False
        '
        'OptionsGroup2
        '
        Me.OptionsGroup2.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OptionsGroup2.Controls.Add(Me.MeasureComboBox)
        Me.OptionsGroup2.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsGroup2.ForeColor = System.Drawing.Color.White
        Me.OptionsGroup2.Location = New System.Drawing.Point(4, 82)
        Me.OptionsGroup2.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup2.Name = "OptionsGroup2"
        Me.OptionsGroup2.Padding = New System.Windows.Forms.Padding(0)
        Me.OptionsGroup2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionsGroup2.Size = New System.Drawing.Size(300, 52)
        Me.OptionsGroup2.TabIndex = 33
        Me.OptionsGroup2.TabStop = False
        Me.OptionsGroup2.Text = "OptionsGroup2"
        '
        'MeasureComboBox
        '
        Me.MeasureComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.MeasureComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeasureComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MeasureComboBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeasureComboBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MeasureComboBox.Location = New System.Drawing.Point(12, 18)
        Me.MeasureComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.MeasureComboBox.Name = "MeasureComboBox"
        Me.MeasureComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeasureComboBox.Size = New System.Drawing.Size(276, 25)
        Me.MeasureComboBox.TabIndex = 12
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.SystemColors.Control
        Me.ConfirmButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConfirmButton.Enabled = False
        Me.ConfirmButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfirmButton.Location = New System.Drawing.Point(4, 246)
        Me.ConfirmButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmButton.Size = New System.Drawing.Size(297, 26)
        Me.ConfirmButton.TabIndex = 31
        Me.ConfirmButton.Text = "FilElimMemo_Here_Button_02"
        Me.ConfirmButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.SystemColors.Control
        Me.DeleteButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteButton.Enabled = False
        Me.DeleteButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteButton.Location = New System.Drawing.Point(4, 219)
        Me.DeleteButton.Margin = New System.Windows.Forms.Padding(4)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteButton.Size = New System.Drawing.Size(297, 26)
        Me.DeleteButton.TabIndex = 30
        Me.DeleteButton.Text = "DeleteButton"
        Me.DeleteButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'ButtonGroup
        '
        Me.ButtonGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonGroup.Controls.Add(Me.FontBox)
        Me.ButtonGroup.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGroup.ForeColor = System.Drawing.Color.White
        Me.ButtonGroup.Location = New System.Drawing.Point(4, 31)
        Me.ButtonGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonGroup.Name = "ButtonGroup"
        Me.ButtonGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.ButtonGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonGroup.Size = New System.Drawing.Size(300, 52)
        Me.ButtonGroup.TabIndex = 25
        Me.ButtonGroup.TabStop = False
        Me.ButtonGroup.Text = "OptionsGroup2"
        '
        'FontBox
        '
        Me.FontBox.BackColor = System.Drawing.SystemColors.Window
        Me.FontBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.FontBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FontBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FontBox.Location = New System.Drawing.Point(12, 17)
        Me.FontBox.Margin = New System.Windows.Forms.Padding(4)
        Me.FontBox.Name = "FontBox"
        Me.FontBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FontBox.Size = New System.Drawing.Size(276, 25)
        Me.FontBox.TabIndex = 12
        '
        'EditButton
        '
        Me.EditButton.BackColor = System.Drawing.SystemColors.Control
        Me.EditButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.EditButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EditButton.Location = New System.Drawing.Point(4, 192)
        Me.EditButton.Margin = New System.Windows.Forms.Padding(4)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EditButton.Size = New System.Drawing.Size(297, 26)
        Me.EditButton.TabIndex = 28
        Me.EditButton.Text = "EditButton"
        Me.EditButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.EditButton.UseVisualStyleBackColor = False
        '
        'InsertButton
        '
        Me.InsertButton.BackColor = System.Drawing.SystemColors.Control
        Me.InsertButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.InsertButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsertButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InsertButton.Location = New System.Drawing.Point(4, 166)
        Me.InsertButton.Margin = New System.Windows.Forms.Padding(4)
        Me.InsertButton.Name = "InsertButton"
        Me.InsertButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InsertButton.Size = New System.Drawing.Size(297, 26)
        Me.InsertButton.TabIndex = 27
        Me.InsertButton.Text = "InsertButton"
        Me.InsertButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.InsertButton.UseVisualStyleBackColor = False
        '
        'ApplyButton
        '
        Me.ApplyButton.BackColor = System.Drawing.SystemColors.Control
        Me.ApplyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ApplyButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ApplyButton.Image = CType(resources.GetObject("FilElimMemo_Here_Button_03.Image"), System.Drawing.Image)
        Me.ApplyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ApplyButton.Location = New System.Drawing.Point(20, 704)
        Me.ApplyButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ApplyButton.Name = "FilElimMemo_Here_Button_03"
        Me.ApplyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ApplyButton.Size = New System.Drawing.Size(300, 26)
        Me.ApplyButton.TabIndex = 96
        Me.ApplyButton.Text = "FilElimMemo_Button_05"
        Me.ApplyButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ApplyButton.UseVisualStyleBackColor = False
        Me.ApplyButton.Visible = False
        '
        'MainToolStrip
        '
        Me.MainToolStrip.BackColor = System.Drawing.Color.White
        Me.MainToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolButton, Me.SaveToolButton, Me.SplitToolButton, Me.SearchTextBox})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "ToolStrip1"
        Me.MainToolStrip.Size = New System.Drawing.Size(1924, 63)
        Me.MainToolStrip.TabIndex = 122
        Me.MainToolStrip.Text = "ToolStrip1"
        Me.MainToolStrip.Visible = False
        '
        'OpenToolButton
        '
        Me.OpenToolButton.AutoSize = False
        Me.OpenToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolButton.Image = CType(resources.GetObject("BottSu.Image"), System.Drawing.Image)
        Me.OpenToolButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OpenToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolButton.Name = "BottSu"
        Me.OpenToolButton.Size = New System.Drawing.Size(60, 60)
        Me.OpenToolButton.Text = "ToolStripButtonUp"
        '
        'SaveToolButton
        '
        Me.SaveToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolButton.Image = CType(resources.GetObject("BottGiu.Image"), System.Drawing.Image)
        Me.SaveToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolButton.Name = "BottGiu"
        Me.SaveToolButton.Size = New System.Drawing.Size(29, 60)
        Me.SaveToolButton.Text = "ToolStripButtonDown"
        '
        'SplitToolButton
        '
        Me.SplitToolButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem, Me.SaveTextMenuItem})
        Me.SplitToolButton.Name = "ToolStripSplitButton1"
        Me.SplitToolButton.Size = New System.Drawing.Size(19, 60)
        Me.SplitToolButton.Visible = False
        '
        'EditMenuItem
        '
        Me.EditMenuItem.Name = "BottoneStampa1"
        Me.EditMenuItem.Size = New System.Drawing.Size(142, 26)
        Me.EditMenuItem.Text = "Stampa1"
        '
        'SaveTextMenuItem
        '
        Me.SaveTextMenuItem.Name = "SalvaComeTXT"
        Me.SaveTextMenuItem.Size = New System.Drawing.Size(142, 26)
        Me.SaveTextMenuItem.Text = "SalvaComeTXT"
        '
        'SearchTextBox
        '
        Me.SearchTextBox.BackColor = System.Drawing.Color.White
        Me.SearchTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SearchTextBox.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Bold)
        Me.SearchTextBox.Name = "ToolStripTextBox1"
        Me.SearchTextBox.ReadOnly = True
        Me.SearchTextBox.Size = New System.Drawing.Size(1600, 63)
        Me.SearchTextBox.Text = "..........Searching CODE"
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.BrowseButton)
        Me.ContentPanel.Controls.Add(Me.FilterGroup2)
        Me.ContentPanel.Controls.Add(Me.NextButton)
        Me.ContentPanel.Controls.Add(Me.BackButton)
        Me.ContentPanel.Controls.Add(Me.SummaryGroup)
        Me.ContentPanel.Controls.Add(Me.CancelButton)
        Me.ContentPanel.Controls.Add(Me.DetailsGroup)
        Me.ContentPanel.Controls.Add(Me.DetailsLabel)
        Me.ContentPanel.Location = New System.Drawing.Point(1481, 111)
        Me.ContentPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ContentPanel.Name = "frmPanel_02_TAGS"
        Me.ContentPanel.Size = New System.Drawing.Size(309, 264)
        Me.ContentPanel.TabIndex = 124
        Me.ContentPanel.Visible = False
        '
        'BrowseButton
        '
        Me.BrowseButton.BackColor = System.Drawing.SystemColors.Control
        Me.BrowseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.BrowseButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BrowseButton.Image = CType(resources.GetObject("FilElimMemo_Button_04.Image"), System.Drawing.Image)
        Me.BrowseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BrowseButton.Location = New System.Drawing.Point(7, 155)
        Me.BrowseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.BrowseButton.Name = "FilElimMemo_Button_04"
        Me.BrowseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BrowseButton.Size = New System.Drawing.Size(297, 26)
        Me.BrowseButton.TabIndex = 33
        Me.BrowseButton.Text = "FilElimMemo_Button_05"
        Me.BrowseButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BrowseButton.UseVisualStyleBackColor = False
        '
        'FilterGroup2
        '
        Me.FilterGroup2.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FilterGroup2.Controls.Add(Me.FilterComboBox)
        Me.FilterGroup2.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterGroup2.ForeColor = System.Drawing.Color.White
        Me.FilterGroup2.Location = New System.Drawing.Point(4, 101)
        Me.FilterGroup2.Margin = New System.Windows.Forms.Padding(4)
        Me.FilterGroup2.Name = "FilElimMemo_Left"
        Me.FilterGroup2.Padding = New System.Windows.Forms.Padding(0)
        Me.FilterGroup2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FilterGroup2.Size = New System.Drawing.Size(297, 50)
        Me.FilterGroup2.TabIndex = 32
        Me.FilterGroup2.TabStop = False
        Me.FilterGroup2.Text = "FilElimMemo_Left"
        '
        'FilterComboBox
        '
        Me.FilterComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.FilterComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.FilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterComboBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterComboBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FilterComboBox.Location = New System.Drawing.Point(12, 17)
        Me.FilterComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.FilterComboBox.Name = "FilElimMemo_Combo_01"
        Me.FilterComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FilterComboBox.Size = New System.Drawing.Size(276, 25)
        Me.FilterComboBox.TabIndex = 10
        '
        'NextButton
        '
        Me.NextButton.BackColor = System.Drawing.SystemColors.Control
        Me.NextButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.NextButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NextButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NextButton.Location = New System.Drawing.Point(3, 214)
        Me.NextButton.Margin = New System.Windows.Forms.Padding(4)
        Me.NextButton.Name = "FilElimMemo_Here_Button_01"
        Me.NextButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NextButton.Size = New System.Drawing.Size(300, 26)
        Me.NextButton.TabIndex = 31
        Me.NextButton.Text = "FilElimMemo_Here_Button_02"
        Me.NextButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.NextButton.UseVisualStyleBackColor = False
        '
        'BackButton
        '
        Me.BackButton.BackColor = System.Drawing.SystemColors.Control
        Me.BackButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.BackButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BackButton.Location = New System.Drawing.Point(3, 185)
        Me.BackButton.Margin = New System.Windows.Forms.Padding(4)
        Me.BackButton.Name = "FilElimMemo_Here_Button_02"
        Me.BackButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BackButton.Size = New System.Drawing.Size(300, 26)
        Me.BackButton.TabIndex = 30
        Me.BackButton.Text = "FilElimMemo_Here_Button_01"
        Me.BackButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BackButton.UseVisualStyleBackColor = False
        '
        'SummaryGroup
        '
        Me.SummaryGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SummaryGroup.Controls.Add(Me.SortComboBox)
        Me.SummaryGroup.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryGroup.ForeColor = System.Drawing.Color.White
        Me.SummaryGroup.Location = New System.Drawing.Point(4, 0)
        Me.SummaryGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.SummaryGroup.Name = "FilElimMemo_Center"
        Me.SummaryGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.SummaryGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SummaryGroup.Size = New System.Drawing.Size(300, 50)
        Me.SummaryGroup.TabIndex = 25
        Me.SummaryGroup.TabStop = False
        Me.SummaryGroup.Text = "FilElimMemo_Center"
        '
        'SortComboBox
        '
        Me.SortComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.SortComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.SortComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SortComboBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SortComboBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SortComboBox.Location = New System.Drawing.Point(12, 17)
        Me.SortComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SortComboBox.Name = "FilElimMemo_Combo_02"
        Me.SortComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SortComboBox.Size = New System.Drawing.Size(276, 25)
        Me.SortComboBox.TabIndex = 12
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Location = New System.Drawing.Point(4, 108)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(300, 26)
        Me.CancelButton.TabIndex = 27
        Me.CancelButton.Text = "FmButtonSearch"
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'DetailsGroup
        '
        Me.DetailsGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DetailsGroup.Controls.Add(Me.UnitComboBox)
        Me.DetailsGroup.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsGroup.ForeColor = System.Drawing.Color.White
        Me.DetailsGroup.Location = New System.Drawing.Point(4, 50)
        Me.DetailsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.DetailsGroup.Name = "DetailsGroup"
        Me.DetailsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.DetailsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailsGroup.Size = New System.Drawing.Size(300, 50)
        Me.DetailsGroup.TabIndex = 24
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = "DetailsGroup"
        '
        'UnitComboBox
        '
        Me.UnitComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.UnitComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.UnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UnitComboBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitComboBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UnitComboBox.Location = New System.Drawing.Point(12, 17)
        Me.UnitComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.UnitComboBox.Name = "UnitComboBox"
        Me.UnitComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UnitComboBox.Size = New System.Drawing.Size(276, 25)
        Me.UnitComboBox.TabIndex = 10
        '
        'ChartPanel
        '
        Me.ChartPanel.Controls.Add(Me.ChartGroup)
        Me.ChartPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChartPanel.Location = New System.Drawing.Point(0, 0)
        Me.ChartPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ChartPanel.Name = "frmPanel_05_MEMO"
        Me.ChartPanel.Size = New System.Drawing.Size(1749, 75)
        Me.ChartPanel.TabIndex = 125
        Me.ChartPanel.Visible = False
        '
        'ChartGroup
        '
        Me.ChartGroup.Controls.Add(Me.TitleLabel2)
        Me.ChartGroup.Controls.Add(Me.SubtitleLabel)
        Me.ChartGroup.Controls.Add(Me.StatusPicture)
        Me.ChartGroup.Controls.Add(Me.GridRadio)
        Me.ChartGroup.Controls.Add(Me.MatrixRadio)
        Me.ChartGroup.Controls.Add(Me.LogRadio)
        Me.ChartGroup.Controls.Add(Me.PercentRadio)
        Me.ChartGroup.Controls.Add(Me.StackedRadio)
        Me.ChartGroup.Controls.Add(Me.LogoPicture)
        Me.ChartGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.ChartGroup.Location = New System.Drawing.Point(0, 0)
        Me.ChartGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ChartGroup.Name = "ClosureMemoGenerator"
        Me.ChartGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.ChartGroup.Size = New System.Drawing.Size(1749, 70)
        Me.ChartGroup.TabIndex = 98
        Me.ChartGroup.TabStop = False
        '
        'TitleLabel2
        '
        Me.TitleLabel2.AutoSize = True
        Me.TitleLabel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TitleLabel2.Location = New System.Drawing.Point(1529, 44)
        Me.TitleLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel2.Name = "FindNexpg2"
        Me.TitleLabel2.Size = New System.Drawing.Size(566, 17)
        Me.TitleLabel2.TabIndex = 96
        Me.TitleLabel2.Text = "Click to be guided in the creation of the interpretation (Word .docx file)"
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.AutoSize = True
        Me.SubtitleLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SubtitleLabel.Location = New System.Drawing.Point(1529, 21)
        Me.SubtitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SubtitleLabel.Name = "SubtitleLabel"
        Me.SubtitleLabel.Size = New System.Drawing.Size(319, 17)
        Me.SubtitleLabel.TabIndex = 95
        Me.SubtitleLabel.Text = "SubtitleLabel"
        '
        'StatusPicture
        '
        Me.StatusPicture.Image = CType(resources.GetObject("FilElimMemo_ButtonHelp01.Image"), System.Drawing.Image)
        Me.StatusPicture.Location = New System.Drawing.Point(1467, 18)
        Me.StatusPicture.Margin = New System.Windows.Forms.Padding(4)
        Me.StatusPicture.Name = "FilElimMemo_ButtonHelp01"
        Me.StatusPicture.Size = New System.Drawing.Size(53, 49)
        Me.StatusPicture.TabIndex = 94
        Me.StatusPicture.TabStop = False
        '
        'GridRadio
        '
        Me.GridRadio.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GridRadio.AutoSize = True
        Me.GridRadio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridRadio.Location = New System.Drawing.Point(560, 31)
        Me.GridRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.GridRadio.Name = "Label1"
        Me.GridRadio.Size = New System.Drawing.Size(154, 21)
        Me.GridRadio.TabIndex = 93
        Me.GridRadio.Text = "FilElimMemo_ChStop"
        Me.GridRadio.UseVisualStyleBackColor = True
        '
        'MatrixRadio
        '
        Me.MatrixRadio.AutoSize = True
        Me.MatrixRadio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatrixRadio.Location = New System.Drawing.Point(773, 31)
        Me.MatrixRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.MatrixRadio.Name = "MatrixRadio"
        Me.MatrixRadio.Size = New System.Drawing.Size(170, 21)
        Me.MatrixRadio.TabIndex = 92
        Me.MatrixRadio.Text = "MatrixRadio"
        Me.MatrixRadio.UseVisualStyleBackColor = True
        '
        'LogRadio
        '
        Me.LogRadio.AutoSize = True
        Me.LogRadio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogRadio.Location = New System.Drawing.Point(1203, 31)
        Me.LogRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.LogRadio.Name = "FilElimMemo_Ch1Pg"
        Me.LogRadio.Size = New System.Drawing.Size(166, 21)
        Me.LogRadio.TabIndex = 91
        Me.LogRadio.Text = "FilElimMemo_Ch1Pg"
        Me.LogRadio.UseVisualStyleBackColor = True
        '
        'PercentRadio
        '
        Me.PercentRadio.AutoSize = True
        Me.PercentRadio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentRadio.Location = New System.Drawing.Point(987, 31)
        Me.PercentRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.PercentRadio.Name = "FilElimMemo_ChAll"
        Me.PercentRadio.Size = New System.Drawing.Size(127, 21)
        Me.PercentRadio.TabIndex = 90
        Me.PercentRadio.Text = "FilElimMemo_ChAll"
        Me.PercentRadio.UseVisualStyleBackColor = True
        '
        'StackedRadio
        '
        Me.StackedRadio.AutoSize = True
        Me.StackedRadio.Checked = True
        Me.StackedRadio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StackedRadio.Location = New System.Drawing.Point(347, 31)
        Me.StackedRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.StackedRadio.Name = "FilElimMemo_ChPars"
        Me.StackedRadio.Size = New System.Drawing.Size(134, 21)
        Me.StackedRadio.TabIndex = 89
        Me.StackedRadio.TabStop = True
        Me.StackedRadio.Text = "FilElimMemo_ChPars"
        Me.StackedRadio.UseVisualStyleBackColor = True
        '
        'LogoPicture
        '
        Me.LogoPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.LogoPicture.Image = CType(resources.GetObject("FilElimMemo_ButtonHelp02.Image"), System.Drawing.Image)
        Me.LogoPicture.Location = New System.Drawing.Point(19, 15)
        Me.LogoPicture.Margin = New System.Windows.Forms.Padding(4)
        Me.LogoPicture.Name = "FilElimMemo_ButtonHelp02"
        Me.LogoPicture.Size = New System.Drawing.Size(173, 44)
        Me.LogoPicture.TabIndex = 88
        Me.LogoPicture.TabStop = False
        '
        'CaptionLabel
        '
        Me.CaptionLabel.AutoSize = True
        Me.CaptionLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CaptionLabel.Location = New System.Drawing.Point(2023, 410)
        Me.CaptionLabel.Name = "FormDefault2"
        Me.CaptionLabel.Size = New System.Drawing.Size(99, 16)
        Me.CaptionLabel.TabIndex = 130
        Me.CaptionLabel.Text = "FormDefault2"
        Me.CaptionLabel.Visible = False
        '
        'ResultsViewButton
        '
        Me.ResultsViewButton.Location = New System.Drawing.Point(3, 30)
        Me.ResultsViewButton.Name = "ResultsViewButton"
        Me.ResultsViewButton.Size = New System.Drawing.Size(300, 26)
        Me.ResultsViewButton.TabIndex = 131
        Me.ResultsViewButton.Visible = False
        '
        'StartupButton
        '
        Me.StartupButton.Location = New System.Drawing.Point(3, 212)
        Me.StartupButton.Name = "StartupButton"
        Me.StartupButton.Size = New System.Drawing.Size(300, 26)
        Me.StartupButton.TabIndex = 135
        Me.StartupButton.Text = "StartupButton"
        '
        'LBL_TAB06_NAME
        '
        Me.LBL_TAB06_NAME.Location = New System.Drawing.Point(4, 254)
        Me.LBL_TAB06_NAME.Name = "LBL_TAB06_NAME"
        Me.LBL_TAB06_NAME.Size = New System.Drawing.Size(297, 16)
        Me.LBL_TAB06_NAME.TabIndex = 132
        '
        'DetailsLabel
        '
        Me.DetailsLabel.Location = New System.Drawing.Point(4, 244)
        Me.DetailsLabel.Name = "DetailsLabel"
        Me.DetailsLabel.Size = New System.Drawing.Size(297, 16)
        Me.DetailsLabel.TabIndex = 133
        '
        'KeywordsLabel
        '
        Me.KeywordsLabel.Location = New System.Drawing.Point(4, 276)
        Me.KeywordsLabel.Name = "KeywordsLabel"
        Me.KeywordsLabel.Size = New System.Drawing.Size(297, 16)
        Me.KeywordsLabel.TabIndex = 134
        '
        'ChartForm3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1749, 941)
        Me.Controls.Add(Me.GalleryPanel)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Controls.Add(Me.PreviewPicture)
        Me.Controls.Add(Me.ChartPanel)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.SearchBox)
        Me.Controls.Add(Me.EditPanel)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.MarginPanel)
        Me.Controls.Add(Me.StatusPanel)
        Me.Controls.Add(Me.ToolbarPanel)
        Me.Controls.Add(Me.DetailPanel)
        Me.Controls.Add(Me.LayoutPanel)
        Me.Controls.Add(Me.FooterPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ChartForm3"
        Me.Text = "ChartForm3"
        Me.LayoutPanel.ResumeLayout(False)
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderMenu.ResumeLayout(False)
        Me.FilterGroup.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.RowMenu.ResumeLayout(False)
        CType(Me.PreviewPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GalleryPanel.ResumeLayout(False)
        CType(Me.ImageGallery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailPanel.ResumeLayout(False)
        Me.LayoutGroup.ResumeLayout(False)
        CType(Me.LogoPicture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolbarPanel.ResumeLayout(False)
        Me.SortGroup.ResumeLayout(False)
        Me.LanguageGroup.ResumeLayout(False)
        Me.ActionGroup.ResumeLayout(False)
        Me.StatusPanel.ResumeLayout(False)
        Me.FooterPanel.ResumeLayout(False)
        Me.MarginPanel.ResumeLayout(False)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridMenu.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.EditPanel.ResumeLayout(False)
        Me.OptionsGroup2.ResumeLayout(False)
        Me.ButtonGroup.ResumeLayout(False)
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.ContentPanel.ResumeLayout(False)
        Me.FilterGroup2.ResumeLayout(False)
        Me.SummaryGroup.ResumeLayout(False)
        Me.DetailsGroup.ResumeLayout(False)
        Me.ChartPanel.ResumeLayout(False)
        Me.ChartGroup.ResumeLayout(False)
        Me.ChartGroup.PerformLayout()
        CType(Me.StatusPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class

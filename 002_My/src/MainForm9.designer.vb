Partial Friend NotInheritable Class MainForm9
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm9))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.SeriesList = New System.Windows.Forms.ListView()
        Me.PaletteCombo = New System.Windows.Forms.ComboBox()
        Me.GalleryItem1 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me._components)
        Me.GalleryItem2 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem3 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem4 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem5 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem6 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem7 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem8 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem9 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem10 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem11 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem12 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem13 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem14 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem15 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem16 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem17 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem18 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem19 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem20 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem21 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem22 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem23 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem24 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem25 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem26 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem27 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem28 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem29 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem30 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem31 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem32 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem33 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem34 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem35 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem36 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem37 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem38 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem39 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem40 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem41 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem42 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem43 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem44 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem45 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.HintProvider = New System.Windows.Forms.ToolTip(Me._components)
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.StyleCombo = New System.Windows.Forms.ComboBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.SeriesMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox29 = New System.Windows.Forms.Panel()
        Me.ChartGallery = New Nevron.UI.WinForm.Controls.NGalleryPanel()
        Me.GalleryItem46 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem47 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem48 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.PegoChart = New Gigasoft.ProEssentials.Pego()
        Me.ThreeDChart = New Gigasoft.ProEssentials.Pe3do()
        Me.SurfaceChart = New Gigasoft.ProEssentials.Pesgo()
        Me.DetailChart = New Gigasoft.ProEssentials.Pego()
        Me.IconList = New System.Windows.Forms.ImageList(Me._components)
        Me.PrintOptions = New System.Windows.Forms.PrintDialog()
        Me.ColorPicker = New System.Windows.Forms.ColorDialog()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me._components)
        Me.XAxisCombo = New System.Windows.Forms.ComboBox()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.FontPicker = New System.Windows.Forms.FontDialog()
        Me.NotesBox = New System.Windows.Forms.RichTextBox()
        Me.YAxisCombo = New System.Windows.Forms.ComboBox()
        Me.AxisGroup = New System.Windows.Forms.GroupBox()
        Me.Button3 = New Nevron.UI.WinForm.Controls.NButton()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.RemoveButton = New System.Windows.Forms.Button()
        Me.ZAxisCombo = New System.Windows.Forms.ComboBox()
        Me.LegendGroup = New System.Windows.Forms.GroupBox()
        Me.LegendCombo = New System.Windows.Forms.ComboBox()
        Me.LabelGroup = New System.Windows.Forms.GroupBox()
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.ListMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPanel = New System.Windows.Forms.Panel()
        Me.ColorPanel = New System.Windows.Forms.Panel()
        Me.Button17a = New System.Windows.Forms.Button()
        Me.G_LABEL = New Nevron.UI.WinForm.Controls.NButton()
        Me.ExportGroup = New System.Windows.Forms.GroupBox()
        Me.PreviewButton = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.PaletteGroup = New System.Windows.Forms.GroupBox()
        Me.WidthCombo = New System.Windows.Forms.ComboBox()
        Me.Button21 = New System.Windows.Forms.ComboBox()
        Me.FontPanel = New System.Windows.Forms.Panel()
        Me.LogoBox = New System.Windows.Forms.PictureBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ToolbarPanel = New System.Windows.Forms.Panel()
        Me.G_sort_Y = New System.Windows.Forms.GroupBox()
        Me.L_sort_Y = New System.Windows.Forms.RadioButton()
        Me.G_sort_X = New System.Windows.Forms.RadioButton()
        Me.G_delete = New System.Windows.Forms.Button()
        Me.ModeGroup = New System.Windows.Forms.GroupBox()
        Me.ModeOption2 = New System.Windows.Forms.RadioButton()
        Me.ModeOption1 = New System.Windows.Forms.RadioButton()
        Me.L_add_delete = New System.Windows.Forms.GroupBox()
        Me.L_add1 = New System.Windows.Forms.RadioButton()
        Me.L_add2 = New System.Windows.Forms.RadioButton()
        Me.L_sort = New System.Windows.Forms.GroupBox()
        Me.L_mode2 = New System.Windows.Forms.RadioButton()
        Me.L_mode1 = New System.Windows.Forms.RadioButton()
        Me.ImportButton = New System.Windows.Forms.Button()
        Me.FilterGroup = New System.Windows.Forms.GroupBox()
        Me.ColumnList = New System.Windows.Forms.ListView()
        Me.UndoButton = New System.Windows.Forms.Button()
        Me.RedoButton = New System.Windows.Forms.Button()
        Me.GridGroup = New System.Windows.Forms.GroupBox()
        Me.MarkerCombo = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripSplitButton()
        Me.SelectionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CharacteristicsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.G_cockpit_popup = New System.Windows.Forms.ToolStripTextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TextPanel = New System.Windows.Forms.ToolStrip()
        Me.HeaderTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.TextToggleButton = New System.Windows.Forms.ToolStripButton()
        Me.DefaultViewItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewAllItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewSummaryItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewDetailItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewTotalsItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LevelInfoItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewBothItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mi0_File_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.SummaryPageItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.TokenPanel = New System.Windows.Forms.Panel()
        Me.StartButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.Arrange_ListView_Letter = New Nevron.UI.WinForm.Controls.NButton()
        Me.RepeatButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.btn_importa_corpus = New System.Windows.Forms.Button()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.AdvancedButton = New System.Windows.Forms.Button()
        Me.ReportButton = New System.Windows.Forms.Button()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.btnViewResults = New System.Windows.Forms.Button()
        Me.CountWordsButton = New System.Windows.Forms.Button()
        Me.IndicatorsButton = New System.Windows.Forms.Button()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.HelpImageButton = New System.Windows.Forms.Button()
        Me.ProcessControl = New System.Windows.Forms.Button()
        Me.ResultView = New System.Windows.Forms.Button()
        Me.ChiSquareExportButton = New System.Windows.Forms.Button()
        Me.bnm_ok = New System.Windows.Forms.CheckBox()
        Me.bknum_ok = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.HelpModeCheck = New System.Windows.Forms.CheckBox()
        Me.ChiSquareCheck = New System.Windows.Forms.CheckBox()
        Me.SingleTableCheck = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.chb_Normalizzato = New System.Windows.Forms.CheckBox()
        Me.ckbAnalyzeAll = New System.Windows.Forms.CheckBox()
        Me.ckbActOnThis = New System.Windows.Forms.CheckBox()
        Me.LevelOption = New System.Windows.Forms.RadioButton()
        Me.FilterOption = New System.Windows.Forms.RadioButton()
        Me.DefaultViewOption = New System.Windows.Forms.RadioButton()
        Me.DefaultSortOption = New System.Windows.Forms.RadioButton()
        Me.Rb_eliminaLLebbre_Si = New System.Windows.Forms.RadioButton()
        Me.tbTKN = New System.Windows.Forms.TextBox()
        Me.NameBox = New System.Windows.Forms.TextBox()
        Me.cmb_corpus = New System.Windows.Forms.ComboBox()
        Me.GridTitleLabel = New System.Windows.Forms.Label()
        Me.lblNumberofVariables = New System.Windows.Forms.Label()
        Me.RowCountLabel = New System.Windows.Forms.Label()
        Me.lblUnit = New System.Windows.Forms.Label()
        Me.OptionsGroup.SuspendLayout()
        Me.SeriesMenu.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox29.SuspendLayout()
        CType(Me.ChartGallery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AxisGroup.SuspendLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ListMenu.SuspendLayout()
        Me.PreviewPanel.SuspendLayout()
        Me.ColorPanel.SuspendLayout()
        Me.ExportGroup.SuspendLayout()
        Me.PaletteGroup.SuspendLayout()
        Me.FontPanel.SuspendLayout()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolbarPanel.SuspendLayout()
        Me.G_sort_Y.SuspendLayout()
        Me.ModeGroup.SuspendLayout()
        Me.L_add_delete.SuspendLayout()
        Me.L_sort.SuspendLayout()
        Me.FilterGroup.SuspendLayout()
        Me.GridGroup.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OptionsGroup
        '
        Me.OptionsGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OptionsGroup.Controls.Add(Me.SeriesList)
        Me.OptionsGroup.Controls.Add(Me.PaletteCombo)
        Me.OptionsGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.OptionsGroup.ForeColor = System.Drawing.Color.White
        Me.OptionsGroup.Location = New System.Drawing.Point(7, 0)
        Me.OptionsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup.Name = "GroupBox36"
        Me.OptionsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.OptionsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionsGroup.Size = New System.Drawing.Size(223, 235)
        Me.OptionsGroup.TabIndex = 69
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "TEXT SELECTION"
        '
        'SeriesList
        '
        Me.SeriesList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.SeriesList.BackColor = System.Drawing.SystemColors.Window
        Me.SeriesList.CheckBoxes = True
        Me.SeriesList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SeriesList.FullRowSelect = True
        Me.SeriesList.GridLines = True
        Me.SeriesList.HideSelection = False
        Me.SeriesList.LabelEdit = True
        Me.SeriesList.Location = New System.Drawing.Point(13, 55)
        Me.SeriesList.Margin = New System.Windows.Forms.Padding(4)
        Me.SeriesList.Name = "ListView1"
        Me.SeriesList.Size = New System.Drawing.Size(196, 173)
        Me.SeriesList.TabIndex = 54
        Me.SeriesList.UseCompatibleStateImageBehavior = False
        Me.SeriesList.View = System.Windows.Forms.View.Details
        '
        'PaletteCombo
        '
        Me.PaletteCombo.BackColor = System.Drawing.SystemColors.Window
        Me.PaletteCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.PaletteCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaletteCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PaletteCombo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PaletteCombo.Location = New System.Drawing.Point(17, 23)
        Me.PaletteCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.PaletteCombo.Name = "G_cod"
        Me.PaletteCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PaletteCombo.Size = New System.Drawing.Size(192, 25)
        Me.PaletteCombo.Sorted = True
        Me.PaletteCombo.TabIndex = 53
        '
        'GalleryItem1
        '
        Me.GalleryItem1.Label.ImageIndex = 0
        Me.GalleryItem1.Label.ImageList = Me.ImageList1
        Me.GalleryItem1.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem1.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem1.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "app2")
        Me.ImageList1.Images.SetKeyName(1, "cp1")
        Me.ImageList1.Images.SetKeyName(2, "bk1")
        Me.ImageList1.Images.SetKeyName(3, "di1")
        Me.ImageList1.Images.SetKeyName(4, "do1")
        Me.ImageList1.Images.SetKeyName(5, "et1")
        Me.ImageList1.Images.SetKeyName(6, "ft1")
        Me.ImageList1.Images.SetKeyName(7, "hp1")
        Me.ImageList1.Images.SetKeyName(8, "im1")
        Me.ImageList1.Images.SetKeyName(9, "nu1")
        Me.ImageList1.Images.SetKeyName(10, "nw1")
        Me.ImageList1.Images.SetKeyName(11, "qc1")
        Me.ImageList1.Images.SetKeyName(12, "rl1")
        Me.ImageList1.Images.SetKeyName(13, "us1")
        Me.ImageList1.Images.SetKeyName(14, "xl1")
        Me.ImageList1.Images.SetKeyName(15, "bm1")
        Me.ImageList1.Images.SetKeyName(16, "tk1")
        Me.ImageList1.Images.SetKeyName(17, "tm1")
        Me.ImageList1.Images.SetKeyName(18, "wh1")
        Me.ImageList1.Images.SetKeyName(19, "NI1")
        Me.ImageList1.Images.SetKeyName(20, "CK1")
        Me.ImageList1.Images.SetKeyName(21, "ES1")
        Me.ImageList1.Images.SetKeyName(22, "VX1")
        Me.ImageList1.Images.SetKeyName(23, "GO1")
        Me.ImageList1.Images.SetKeyName(24, "GR1")
        Me.ImageList1.Images.SetKeyName(25, "nivap")
        Me.ImageList1.Images.SetKeyName(26, "pcm1")
        Me.ImageList1.Images.SetKeyName(27, "LUN1")
        Me.ImageList1.Images.SetKeyName(28, "LI1")
        Me.ImageList1.Images.SetKeyName(29, "ME1")
        Me.ImageList1.Images.SetKeyName(30, "or1")
        Me.ImageList1.Images.SetKeyName(31, "PA1")
        Me.ImageList1.Images.SetKeyName(32, "ra1")
        Me.ImageList1.Images.SetKeyName(33, "rc1")
        Me.ImageList1.Images.SetKeyName(34, "he1")
        Me.ImageList1.Images.SetKeyName(35, "ri1")
        Me.ImageList1.Images.SetKeyName(36, "se1")
        Me.ImageList1.Images.SetKeyName(37, "sl1")
        Me.ImageList1.Images.SetKeyName(38, "sp1")
        Me.ImageList1.Images.SetKeyName(39, "ta1")
        Me.ImageList1.Images.SetKeyName(40, "te1")
        Me.ImageList1.Images.SetKeyName(41, "tp1")
        Me.ImageList1.Images.SetKeyName(42, "zo1")
        Me.ImageList1.Images.SetKeyName(43, "zo4")
        Me.ImageList1.Images.SetKeyName(44, "zo3")
        Me.ImageList1.Images.SetKeyName(45, "")
        Me.ImageList1.Images.SetKeyName(46, "")
        Me.ImageList1.Images.SetKeyName(47, "")
        '
        'GalleryItem2
        '
        Me.GalleryItem2.Label.ImageIndex = 1
        Me.GalleryItem2.Label.ImageList = Me.ImageList1
        Me.GalleryItem2.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem2.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem2.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem3
        '
        Me.GalleryItem3.Label.ImageIndex = 2
        Me.GalleryItem3.Label.ImageList = Me.ImageList1
        Me.GalleryItem3.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem3.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem3.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem4
        '
        Me.GalleryItem4.Label.ImageIndex = 3
        Me.GalleryItem4.Label.ImageList = Me.ImageList1
        Me.GalleryItem4.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem4.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem4.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem5
        '
        Me.GalleryItem5.Label.ImageIndex = 4
        Me.GalleryItem5.Label.ImageList = Me.ImageList1
        Me.GalleryItem5.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem5.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem5.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem6
        '
        Me.GalleryItem6.Label.ImageIndex = 5
        Me.GalleryItem6.Label.ImageList = Me.ImageList1
        Me.GalleryItem6.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem6.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem6.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem7
        '
        Me.GalleryItem7.Label.ImageIndex = 6
        Me.GalleryItem7.Label.ImageList = Me.ImageList1
        Me.GalleryItem7.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem7.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem7.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem8
        '
        Me.GalleryItem8.Label.ImageIndex = 7
        Me.GalleryItem8.Label.ImageList = Me.ImageList1
        Me.GalleryItem8.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem8.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem8.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem9
        '
        Me.GalleryItem9.Label.ImageIndex = 8
        Me.GalleryItem9.Label.ImageList = Me.ImageList1
        Me.GalleryItem9.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem9.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem9.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem10
        '
        Me.GalleryItem10.Label.ImageIndex = 9
        Me.GalleryItem10.Label.ImageList = Me.ImageList1
        Me.GalleryItem10.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem10.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem10.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem11
        '
        Me.GalleryItem11.Label.ImageIndex = 10
        Me.GalleryItem11.Label.ImageList = Me.ImageList1
        Me.GalleryItem11.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem11.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem11.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem12
        '
        Me.GalleryItem12.Label.ImageIndex = 11
        Me.GalleryItem12.Label.ImageList = Me.ImageList1
        Me.GalleryItem12.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem12.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem12.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem13
        '
        Me.GalleryItem13.Label.ImageIndex = 12
        Me.GalleryItem13.Label.ImageList = Me.ImageList1
        Me.GalleryItem13.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem13.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem13.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem14
        '
        Me.GalleryItem14.Label.ImageIndex = 13
        Me.GalleryItem14.Label.ImageList = Me.ImageList1
        Me.GalleryItem14.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem14.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem14.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem15
        '
        Me.GalleryItem15.Label.ImageIndex = 14
        Me.GalleryItem15.Label.ImageList = Me.ImageList1
        Me.GalleryItem15.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem15.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem15.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem16
        '
        Me.GalleryItem16.Label.ImageIndex = 15
        Me.GalleryItem16.Label.ImageList = Me.ImageList1
        Me.GalleryItem16.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem16.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem16.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem17
        '
        Me.GalleryItem17.Label.ImageIndex = 16
        Me.GalleryItem17.Label.ImageList = Me.ImageList1
        Me.GalleryItem17.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem17.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem17.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem18
        '
        Me.GalleryItem18.Label.ImageIndex = 17
        Me.GalleryItem18.Label.ImageList = Me.ImageList1
        Me.GalleryItem18.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem18.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem18.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem19
        '
        Me.GalleryItem19.Label.ImageIndex = 18
        Me.GalleryItem19.Label.ImageList = Me.ImageList1
        Me.GalleryItem19.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem19.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem19.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem20
        '
        Me.GalleryItem20.Label.ImageIndex = 19
        Me.GalleryItem20.Label.ImageList = Me.ImageList1
        Me.GalleryItem20.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem20.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem20.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem21
        '
        Me.GalleryItem21.Label.ImageIndex = 20
        Me.GalleryItem21.Label.ImageList = Me.ImageList1
        Me.GalleryItem21.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem21.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem21.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem22
        '
        Me.GalleryItem22.Label.ImageIndex = 21
        Me.GalleryItem22.Label.ImageList = Me.ImageList1
        Me.GalleryItem22.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem22.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem22.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem23
        '
        Me.GalleryItem23.Label.ImageIndex = 22
        Me.GalleryItem23.Label.ImageList = Me.ImageList1
        Me.GalleryItem23.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem23.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem23.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem24
        '
        Me.GalleryItem24.Label.ImageIndex = 23
        Me.GalleryItem24.Label.ImageList = Me.ImageList1
        Me.GalleryItem24.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem24.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem24.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem25
        '
        Me.GalleryItem25.Label.ImageIndex = 24
        Me.GalleryItem25.Label.ImageList = Me.ImageList1
        Me.GalleryItem25.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem25.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem25.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem26
        '
        Me.GalleryItem26.Label.ImageIndex = 25
        Me.GalleryItem26.Label.ImageList = Me.ImageList1
        Me.GalleryItem26.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem26.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem26.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem27
        '
        Me.GalleryItem27.Label.ImageIndex = 26
        Me.GalleryItem27.Label.ImageList = Me.ImageList1
        Me.GalleryItem27.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem27.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem27.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem28
        '
        Me.GalleryItem28.Label.ImageIndex = 27
        Me.GalleryItem28.Label.ImageList = Me.ImageList1
        Me.GalleryItem28.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem28.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem28.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem29
        '
        Me.GalleryItem29.Label.ImageIndex = 28
        Me.GalleryItem29.Label.ImageList = Me.ImageList1
        Me.GalleryItem29.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem29.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem29.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem30
        '
        Me.GalleryItem30.Label.ImageIndex = 29
        Me.GalleryItem30.Label.ImageList = Me.ImageList1
        Me.GalleryItem30.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem30.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem30.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem31
        '
        Me.GalleryItem31.Label.ImageIndex = 30
        Me.GalleryItem31.Label.ImageList = Me.ImageList1
        Me.GalleryItem31.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem31.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem31.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem32
        '
        Me.GalleryItem32.Label.ImageIndex = 31
        Me.GalleryItem32.Label.ImageList = Me.ImageList1
        Me.GalleryItem32.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem32.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem32.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem33
        '
        Me.GalleryItem33.Label.ImageIndex = 32
        Me.GalleryItem33.Label.ImageList = Me.ImageList1
        Me.GalleryItem33.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem33.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem33.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem34
        '
        Me.GalleryItem34.Label.ImageIndex = 33
        Me.GalleryItem34.Label.ImageList = Me.ImageList1
        Me.GalleryItem34.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem34.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem34.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem35
        '
        Me.GalleryItem35.Label.ImageIndex = 34
        Me.GalleryItem35.Label.ImageList = Me.ImageList1
        Me.GalleryItem35.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem35.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem35.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem36
        '
        Me.GalleryItem36.Label.ImageIndex = 35
        Me.GalleryItem36.Label.ImageList = Me.ImageList1
        Me.GalleryItem36.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem36.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem36.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem37
        '
        Me.GalleryItem37.Label.ImageIndex = 36
        Me.GalleryItem37.Label.ImageList = Me.ImageList1
        Me.GalleryItem37.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem37.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem37.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem38
        '
        Me.GalleryItem38.Label.ImageIndex = 37
        Me.GalleryItem38.Label.ImageList = Me.ImageList1
        Me.GalleryItem38.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem38.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem38.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem39
        '
        Me.GalleryItem39.Label.ImageIndex = 38
        Me.GalleryItem39.Label.ImageList = Me.ImageList1
        Me.GalleryItem39.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem39.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem39.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem40
        '
        Me.GalleryItem40.Label.ImageIndex = 39
        Me.GalleryItem40.Label.ImageList = Me.ImageList1
        Me.GalleryItem40.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem40.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem40.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem41
        '
        Me.GalleryItem41.Label.ImageIndex = 40
        Me.GalleryItem41.Label.ImageList = Me.ImageList1
        Me.GalleryItem41.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem41.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem41.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem42
        '
        Me.GalleryItem42.Label.ImageIndex = 41
        Me.GalleryItem42.Label.ImageList = Me.ImageList1
        Me.GalleryItem42.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem42.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem42.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem43
        '
        Me.GalleryItem43.Label.ImageIndex = 42
        Me.GalleryItem43.Label.ImageList = Me.ImageList1
        Me.GalleryItem43.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem43.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem43.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem44
        '
        Me.GalleryItem44.Label.ImageIndex = 43
        Me.GalleryItem44.Label.ImageList = Me.ImageList1
        Me.GalleryItem44.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem44.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem44.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem45
        '
        Me.GalleryItem45.Label.ImageIndex = 44
        Me.GalleryItem45.Label.ImageList = Me.ImageList1
        Me.GalleryItem45.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem45.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem45.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'TitleTextBox
        '
        Me.TitleTextBox.AcceptsReturn = True
        Me.TitleTextBox.BackColor = System.Drawing.Color.White
        Me.TitleTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TitleTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TitleTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TitleTextBox.Location = New System.Drawing.Point(8, 822)
        Me.TitleTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.TitleTextBox.MaxLength = 0
        Me.TitleTextBox.Name = "G_chiave"
        Me.TitleTextBox.ReadOnly = True
        Me.TitleTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleTextBox.Size = New System.Drawing.Size(1053, 14)
        Me.TitleTextBox.TabIndex = 76
        Me.TitleTextBox.Text = "name of the file"
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResetButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResetButton.Image = CType(resources.GetObject("QUIT.Image"), System.Drawing.Image)
        Me.ResetButton.Location = New System.Drawing.Point(179, 1)
        Me.ResetButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ResetButton.Name = "QUIT"
        Me.ResetButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResetButton.Size = New System.Drawing.Size(49, 46)
        Me.ResetButton.TabIndex = 71
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HintProvider.SetToolTip(Me.ResetButton, "I want to exit")
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'ApplyButton
        '
        Me.ApplyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ApplyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ApplyButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ApplyButton.Image = CType(resources.GetObject("showall.Image"), System.Drawing.Image)
        Me.ApplyButton.Location = New System.Drawing.Point(119, 1)
        Me.ApplyButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ApplyButton.Name = "showall"
        Me.ApplyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ApplyButton.Size = New System.Drawing.Size(49, 46)
        Me.ApplyButton.TabIndex = 72
        Me.ApplyButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HintProvider.SetToolTip(Me.ApplyButton, "I want to show all data in the worksheet")
        Me.ApplyButton.UseVisualStyleBackColor = False
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.Enabled = False
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Image = CType(resources.GetObject("Button16.Image"), System.Drawing.Image)
        Me.CloseButton.Location = New System.Drawing.Point(59, 1)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CloseButton.Name = "Button16"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(49, 46)
        Me.CloseButton.TabIndex = 74
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HintProvider.SetToolTip(Me.CloseButton, "The working selection of data")
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'StyleCombo
        '
        Me.StyleCombo.BackColor = System.Drawing.SystemColors.Window
        Me.StyleCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.StyleCombo.Enabled = False
        Me.StyleCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.StyleCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.StyleCombo.Location = New System.Drawing.Point(153, 18)
        Me.StyleCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.StyleCombo.Name = "G_sel"
        Me.StyleCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StyleCombo.Size = New System.Drawing.Size(53, 25)
        Me.StyleCombo.TabIndex = 26
        Me.HintProvider.SetToolTip(Me.StyleCombo, "Manage variables to be analyzed")
        '
        'AddButton
        '
        Me.AddButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AddButton.ContextMenuStrip = Me.SeriesMenu
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddButton.Enabled = False
        Me.AddButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddButton.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.AddButton.Location = New System.Drawing.Point(4, 0)
        Me.AddButton.Margin = New System.Windows.Forms.Padding(4)
        Me.AddButton.Name = "Button11"
        Me.AddButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddButton.Size = New System.Drawing.Size(49, 46)
        Me.AddButton.TabIndex = 75
        Me.AddButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HintProvider.SetToolTip(Me.AddButton, "I want to save as image")
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'SeriesMenu
        '
        Me.SeriesMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.SeriesMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMenuItem, Me.SaveMenuItem})
        Me.SeriesMenu.Name = "ContextMenuStrip1"
        Me.SeriesMenu.Size = New System.Drawing.Size(247, 52)
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "SaveAsMapToolStripMenuItem"
        Me.OpenMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.OpenMenuItem.Text = "Save as image"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Name = "SaveSelectedDataToExcelToolStripMenuItem"
        Me.SaveMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.SaveMenuItem.Text = "Save selected data to Excel"
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(1671, 409)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(21, 20)
        Me.PictureBox3.TabIndex = 129
        Me.PictureBox3.TabStop = False
        Me.HintProvider.SetToolTip(Me.PictureBox3, "Change cockpit size")
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.ChartGallery)
        Me.GroupBox29.Location = New System.Drawing.Point(1355, 76)
        Me.GroupBox29.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(163, 711)
        Me.GroupBox29.TabIndex = 131
        Me.HintProvider.SetToolTip(Me.GroupBox29, "Maps database")
        '
        'ChartGallery
        '
        Me.ChartGallery.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ChartGallery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartGallery.ItemLayout = CType(0, Nevron.UI.WinForm.Controls.GalleryPanelLayout)
        Me.ChartGallery.Items.AddRange(New Nevron.UI.WinForm.Controls.NGalleryItem() {Me.GalleryItem1, Me.GalleryItem2, Me.GalleryItem3, Me.GalleryItem4, Me.GalleryItem5, Me.GalleryItem6, Me.GalleryItem7, Me.GalleryItem8, Me.GalleryItem9, Me.GalleryItem10, Me.GalleryItem11, Me.GalleryItem12, Me.GalleryItem13, Me.GalleryItem14, Me.GalleryItem15, Me.GalleryItem16, Me.GalleryItem17, Me.GalleryItem18, Me.GalleryItem19, Me.GalleryItem20, Me.GalleryItem21, Me.GalleryItem22, Me.GalleryItem23, Me.GalleryItem24, Me.GalleryItem25, Me.GalleryItem26, Me.GalleryItem27, Me.GalleryItem28, Me.GalleryItem29, Me.GalleryItem30, Me.GalleryItem31, Me.GalleryItem32, Me.GalleryItem33, Me.GalleryItem34, Me.GalleryItem35, Me.GalleryItem36, Me.GalleryItem37, Me.GalleryItem38, Me.GalleryItem39, Me.GalleryItem40, Me.GalleryItem41, Me.GalleryItem42, Me.GalleryItem43, Me.GalleryItem44, Me.GalleryItem45, Me.GalleryItem46, Me.GalleryItem47, Me.GalleryItem48})
        Me.ChartGallery.ItemSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.ChartGallery.Location = New System.Drawing.Point(0, 0)
        Me.ChartGallery.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChartGallery.Name = "ChartGallery"
        Me.ChartGallery.Palette.Scheme = CType(0, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.ChartGallery.Size = New System.Drawing.Size(163, 711)
        Me.ChartGallery.TabIndex = 2
        Me.ChartGallery.Text = "ChartGallery"
        Me.ChartGallery.TooltipInfo.InitialDelay = 10
        Me.ChartGallery.VScrollVisibility = CType(2, Nevron.UI.ScrollVisibility)
        '
        'GalleryItem46
        '
        Me.GalleryItem46.Label.Image = CType(resources.GetObject("GalleryItem46.Label.Image"), System.Drawing.Image)
        Me.GalleryItem46.Label.ImageIndex = 45
        Me.GalleryItem46.Label.ImageList = Me.ImageList1
        Me.GalleryItem46.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem46.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem46.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem47
        '
        Me.GalleryItem47.Label.ImageIndex = 46
        Me.GalleryItem47.Label.ImageList = Me.ImageList1
        Me.GalleryItem47.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem47.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem47.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem48
        '
        Me.GalleryItem48.Label.ImageIndex = 47
        Me.GalleryItem48.Label.ImageList = Me.ImageList1
        Me.GalleryItem48.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.GalleryItem48.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem48.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'PegoChart
        '
        Me.PegoChart.Location = New System.Drawing.Point(8, 6)
        Me.PegoChart.Margin = New System.Windows.Forms.Padding(4)
        Me.PegoChart.Name = "PeGo1"
        Me.PegoChart.Size = New System.Drawing.Size(796, 620)
        Me.PegoChart.TabIndex = 89
        Me.PegoChart.Text = "PeGo1"
        '
        'ThreeDChart
        '
        Me.ThreeDChart.Location = New System.Drawing.Point(8, 6)
        Me.ThreeDChart.Margin = New System.Windows.Forms.Padding(4)
        Me.ThreeDChart.Name = "Pe3do1"
        Me.ThreeDChart.Size = New System.Drawing.Size(796, 620)
        Me.ThreeDChart.TabIndex = 88
        Me.ThreeDChart.Text = "Pe3do1"
        '
        'SurfaceChart
        '
        Me.SurfaceChart.Location = New System.Drawing.Point(8, 6)
        Me.SurfaceChart.Margin = New System.Windows.Forms.Padding(4)
        Me.SurfaceChart.Name = "Pesgo1"
        Me.SurfaceChart.Size = New System.Drawing.Size(796, 620)
        Me.SurfaceChart.TabIndex = 87
        Me.SurfaceChart.Text = "Pesgo1"
        '
        'DetailChart
        '
        Me.DetailChart.Location = New System.Drawing.Point(8, 6)
        Me.DetailChart.Margin = New System.Windows.Forms.Padding(4)
        Me.DetailChart.Name = "DetailChart"
        Me.DetailChart.Size = New System.Drawing.Size(796, 620)
        Me.DetailChart.TabIndex = 86
        Me.DetailChart.Text = "DetailChart"
        '
        'IconList
        '
        Me.IconList.ImageStream = CType(resources.GetObject("ImageList4.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconList.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.IconList.Images.SetKeyName(0, "")
        Me.IconList.Images.SetKeyName(1, "")
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Interval = 250
        '
        'XAxisCombo
        '
        Me.XAxisCombo.BackColor = System.Drawing.SystemColors.Window
        Me.XAxisCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.XAxisCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.XAxisCombo.Enabled = False
        Me.XAxisCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.XAxisCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.XAxisCombo.Location = New System.Drawing.Point(16, 79)
        Me.XAxisCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.XAxisCombo.Name = "T_cat"
        Me.XAxisCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.XAxisCombo.Size = New System.Drawing.Size(192, 25)
        Me.XAxisCombo.TabIndex = 30
        '
        'NotesBox
        '
        Me.NotesBox.BackColor = System.Drawing.Color.White
        Me.NotesBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NotesBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotesBox.Location = New System.Drawing.Point(9, 6)
        Me.NotesBox.Margin = New System.Windows.Forms.Padding(4)
        Me.NotesBox.Name = "O_V_contents"
        Me.NotesBox.ReadOnly = True
        Me.NotesBox.Size = New System.Drawing.Size(799, 619)
        Me.NotesBox.TabIndex = 67
        Me.NotesBox.Text = ""
        '
        'YAxisCombo
        '
        Me.YAxisCombo.BackColor = System.Drawing.SystemColors.Window
        Me.YAxisCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.YAxisCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.YAxisCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.YAxisCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.YAxisCombo.Location = New System.Drawing.Point(16, 110)
        Me.YAxisCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.YAxisCombo.Name = "G_categoriesNDE"
        Me.YAxisCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YAxisCombo.Size = New System.Drawing.Size(191, 25)
        Me.YAxisCombo.TabIndex = 18
        '
        'AxisGroup
        '
        Me.AxisGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AxisGroup.Controls.Add(Me.Button3)
        Me.AxisGroup.Controls.Add(Me.Button17)
        Me.AxisGroup.Controls.Add(Me.RemoveButton)
        Me.AxisGroup.Controls.Add(Me.XAxisCombo)
        Me.AxisGroup.Controls.Add(Me.YAxisCombo)
        Me.AxisGroup.Controls.Add(Me.ZAxisCombo)
        Me.AxisGroup.Controls.Add(Me.LegendGroup)
        Me.AxisGroup.Controls.Add(Me.LegendCombo)
        Me.AxisGroup.Controls.Add(Me.LabelGroup)
        Me.AxisGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.AxisGroup.ForeColor = System.Drawing.Color.White
        Me.AxisGroup.Location = New System.Drawing.Point(5, 309)
        Me.AxisGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.AxisGroup.Name = "Button8"
        Me.AxisGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.AxisGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AxisGroup.Size = New System.Drawing.Size(223, 209)
        Me.AxisGroup.TabIndex = 68
        Me.AxisGroup.TabStop = False
        Me.AxisGroup.Text = "DATA SOURCES"
        '
        'Button3
        '
        Me.Button3.Border.BaseColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(23, Byte), Integer))
        Me.Button3.Border.Style = CType(5, Nevron.UI.BorderStyle3D)
        Me.Button3.Enabled = False
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Bold)
        Me.Button3.Image = CType(Resources2.ResourceBitmap06, System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(16, 138)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(193, 28)
        Me.Button3.TabIndex = 101
        Me.Button3.Text = "save selected data to Excel"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button17.Image = CType(resources.GetObject("Button17.Image"), System.Drawing.Image)
        Me.Button17.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button17.Location = New System.Drawing.Point(192, -6)
        Me.Button17.Margin = New System.Windows.Forms.Padding(4)
        Me.Button17.Name = "Button17"
        Me.Button17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button17.Size = New System.Drawing.Size(39, 36)
        Me.Button17.TabIndex = 100
        Me.Button17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button17.UseVisualStyleBackColor = False
        Me.Button17.Visible = False
        '
        'RemoveButton
        '
        Me.RemoveButton.BackColor = System.Drawing.SystemColors.Control
        Me.RemoveButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RemoveButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.RemoveButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RemoveButton.Location = New System.Drawing.Point(16, 166)
        Me.RemoveButton.Margin = New System.Windows.Forms.Padding(4)
        Me.RemoveButton.Name = "Button151"
        Me.RemoveButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RemoveButton.Size = New System.Drawing.Size(193, 28)
        Me.RemoveButton.TabIndex = 44
        Me.RemoveButton.UseVisualStyleBackColor = False
        '
        'ZAxisCombo
        '
        Me.ZAxisCombo.BackColor = System.Drawing.SystemColors.Window
        Me.ZAxisCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ZAxisCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZAxisCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ZAxisCombo.Location = New System.Drawing.Point(29, 38)
        Me.ZAxisCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.ZAxisCombo.Name = "Button13"
        Me.ZAxisCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ZAxisCombo.Size = New System.Drawing.Size(53, 25)
        Me.ZAxisCombo.TabIndex = 40
        '
        'LegendGroup
        '
        Me.LegendGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LegendGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LegendGroup.ForeColor = System.Drawing.Color.White
        Me.LegendGroup.Location = New System.Drawing.Point(19, 18)
        Me.LegendGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.LegendGroup.Name = "G_running"
        Me.LegendGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.LegendGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LegendGroup.Size = New System.Drawing.Size(76, 55)
        Me.LegendGroup.TabIndex = 41
        Me.LegendGroup.TabStop = False
        Me.LegendGroup.Text = "OUTPUT AND ANALYSIS"
        '
        'LegendCombo
        '
        Me.LegendCombo.BackColor = System.Drawing.SystemColors.Window
        Me.LegendCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LegendCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LegendCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LegendCombo.Location = New System.Drawing.Point(144, 37)
        Me.LegendCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.LegendCombo.Name = "Button2"
        Me.LegendCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LegendCombo.Size = New System.Drawing.Size(53, 25)
        Me.LegendCombo.TabIndex = 42
        '
        'LabelGroup
        '
        Me.LabelGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGroup.ForeColor = System.Drawing.Color.White
        Me.LabelGroup.Location = New System.Drawing.Point(132, 17)
        Me.LabelGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelGroup.Name = "Button7"
        Me.LabelGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.LabelGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGroup.Size = New System.Drawing.Size(76, 55)
        Me.LabelGroup.TabIndex = 43
        Me.LabelGroup.TabStop = False
        Me.LabelGroup.Text = "INFORMATIVE"
        '
        'DataGrid
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.AllowUserToDeleteRows = False
        Me.DataGrid.AllowUserToResizeRows = False
        Me.DataGrid.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.ContextMenuStrip = Me.ListMenu
        Me.DataGrid.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGrid.EnableHeadersVisualStyles = False
        Me.DataGrid.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGrid.MultiSelect = False
        Me.DataGrid.Name = "Button15"
        Me.DataGrid.RowHeadersWidth = 51
        Me.DataGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGrid.ShowCellToolTips = False
        Me.DataGrid.Size = New System.Drawing.Size(819, 634)
        Me.DataGrid.TabIndex = 91
        '
        'ListMenu
        '
        Me.ListMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ListMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyMenuItem, Me.PasteMenuItem, Me.DeleteMenuItem, Me.SelectMenuItem, Me.HelpMenuItem})
        Me.ListMenu.Name = "ContextMenuStrip1"
        Me.ListMenu.Size = New System.Drawing.Size(332, 124)
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "LABELToolStripMenuItem"
        Me.CopyMenuItem.Size = New System.Drawing.Size(331, 24)
        Me.CopyMenuItem.Text = "Label"
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = "DELETECOLUMNToolStripMenuItem"
        Me.PasteMenuItem.Size = New System.Drawing.Size(331, 24)
        Me.PasteMenuItem.Text = "Save as image"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = "RENAMECOLUMNToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(331, 24)
        Me.DeleteMenuItem.Text = "Save selected data to Excel"
        '
        'SelectMenuItem
        '
        Me.SelectMenuItem.Name = "CATEGORIESToolStripMenuItem"
        Me.SelectMenuItem.Size = New System.Drawing.Size(331, 24)
        Me.SelectMenuItem.Text = "Categories"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Name = "CHANGEDATATYPEToolStripMenuItem"
        Me.HelpMenuItem.Size = New System.Drawing.Size(331, 24)
        Me.HelpMenuItem.Text = "Change Data type"
        '
        'PreviewPanel
        '
        Me.PreviewPanel.Controls.Add(Me.DataGrid)
        Me.PreviewPanel.Controls.Add(Me.NotesBox)
        Me.PreviewPanel.Controls.Add(Me.PegoChart)
        Me.PreviewPanel.Controls.Add(Me.ThreeDChart)
        Me.PreviewPanel.Controls.Add(Me.SurfaceChart)
        Me.PreviewPanel.Controls.Add(Me.DetailChart)
        Me.PreviewPanel.Location = New System.Drawing.Point(248, 33)
        Me.PreviewPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.PreviewPanel.Name = "Panel5"
        Me.PreviewPanel.Size = New System.Drawing.Size(819, 634)
        Me.PreviewPanel.TabIndex = 92
        '
        'ColorPanel
        '
        Me.ColorPanel.Controls.Add(Me.Button17a)
        Me.ColorPanel.Controls.Add(Me.G_LABEL)
        Me.ColorPanel.Controls.Add(Me.ExportGroup)
        Me.ColorPanel.Controls.Add(Me.HelpButton)
        Me.ColorPanel.Controls.Add(Me.ExportButton)
        Me.ColorPanel.Controls.Add(Me.PaletteGroup)
        Me.ColorPanel.Controls.Add(Me.OptionsGroup)
        Me.ColorPanel.Controls.Add(Me.AxisGroup)
        Me.ColorPanel.Location = New System.Drawing.Point(4, 33)
        Me.ColorPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ColorPanel.Name = "WC_ML"
        Me.ColorPanel.Size = New System.Drawing.Size(236, 781)
        Me.ColorPanel.TabIndex = 94
        '
        'Button17a
        '
        Me.Button17a.BackColor = System.Drawing.SystemColors.Control
        Me.Button17a.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button17a.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold)
        Me.Button17a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button17a.Image = CType(Resources2.ResourceBitmap06, System.Drawing.Image)
        Me.Button17a.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button17a.Location = New System.Drawing.Point(5, 745)
        Me.Button17a.Margin = New System.Windows.Forms.Padding(4)
        Me.Button17a.Name = "Button17a"
        Me.Button17a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button17a.Size = New System.Drawing.Size(223, 30)
        Me.Button17a.TabIndex = 104
        Me.Button17a.Text = "show selected data"
        Me.Button17a.UseVisualStyleBackColor = False
        '
        'G_LABEL
        '
        Me.G_LABEL.Border.BaseColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(23, Byte), Integer))
        Me.G_LABEL.Border.InteractiveBorder = True
        Me.G_LABEL.Border.Style = CType(1, Nevron.UI.BorderStyle3D)
        Me.G_LABEL.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Bold)
        Me.G_LABEL.Image = CType(Resources2.ResourceBitmap14, System.Drawing.Image)
        Me.G_LABEL.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.G_LABEL.Location = New System.Drawing.Point(11, 270)
        Me.G_LABEL.Margin = New System.Windows.Forms.Padding(4)
        Me.G_LABEL.Name = "G_LABEL"
        Me.G_LABEL.Size = New System.Drawing.Size(220, 31)
        Me.G_LABEL.TabIndex = 100
        Me.G_LABEL.Text = "label selected data"
        Me.G_LABEL.UseVisualStyleBackColor = False
        '
        'ExportGroup
        '
        Me.ExportGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ExportGroup.Controls.Add(Me.PreviewButton)
        Me.ExportGroup.Controls.Add(Me.Button25)
        Me.ExportGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportGroup.ForeColor = System.Drawing.Color.White
        Me.ExportGroup.Location = New System.Drawing.Point(4, 618)
        Me.ExportGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ExportGroup.Name = "G_characteristics"
        Me.ExportGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.ExportGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExportGroup.Size = New System.Drawing.Size(223, 91)
        Me.ExportGroup.TabIndex = 99
        Me.ExportGroup.TabStop = False
        Me.ExportGroup.Text = "CHARACTERISTICS"
        '
        'PreviewButton
        '
        Me.PreviewButton.BackColor = System.Drawing.SystemColors.Control
        Me.PreviewButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.PreviewButton.Enabled = False
        Me.PreviewButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PreviewButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PreviewButton.Location = New System.Drawing.Point(15, 52)
        Me.PreviewButton.Margin = New System.Windows.Forms.Padding(4)
        Me.PreviewButton.Name = "Button23"
        Me.PreviewButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PreviewButton.Size = New System.Drawing.Size(193, 28)
        Me.PreviewButton.TabIndex = 46
        Me.PreviewButton.Text = "NewCell string"
        Me.PreviewButton.UseVisualStyleBackColor = False
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.SystemColors.Control
        Me.Button25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button25.Enabled = False
        Me.Button25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button25.Location = New System.Drawing.Point(15, 23)
        Me.Button25.Margin = New System.Windows.Forms.Padding(4)
        Me.Button25.Name = "Button25"
        Me.Button25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button25.Size = New System.Drawing.Size(193, 28)
        Me.Button25.TabIndex = 45
        Me.Button25.Text = "Existing string"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.SystemColors.Control
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold)
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpButton.Location = New System.Drawing.Point(9, 238)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(4)
        Me.HelpButton.Name = "Button24"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(223, 31)
        Me.HelpButton.TabIndex = 98
        Me.HelpButton.Text = "choose suffix-prefix"
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'ExportButton
        '
        Me.ExportButton.BackColor = System.Drawing.SystemColors.Control
        Me.ExportButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExportButton.Enabled = False
        Me.ExportButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExportButton.Location = New System.Drawing.Point(5, 711)
        Me.ExportButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExportButton.Size = New System.Drawing.Size(223, 30)
        Me.ExportButton.TabIndex = 85
        Me.ExportButton.Text = "export"
        Me.ExportButton.UseVisualStyleBackColor = False
        '
        'PaletteGroup
        '
        Me.PaletteGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PaletteGroup.Controls.Add(Me.StyleCombo)
        Me.PaletteGroup.Controls.Add(Me.WidthCombo)
        Me.PaletteGroup.Controls.Add(Me.Button21)
        Me.PaletteGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaletteGroup.ForeColor = System.Drawing.Color.White
        Me.PaletteGroup.Location = New System.Drawing.Point(4, 521)
        Me.PaletteGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.PaletteGroup.Name = "Structures"
        Me.PaletteGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.PaletteGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PaletteGroup.Size = New System.Drawing.Size(223, 91)
        Me.PaletteGroup.TabIndex = 84
        Me.PaletteGroup.TabStop = False
        Me.PaletteGroup.Text = "LOCAL and SESSION SELECTIONS "
        '
        'WidthCombo
        '
        Me.WidthCombo.BackColor = System.Drawing.SystemColors.Window
        Me.WidthCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.WidthCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WidthCombo.Enabled = False
        Me.WidthCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.WidthCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WidthCombo.Location = New System.Drawing.Point(15, 52)
        Me.WidthCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.WidthCombo.Name = "G_temp_chi"
        Me.WidthCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WidthCombo.Size = New System.Drawing.Size(192, 25)
        Me.WidthCombo.TabIndex = 25
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.SystemColors.Window
        Me.Button21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Button21.Enabled = False
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Button21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Button21.Location = New System.Drawing.Point(15, 18)
        Me.Button21.Margin = New System.Windows.Forms.Padding(4)
        Me.Button21.Name = "Button21"
        Me.Button21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button21.Size = New System.Drawing.Size(132, 25)
        Me.Button21.TabIndex = 17
        '
        'FontPanel
        '
        Me.FontPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FontPanel.Controls.Add(Me.AddButton)
        Me.FontPanel.Controls.Add(Me.ResetButton)
        Me.FontPanel.Controls.Add(Me.ApplyButton)
        Me.FontPanel.Controls.Add(Me.CloseButton)
        Me.FontPanel.Location = New System.Drawing.Point(0, 827)
        Me.FontPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.FontPanel.Name = "Codes"
        Me.FontPanel.Size = New System.Drawing.Size(236, 53)
        Me.FontPanel.TabIndex = 95
        '
        'LogoBox
        '
        Me.LogoBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.LogoBox.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.LogoBox.Location = New System.Drawing.Point(228, 287)
        Me.LogoBox.Margin = New System.Windows.Forms.Padding(4)
        Me.LogoBox.Name = "PictureBox18"
        Me.LogoBox.Size = New System.Drawing.Size(21, 20)
        Me.LogoBox.TabIndex = 45
        Me.LogoBox.TabStop = False
        Me.LogoBox.Visible = False
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StatusLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.StatusLabel.Location = New System.Drawing.Point(1096, 33)
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel.Name = "Label20"
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(193, 30)
        Me.StatusLabel.TabIndex = 96
        Me.StatusLabel.Visible = False
        '
        'ToolbarPanel
        '
        Me.ToolbarPanel.Controls.Add(Me.G_sort_Y)
        Me.ToolbarPanel.Controls.Add(Me.G_delete)
        Me.ToolbarPanel.Controls.Add(Me.ModeGroup)
        Me.ToolbarPanel.Controls.Add(Me.L_add_delete)
        Me.ToolbarPanel.Controls.Add(Me.L_sort)
        Me.ToolbarPanel.Controls.Add(Me.ImportButton)
        Me.ToolbarPanel.Controls.Add(Me.FilterGroup)
        Me.ToolbarPanel.Controls.Add(Me.UndoButton)
        Me.ToolbarPanel.Controls.Add(Me.RedoButton)
        Me.ToolbarPanel.Controls.Add(Me.GridGroup)
        Me.ToolbarPanel.Location = New System.Drawing.Point(1096, 76)
        Me.ToolbarPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ToolbarPanel.Name = "Button22"
        Me.ToolbarPanel.Size = New System.Drawing.Size(237, 738)
        Me.ToolbarPanel.TabIndex = 97
        '
        'G_sort_Y
        '
        Me.G_sort_Y.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.G_sort_Y.Controls.Add(Me.L_sort_Y)
        Me.G_sort_Y.Controls.Add(Me.G_sort_X)
        Me.G_sort_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.G_sort_Y.ForeColor = System.Drawing.Color.White
        Me.G_sort_Y.Location = New System.Drawing.Point(9, 202)
        Me.G_sort_Y.Margin = New System.Windows.Forms.Padding(4)
        Me.G_sort_Y.Name = "G_sort_Y"
        Me.G_sort_Y.Padding = New System.Windows.Forms.Padding(0)
        Me.G_sort_Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.G_sort_Y.Size = New System.Drawing.Size(224, 69)
        Me.G_sort_Y.TabIndex = 104
        Me.G_sort_Y.TabStop = False
        Me.G_sort_Y.Text = "reverse"
        '
        'L_sort_Y
        '
        Me.L_sort_Y.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L_sort_Y.Cursor = System.Windows.Forms.Cursors.Default
        Me.L_sort_Y.ForeColor = System.Drawing.Color.White
        Me.L_sort_Y.Location = New System.Drawing.Point(20, 40)
        Me.L_sort_Y.Margin = New System.Windows.Forms.Padding(4)
        Me.L_sort_Y.Name = "L_sort_Y"
        Me.L_sort_Y.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.L_sort_Y.Size = New System.Drawing.Size(198, 21)
        Me.L_sort_Y.TabIndex = 24
        Me.L_sort_Y.TabStop = True
        Me.L_sort_Y.Text = "by frequencies"
        Me.L_sort_Y.UseVisualStyleBackColor = False
        '
        'G_sort_X
        '
        Me.G_sort_X.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.G_sort_X.Checked = True
        Me.G_sort_X.Cursor = System.Windows.Forms.Cursors.Default
        Me.G_sort_X.ForeColor = System.Drawing.Color.White
        Me.G_sort_X.Location = New System.Drawing.Point(20, 17)
        Me.G_sort_X.Margin = New System.Windows.Forms.Padding(4)
        Me.G_sort_X.Name = "G_sort_X"
        Me.G_sort_X.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.G_sort_X.Size = New System.Drawing.Size(200, 21)
        Me.G_sort_X.TabIndex = 23
        Me.G_sort_X.TabStop = True
        Me.G_sort_X.Text = "by alphabetical order"
        Me.G_sort_X.UseVisualStyleBackColor = False
        '
        'G_delete
        '
        Me.G_delete.BackColor = System.Drawing.SystemColors.Control
        Me.G_delete.Cursor = System.Windows.Forms.Cursors.Default
        Me.G_delete.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold)
        Me.G_delete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.G_delete.Image = CType(Resources2.ResourceBitmap06, System.Drawing.Image)
        Me.G_delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.G_delete.Location = New System.Drawing.Point(7, 590)
        Me.G_delete.Margin = New System.Windows.Forms.Padding(4)
        Me.G_delete.Name = "delete"
        Me.G_delete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.G_delete.Size = New System.Drawing.Size(223, 30)
        Me.G_delete.TabIndex = 103
        Me.G_delete.Text = "show selected data"
        Me.G_delete.UseVisualStyleBackColor = False
        '
        'ModeGroup
        '
        Me.ModeGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ModeGroup.Controls.Add(Me.ModeOption2)
        Me.ModeGroup.Controls.Add(Me.ModeOption1)
        Me.ModeGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.ModeGroup.ForeColor = System.Drawing.Color.White
        Me.ModeGroup.Location = New System.Drawing.Point(9, 51)
        Me.ModeGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ModeGroup.Name = "ModeGroup"
        Me.ModeGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.ModeGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeGroup.Size = New System.Drawing.Size(224, 69)
        Me.ModeGroup.TabIndex = 101
        Me.ModeGroup.TabStop = False
        Me.ModeGroup.Text = "mode"
        '
        'ModeOption2
        '
        Me.ModeOption2.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ModeOption2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ModeOption2.ForeColor = System.Drawing.Color.White
        Me.ModeOption2.Location = New System.Drawing.Point(20, 40)
        Me.ModeOption2.Margin = New System.Windows.Forms.Padding(4)
        Me.ModeOption2.Name = "ModeOption2"
        Me.ModeOption2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeOption2.Size = New System.Drawing.Size(198, 21)
        Me.ModeOption2.TabIndex = 24
        Me.ModeOption2.TabStop = True
        Me.ModeOption2.Text = "second mode"
        Me.ModeOption2.UseVisualStyleBackColor = False
        '
        'ModeOption1
        '
        Me.ModeOption1.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ModeOption1.Checked = True
        Me.ModeOption1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ModeOption1.ForeColor = System.Drawing.Color.White
        Me.ModeOption1.Location = New System.Drawing.Point(20, 17)
        Me.ModeOption1.Margin = New System.Windows.Forms.Padding(4)
        Me.ModeOption1.Name = "ModeOption1"
        Me.ModeOption1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeOption1.Size = New System.Drawing.Size(200, 21)
        Me.ModeOption1.TabIndex = 23
        Me.ModeOption1.TabStop = True
        Me.ModeOption1.Text = "first mode"
        Me.ModeOption1.UseVisualStyleBackColor = False
        '
        'L_add_delete
        '
        Me.L_add_delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L_add_delete.Controls.Add(Me.L_add1)
        Me.L_add_delete.Controls.Add(Me.L_add2)
        Me.L_add_delete.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.L_add_delete.ForeColor = System.Drawing.Color.White
        Me.L_add_delete.Location = New System.Drawing.Point(7, 277)
        Me.L_add_delete.Margin = New System.Windows.Forms.Padding(4)
        Me.L_add_delete.Name = "L_add_delete"
        Me.L_add_delete.Padding = New System.Windows.Forms.Padding(0)
        Me.L_add_delete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.L_add_delete.Size = New System.Drawing.Size(224, 69)
        Me.L_add_delete.TabIndex = 100
        Me.L_add_delete.TabStop = False
        Me.L_add_delete.Text = "reset the list "
        '
        'L_add1
        '
        Me.L_add1.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L_add1.Cursor = System.Windows.Forms.Cursors.Default
        Me.L_add1.ForeColor = System.Drawing.Color.White
        Me.L_add1.Location = New System.Drawing.Point(20, 40)
        Me.L_add1.Margin = New System.Windows.Forms.Padding(4)
        Me.L_add1.Name = "L_add1"
        Me.L_add1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.L_add1.Size = New System.Drawing.Size(198, 21)
        Me.L_add1.TabIndex = 24
        Me.L_add1.TabStop = True
        Me.L_add1.Text = "by delete"
        Me.L_add1.UseVisualStyleBackColor = False
        '
        'L_add2
        '
        Me.L_add2.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L_add2.Checked = True
        Me.L_add2.Cursor = System.Windows.Forms.Cursors.Default
        Me.L_add2.ForeColor = System.Drawing.Color.White
        Me.L_add2.Location = New System.Drawing.Point(20, 17)
        Me.L_add2.Margin = New System.Windows.Forms.Padding(4)
        Me.L_add2.Name = "L_add2"
        Me.L_add2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.L_add2.Size = New System.Drawing.Size(200, 21)
        Me.L_add2.TabIndex = 23
        Me.L_add2.TabStop = True
        Me.L_add2.Text = "by add"
        Me.L_add2.UseVisualStyleBackColor = False
        '
        'L_sort
        '
        Me.L_sort.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L_sort.Controls.Add(Me.L_mode2)
        Me.L_sort.Controls.Add(Me.L_mode1)
        Me.L_sort.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.L_sort.ForeColor = System.Drawing.Color.White
        Me.L_sort.Location = New System.Drawing.Point(9, 128)
        Me.L_sort.Margin = New System.Windows.Forms.Padding(4)
        Me.L_sort.Name = "L_sort"
        Me.L_sort.Padding = New System.Windows.Forms.Padding(0)
        Me.L_sort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.L_sort.Size = New System.Drawing.Size(224, 69)
        Me.L_sort.TabIndex = 99
        Me.L_sort.TabStop = False
        Me.L_sort.Text = "sort the list"
        '
        'L_mode2
        '
        Me.L_mode2.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L_mode2.Cursor = System.Windows.Forms.Cursors.Default
        Me.L_mode2.ForeColor = System.Drawing.Color.White
        Me.L_mode2.Location = New System.Drawing.Point(20, 40)
        Me.L_mode2.Margin = New System.Windows.Forms.Padding(4)
        Me.L_mode2.Name = "L_mode2"
        Me.L_mode2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.L_mode2.Size = New System.Drawing.Size(198, 21)
        Me.L_mode2.TabIndex = 24
        Me.L_mode2.TabStop = True
        Me.L_mode2.Text = "by codes"
        Me.L_mode2.UseVisualStyleBackColor = False
        '
        'L_mode1
        '
        Me.L_mode1.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.L_mode1.Checked = True
        Me.L_mode1.Cursor = System.Windows.Forms.Cursors.Default
        Me.L_mode1.ForeColor = System.Drawing.Color.White
        Me.L_mode1.Location = New System.Drawing.Point(20, 17)
        Me.L_mode1.Margin = New System.Windows.Forms.Padding(4)
        Me.L_mode1.Name = "L_mode1"
        Me.L_mode1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.L_mode1.Size = New System.Drawing.Size(200, 21)
        Me.L_mode1.TabIndex = 23
        Me.L_mode1.TabStop = True
        Me.L_mode1.Text = "by names"
        Me.L_mode1.UseVisualStyleBackColor = False
        '
        'ImportButton
        '
        Me.ImportButton.BackColor = System.Drawing.SystemColors.Control
        Me.ImportButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImportButton.Enabled = False
        Me.ImportButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold)
        Me.ImportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ImportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImportButton.Location = New System.Drawing.Point(7, 625)
        Me.ImportButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ImportButton.Name = "ImportButton"
        Me.ImportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ImportButton.Size = New System.Drawing.Size(223, 30)
        Me.ImportButton.TabIndex = 97
        Me.ImportButton.Text = "choose suffix-prefix"
        Me.ImportButton.UseVisualStyleBackColor = False
        '
        'FilterGroup
        '
        Me.FilterGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FilterGroup.Controls.Add(Me.ColumnList)
        Me.FilterGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterGroup.ForeColor = System.Drawing.Color.White
        Me.FilterGroup.Location = New System.Drawing.Point(8, 354)
        Me.FilterGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.FilterGroup.Name = "L_list"
        Me.FilterGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.FilterGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FilterGroup.Size = New System.Drawing.Size(223, 228)
        Me.FilterGroup.TabIndex = 75
        Me.FilterGroup.TabStop = False
        '
        'ColumnList
        '
        Me.ColumnList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ColumnList.BackColor = System.Drawing.SystemColors.Window
        Me.ColumnList.CheckBoxes = True
        Me.ColumnList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ColumnList.FullRowSelect = True
        Me.ColumnList.GridLines = True
        Me.ColumnList.HideSelection = False
        Me.ColumnList.LabelEdit = True
        Me.ColumnList.Location = New System.Drawing.Point(12, 12)
        Me.ColumnList.Margin = New System.Windows.Forms.Padding(4)
        Me.ColumnList.Name = "L_add"
        Me.ColumnList.OwnerDraw = True
        Me.ColumnList.Size = New System.Drawing.Size(196, 210)
        Me.ColumnList.TabIndex = 71
        Me.ColumnList.UseCompatibleStateImageBehavior = False
        Me.ColumnList.View = System.Windows.Forms.View.Details
        '
        'UndoButton
        '
        Me.UndoButton.BackColor = System.Drawing.SystemColors.Control
        Me.UndoButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.UndoButton.Enabled = False
        Me.UndoButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold)
        Me.UndoButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UndoButton.Location = New System.Drawing.Point(7, 660)
        Me.UndoButton.Margin = New System.Windows.Forms.Padding(4)
        Me.UndoButton.Name = "L_insert"
        Me.UndoButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UndoButton.Size = New System.Drawing.Size(223, 30)
        Me.UndoButton.TabIndex = 74
        Me.UndoButton.Text = "suffix-prefix"
        Me.UndoButton.UseVisualStyleBackColor = False
        '
        'RedoButton
        '
        Me.RedoButton.BackColor = System.Drawing.SystemColors.Control
        Me.RedoButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RedoButton.Enabled = False
        Me.RedoButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold)
        Me.RedoButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RedoButton.Location = New System.Drawing.Point(7, 695)
        Me.RedoButton.Margin = New System.Windows.Forms.Padding(4)
        Me.RedoButton.Name = "G_add"
        Me.RedoButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RedoButton.Size = New System.Drawing.Size(223, 30)
        Me.RedoButton.TabIndex = 73
        Me.RedoButton.TabStop = False
        Me.RedoButton.Text = "rename label"
        Me.RedoButton.UseVisualStyleBackColor = False
        '
        'GridGroup
        '
        Me.GridGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridGroup.Controls.Add(Me.MarkerCombo)
        Me.GridGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.GridGroup.ForeColor = System.Drawing.Color.White
        Me.GridGroup.Location = New System.Drawing.Point(9, 0)
        Me.GridGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.GridGroup.Name = "G_labels"
        Me.GridGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.GridGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GridGroup.Size = New System.Drawing.Size(224, 50)
        Me.GridGroup.TabIndex = 69
        Me.GridGroup.TabStop = False
        Me.GridGroup.Text = "TEXT SELECTION"
        '
        'MarkerCombo
        '
        Me.MarkerCombo.BackColor = System.Drawing.SystemColors.Window
        Me.MarkerCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.MarkerCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MarkerCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.MarkerCombo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MarkerCombo.Location = New System.Drawing.Point(15, 18)
        Me.MarkerCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.MarkerCombo.Name = "G_dataTOlist"
        Me.MarkerCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MarkerCombo.Size = New System.Drawing.Size(192, 25)
        Me.MarkerCombo.Sorted = True
        Me.MarkerCombo.TabIndex = 53
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton12, Me.ToolStripButton2, Me.G_cockpit_popup})
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultViewItem, Me.ViewAllItem, Me.ViewSummaryItem, Me.ViewDetailItem, Me.ViewTotalsItem, Me.LevelInfoItem, Me.ViewBothItem, Me.Mi0_File_Save})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1712, 63)
        Me.ToolStrip1.TabIndex = 122
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(60, 60)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = CType(Resources2.ResourceBitmap69, System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(29, 60)
        Me.ToolStripButton12.Text = "ToolStripButton12"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectionsToolStripMenuItem, Me.CharacteristicsToolStripMenuItem})
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(19, 60)
        Me.ToolStripButton2.Visible = False
        '
        'SelectionsToolStripMenuItem
        '
        Me.SelectionsToolStripMenuItem.Name = "SelectionsToolStripMenuItem"
        Me.SelectionsToolStripMenuItem.Size = New System.Drawing.Size(142, 26)
        Me.SelectionsToolStripMenuItem.Text = "Selections"
        '
        'CharacteristicsToolStripMenuItem
        '
        Me.CharacteristicsToolStripMenuItem.Name = "CharacteristicsToolStripMenuItem"
        Me.CharacteristicsToolStripMenuItem.Size = New System.Drawing.Size(142, 26)
        Me.CharacteristicsToolStripMenuItem.Text = "Characteristics"
        '
        'G_cockpit_popup
        '
        Me.G_cockpit_popup.BackColor = System.Drawing.Color.White
        Me.G_cockpit_popup.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G_cockpit_popup.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Bold)
        Me.G_cockpit_popup.Name = "G_cockpit_popup"
        Me.G_cockpit_popup.ReadOnly = True
        Me.G_cockpit_popup.Size = New System.Drawing.Size(1300, 63)
        Me.G_cockpit_popup.Text = "COCKPIT OF DATA ANALYSIS"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label47.Location = New System.Drawing.Point(1639, 316)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(99, 16)
        Me.Label47.TabIndex = 130
        Me.Label47.Text = "NODE NAME"
        Me.Label47.Visible = False
        '
        'TextPanel
        '
        Me.TextPanel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeaderTextBox, Me.TextToggleButton})
        Me.TextPanel.Location = New System.Drawing.Point(0, 0)
        Me.TextPanel.Name = "TextPanel"
        Me.TextPanel.Size = New System.Drawing.Size(1712, 25)
        Me.TextPanel.TabIndex = 200
        Me.TextPanel.Text = ""
        '
        'HeaderTextBox
        '
        Me.HeaderTextBox.Name = "HeaderTextBox"
        Me.HeaderTextBox.Size = New System.Drawing.Size(300, 23)
        Me.HeaderTextBox.Text = ""
        '
        'TextToggleButton
        '
        Me.TextToggleButton.Name = "TextToggleButton"
        Me.TextToggleButton.Size = New System.Drawing.Size(23, 22)
        Me.TextToggleButton.Text = ""
        '
        'DefaultViewItem
        '
        Me.DefaultViewItem.Name = "DefaultViewItem"
        Me.DefaultViewItem.Size = New System.Drawing.Size(120, 60)
        Me.DefaultViewItem.Text = "DefaultViewItem"
        '
        'ViewAllItem
        '
        Me.ViewAllItem.Name = "ViewAllItem"
        Me.ViewAllItem.CheckOnClick = True
        Me.ViewAllItem.Size = New System.Drawing.Size(120, 60)
        Me.ViewAllItem.Text = "ViewAllItem"
        '
        'ViewSummaryItem
        '
        Me.ViewSummaryItem.Name = "ViewSummaryItem"
        Me.ViewSummaryItem.CheckOnClick = True
        Me.ViewSummaryItem.Size = New System.Drawing.Size(120, 60)
        Me.ViewSummaryItem.Text = "ViewSummaryItem"
        '
        'ViewDetailItem
        '
        Me.ViewDetailItem.Name = "ViewDetailItem"
        Me.ViewDetailItem.CheckOnClick = True
        Me.ViewDetailItem.Size = New System.Drawing.Size(120, 60)
        Me.ViewDetailItem.Text = "ViewDetailItem"
        '
        'ViewTotalsItem
        '
        Me.ViewTotalsItem.Name = "ViewTotalsItem"
        Me.ViewTotalsItem.CheckOnClick = True
        Me.ViewTotalsItem.Size = New System.Drawing.Size(120, 60)
        Me.ViewTotalsItem.Text = "ViewTotalsItem"
        '
        'LevelInfoItem
        '
        Me.LevelInfoItem.Name = "LevelInfoItem"
        Me.LevelInfoItem.CheckOnClick = True
        Me.LevelInfoItem.Size = New System.Drawing.Size(120, 60)
        Me.LevelInfoItem.Text = "LevelInfoItem"
        '
        'ViewBothItem
        '
        Me.ViewBothItem.Name = "ViewBothItem"
        Me.ViewBothItem.CheckOnClick = True
        Me.ViewBothItem.Size = New System.Drawing.Size(120, 60)
        Me.ViewBothItem.Text = "ViewBothItem"
        '
        'Mi0_File_Save
        '
        Me.Mi0_File_Save.Name = "Mi0_File_Save"
        Me.Mi0_File_Save.Size = New System.Drawing.Size(120, 60)
        Me.Mi0_File_Save.Text = "Mi0_File_Save"
        '
        'TokenPanel
        '
        Me.TokenPanel.Location = New System.Drawing.Point(10, 900)
        Me.TokenPanel.Name = "TokenPanel"
        Me.TokenPanel.Size = New System.Drawing.Size(200, 100)
        Me.TokenPanel.TabIndex = 201
        '
        'StartButton
        '
        Me.StartButton.Location = New System.Drawing.Point(218, 900)
        Me.StartButton.Name = "StartButton"
        Me.StartButton.Size = New System.Drawing.Size(150, 26)
        Me.StartButton.TabIndex = 202
        Me.StartButton.Text = "StartButton"
        '
        'Arrange_ListView_Letter
        '
        Me.Arrange_ListView_Letter.Location = New System.Drawing.Point(376, 900)
        Me.Arrange_ListView_Letter.Name = "Arrange_ListView_Letter"
        Me.Arrange_ListView_Letter.Size = New System.Drawing.Size(150, 26)
        Me.Arrange_ListView_Letter.TabIndex = 203
        Me.Arrange_ListView_Letter.Text = "Arrange_ListView_Letter"
        '
        'RepeatButton
        '
        Me.RepeatButton.Location = New System.Drawing.Point(534, 900)
        Me.RepeatButton.Name = "RepeatButton"
        Me.RepeatButton.Size = New System.Drawing.Size(150, 26)
        Me.RepeatButton.TabIndex = 204
        Me.RepeatButton.Text = "RepeatButton"
        '
        'btn_importa_corpus
        '
        Me.btn_importa_corpus.Location = New System.Drawing.Point(692, 900)
        Me.btn_importa_corpus.Name = "btn_importa_corpus"
        Me.btn_importa_corpus.Size = New System.Drawing.Size(150, 26)
        Me.btn_importa_corpus.TabIndex = 205
        Me.btn_importa_corpus.Text = "btn_importa_corpus"
        '
        'cmdContinue
        '
        Me.cmdContinue.Location = New System.Drawing.Point(850, 900)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.Size = New System.Drawing.Size(150, 26)
        Me.cmdContinue.TabIndex = 206
        Me.cmdContinue.Text = "cmdContinue"
        '
        'AdvancedButton
        '
        Me.AdvancedButton.Location = New System.Drawing.Point(1008, 900)
        Me.AdvancedButton.Name = "AdvancedButton"
        Me.AdvancedButton.Size = New System.Drawing.Size(150, 26)
        Me.AdvancedButton.TabIndex = 207
        Me.AdvancedButton.Text = "AdvancedButton"
        '
        'ReportButton
        '
        Me.ReportButton.Location = New System.Drawing.Point(1166, 900)
        Me.ReportButton.Name = "ReportButton"
        Me.ReportButton.Size = New System.Drawing.Size(150, 26)
        Me.ReportButton.TabIndex = 208
        Me.ReportButton.Text = "ReportButton"
        '
        'RunButton
        '
        Me.RunButton.Location = New System.Drawing.Point(1324, 900)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(150, 26)
        Me.RunButton.TabIndex = 209
        Me.RunButton.Text = "RunButton"
        '
        'btnViewResults
        '
        Me.btnViewResults.Location = New System.Drawing.Point(1482, 900)
        Me.btnViewResults.Name = "btnViewResults"
        Me.btnViewResults.Size = New System.Drawing.Size(150, 26)
        Me.btnViewResults.TabIndex = 210
        Me.btnViewResults.Text = "btnViewResults"
        '
        'CountWordsButton
        '
        Me.CountWordsButton.Location = New System.Drawing.Point(10, 1006)
        Me.CountWordsButton.Name = "CountWordsButton"
        Me.CountWordsButton.Size = New System.Drawing.Size(150, 26)
        Me.CountWordsButton.TabIndex = 211
        Me.CountWordsButton.Text = "CountWordsButton"
        '
        'IndicatorsButton
        '
        Me.IndicatorsButton.Location = New System.Drawing.Point(168, 1006)
        Me.IndicatorsButton.Name = "IndicatorsButton"
        Me.IndicatorsButton.Size = New System.Drawing.Size(150, 26)
        Me.IndicatorsButton.TabIndex = 212
        Me.IndicatorsButton.Text = "IndicatorsButton"
        '
        'ConfirmButton
        '
        Me.ConfirmButton.Location = New System.Drawing.Point(326, 1006)
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.Size = New System.Drawing.Size(150, 26)
        Me.ConfirmButton.TabIndex = 213
        Me.ConfirmButton.Text = "ConfirmButton"
        '
        'HelpImageButton
        '
        Me.HelpImageButton.Location = New System.Drawing.Point(484, 1006)
        Me.HelpImageButton.Name = "HelpImageButton"
        Me.HelpImageButton.Size = New System.Drawing.Size(150, 26)
        Me.HelpImageButton.TabIndex = 214
        Me.HelpImageButton.Text = "HelpImageButton"
        '
        'ProcessControl
        '
        Me.ProcessControl.Enabled = False
        Me.ProcessControl.Location = New System.Drawing.Point(642, 1006)
        Me.ProcessControl.Name = "ProcessControl"
        Me.ProcessControl.Size = New System.Drawing.Size(150, 26)
        Me.ProcessControl.TabIndex = 215
        Me.ProcessControl.Text = "ProcessControl"
        '
        'ResultView
        '
        Me.ResultView.Location = New System.Drawing.Point(800, 1006)
        Me.ResultView.Name = "ResultView"
        Me.ResultView.Size = New System.Drawing.Size(150, 26)
        Me.ResultView.TabIndex = 216
        Me.ResultView.Text = "ResultView"
        '
        'ChiSquareExportButton
        '
        Me.ChiSquareExportButton.Location = New System.Drawing.Point(1432, 1066)
        Me.ChiSquareExportButton.Name = "ChiSquareExportButton"
        Me.ChiSquareExportButton.Size = New System.Drawing.Size(150, 26)
        Me.ChiSquareExportButton.TabIndex = 240
        Me.ChiSquareExportButton.Text = "ChiSquareExportButton"
        '
        'bnm_ok
        '
        Me.bnm_ok.Location = New System.Drawing.Point(958, 1006)
        Me.bnm_ok.Name = "bnm_ok"
        Me.bnm_ok.Size = New System.Drawing.Size(150, 22)
        Me.bnm_ok.TabIndex = 217
        Me.bnm_ok.Text = "bnm_ok"
        '
        'bknum_ok
        '
        Me.bknum_ok.Location = New System.Drawing.Point(1116, 1006)
        Me.bknum_ok.Name = "bknum_ok"
        Me.bknum_ok.Size = New System.Drawing.Size(150, 22)
        Me.bknum_ok.TabIndex = 218
        Me.bknum_ok.Text = "bknum_ok"
        '
        'CheckBox9
        '
        Me.CheckBox9.Location = New System.Drawing.Point(1274, 1006)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(150, 22)
        Me.CheckBox9.TabIndex = 219
        Me.CheckBox9.Text = "CheckBox9"
        '
        'CheckBox10
        '
        Me.CheckBox10.Location = New System.Drawing.Point(1432, 1006)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(150, 22)
        Me.CheckBox10.TabIndex = 220
        Me.CheckBox10.Text = "CheckBox10"
        '
        'HelpModeCheck
        '
        Me.HelpModeCheck.Location = New System.Drawing.Point(958, 1066)
        Me.HelpModeCheck.Name = "HelpModeCheck"
        Me.HelpModeCheck.Size = New System.Drawing.Size(150, 22)
        Me.HelpModeCheck.TabIndex = 237
        Me.HelpModeCheck.Text = "HelpModeCheck"
        '
        'ChiSquareCheck
        '
        Me.ChiSquareCheck.Location = New System.Drawing.Point(1116, 1066)
        Me.ChiSquareCheck.Name = "ChiSquareCheck"
        Me.ChiSquareCheck.Size = New System.Drawing.Size(150, 22)
        Me.ChiSquareCheck.TabIndex = 238
        Me.ChiSquareCheck.Text = "ChiSquareCheck"
        '
        'SingleTableCheck
        '
        Me.SingleTableCheck.Location = New System.Drawing.Point(1274, 1066)
        Me.SingleTableCheck.Name = "SingleTableCheck"
        Me.SingleTableCheck.Size = New System.Drawing.Size(150, 22)
        Me.SingleTableCheck.TabIndex = 239
        Me.SingleTableCheck.Text = "SingleTableCheck"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(10, 1038)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(150, 22)
        Me.CheckBox2.TabIndex = 221
        Me.CheckBox2.Text = "CheckBox2"
        '
        'chb_Normalizzato
        '
        Me.chb_Normalizzato.Location = New System.Drawing.Point(168, 1038)
        Me.chb_Normalizzato.Name = "chb_Normalizzato"
        Me.chb_Normalizzato.Size = New System.Drawing.Size(150, 22)
        Me.chb_Normalizzato.TabIndex = 222
        Me.chb_Normalizzato.Text = "chb_Normalizzato"
        '
        'ckbAnalyzeAll
        '
        Me.ckbAnalyzeAll.Location = New System.Drawing.Point(326, 1038)
        Me.ckbAnalyzeAll.Name = "ckbAnalyzeAll"
        Me.ckbAnalyzeAll.Size = New System.Drawing.Size(150, 22)
        Me.ckbAnalyzeAll.TabIndex = 223
        Me.ckbAnalyzeAll.Text = "ckbAnalyzeAll"
        '
        'ckbActOnThis
        '
        Me.ckbActOnThis.Location = New System.Drawing.Point(484, 1038)
        Me.ckbActOnThis.Name = "ckbActOnThis"
        Me.ckbActOnThis.Size = New System.Drawing.Size(150, 22)
        Me.ckbActOnThis.TabIndex = 224
        Me.ckbActOnThis.Text = "ckbActOnThis"
        '
        'LevelOption
        '
        Me.LevelOption.Location = New System.Drawing.Point(642, 1038)
        Me.LevelOption.Name = "LevelOption"
        Me.LevelOption.Size = New System.Drawing.Size(150, 22)
        Me.LevelOption.TabIndex = 225
        Me.LevelOption.Text = "LevelOption"
        '
        'FilterOption
        '
        Me.FilterOption.Location = New System.Drawing.Point(800, 1038)
        Me.FilterOption.Name = "FilterOption"
        Me.FilterOption.Size = New System.Drawing.Size(150, 22)
        Me.FilterOption.TabIndex = 226
        Me.FilterOption.Text = "FilterOption"
        '
        'DefaultViewOption
        '
        Me.DefaultViewOption.Location = New System.Drawing.Point(958, 1038)
        Me.DefaultViewOption.Name = "DefaultViewOption"
        Me.DefaultViewOption.Size = New System.Drawing.Size(150, 22)
        Me.DefaultViewOption.TabIndex = 227
        Me.DefaultViewOption.Text = "DefaultViewOption"
        '
        'DefaultSortOption
        '
        Me.DefaultSortOption.Location = New System.Drawing.Point(1116, 1038)
        Me.DefaultSortOption.Name = "DefaultSortOption"
        Me.DefaultSortOption.Size = New System.Drawing.Size(150, 22)
        Me.DefaultSortOption.TabIndex = 228
        Me.DefaultSortOption.Text = "DefaultSortOption"
        '
        'Rb_eliminaLLebbre_Si
        '
        Me.Rb_eliminaLLebbre_Si.Location = New System.Drawing.Point(1274, 1038)
        Me.Rb_eliminaLLebbre_Si.Name = "Rb_eliminaLLebbre_Si"
        Me.Rb_eliminaLLebbre_Si.Size = New System.Drawing.Size(150, 22)
        Me.Rb_eliminaLLebbre_Si.TabIndex = 229
        Me.Rb_eliminaLLebbre_Si.Text = "Rb_eliminaLLebbre_Si"
        '
        'tbTKN
        '
        Me.tbTKN.Location = New System.Drawing.Point(1432, 1038)
        Me.tbTKN.Name = "tbTKN"
        Me.tbTKN.Size = New System.Drawing.Size(150, 22)
        Me.tbTKN.TabIndex = 230
        '
        'NameBox
        '
        Me.NameBox.Location = New System.Drawing.Point(10, 1066)
        Me.NameBox.Name = "NameBox"
        Me.NameBox.Size = New System.Drawing.Size(150, 22)
        Me.NameBox.TabIndex = 231
        '
        'cmb_corpus
        '
        Me.cmb_corpus.Location = New System.Drawing.Point(168, 1066)
        Me.cmb_corpus.Name = "cmb_corpus"
        Me.cmb_corpus.Size = New System.Drawing.Size(150, 24)
        Me.cmb_corpus.TabIndex = 232
        '
        'GridTitleLabel
        '
        Me.GridTitleLabel.Location = New System.Drawing.Point(326, 1066)
        Me.GridTitleLabel.Name = "GridTitleLabel"
        Me.GridTitleLabel.Size = New System.Drawing.Size(150, 20)
        Me.GridTitleLabel.TabIndex = 233
        Me.GridTitleLabel.Text = ""
        '
        'lblNumberofVariables
        '
        Me.lblNumberofVariables.Location = New System.Drawing.Point(484, 1066)
        Me.lblNumberofVariables.Name = "lblNumberofVariables"
        Me.lblNumberofVariables.Size = New System.Drawing.Size(150, 20)
        Me.lblNumberofVariables.TabIndex = 234
        Me.lblNumberofVariables.Text = ""
        '
        'RowCountLabel
        '
        Me.RowCountLabel.Location = New System.Drawing.Point(642, 1066)
        Me.RowCountLabel.Name = "RowCountLabel"
        Me.RowCountLabel.Size = New System.Drawing.Size(150, 20)
        Me.RowCountLabel.TabIndex = 235
        Me.RowCountLabel.Text = ""
        '
        'lblUnit
        '
        Me.lblUnit.Location = New System.Drawing.Point(800, 1066)
        Me.lblUnit.Name = "lblUnit"
        Me.lblUnit.Size = New System.Drawing.Size(150, 20)
        Me.lblUnit.TabIndex = 236
        Me.lblUnit.Text = ""
        '
        'MainForm9
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1712, 881)
        Me.Controls.Add(Me.GroupBox29)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PreviewPanel)
        Me.Controls.Add(Me.LogoBox)
        Me.Controls.Add(Me.ToolbarPanel)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.ColorPanel)
        Me.Controls.Add(Me.FontPanel)
        Me.Controls.Add(Me.TextPanel)
        Me.Controls.Add(Me.TokenPanel)
        Me.Controls.Add(Me.StartButton)
        Me.Controls.Add(Me.Arrange_ListView_Letter)
        Me.Controls.Add(Me.RepeatButton)
        Me.Controls.Add(Me.btn_importa_corpus)
        Me.Controls.Add(Me.cmdContinue)
        Me.Controls.Add(Me.AdvancedButton)
        Me.Controls.Add(Me.ReportButton)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.btnViewResults)
        Me.Controls.Add(Me.CountWordsButton)
        Me.Controls.Add(Me.IndicatorsButton)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.HelpImageButton)
        Me.Controls.Add(Me.ProcessControl)
        Me.Controls.Add(Me.ResultView)
        Me.Controls.Add(Me.ChiSquareExportButton)
        Me.Controls.Add(Me.bnm_ok)
        Me.Controls.Add(Me.bknum_ok)
        Me.Controls.Add(Me.CheckBox9)
        Me.Controls.Add(Me.CheckBox10)
        Me.Controls.Add(Me.HelpModeCheck)
        Me.Controls.Add(Me.ChiSquareCheck)
        Me.Controls.Add(Me.SingleTableCheck)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.chb_Normalizzato)
        Me.Controls.Add(Me.ckbAnalyzeAll)
        Me.Controls.Add(Me.ckbActOnThis)
        Me.Controls.Add(Me.LevelOption)
        Me.Controls.Add(Me.FilterOption)
        Me.Controls.Add(Me.DefaultViewOption)
        Me.Controls.Add(Me.DefaultSortOption)
        Me.Controls.Add(Me.Rb_eliminaLLebbre_Si)
        Me.Controls.Add(Me.tbTKN)
        Me.Controls.Add(Me.NameBox)
        Me.Controls.Add(Me.cmb_corpus)
        Me.Controls.Add(Me.GridTitleLabel)
        Me.Controls.Add(Me.lblNumberofVariables)
        Me.Controls.Add(Me.RowCountLabel)
        Me.Controls.Add(Me.lblUnit)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MainForm9"
        Me.Text = "Work Space for text analysis"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.OptionsGroup.ResumeLayout(False)
        Me.SeriesMenu.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox29.ResumeLayout(False)
        CType(Me.ChartGallery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AxisGroup.ResumeLayout(False)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ListMenu.ResumeLayout(False)
        Me.PreviewPanel.ResumeLayout(False)
        Me.ColorPanel.ResumeLayout(False)
        Me.ExportGroup.ResumeLayout(False)
        Me.PaletteGroup.ResumeLayout(False)
        Me.FontPanel.ResumeLayout(False)
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolbarPanel.ResumeLayout(False)
        Me.G_sort_Y.ResumeLayout(False)
        Me.ModeGroup.ResumeLayout(False)
        Me.L_add_delete.ResumeLayout(False)
        Me.L_sort.ResumeLayout(False)
        Me.FilterGroup.ResumeLayout(False)
        Me.GridGroup.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox29 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button17a As System.Windows.Forms.Button
    Friend WithEvents G_LABEL As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.ComboBox
    Friend WithEvents G_sort_Y As System.Windows.Forms.GroupBox
    Friend WithEvents L_sort_Y As System.Windows.Forms.RadioButton
    Friend WithEvents G_sort_X As System.Windows.Forms.RadioButton
    Friend WithEvents G_delete As System.Windows.Forms.Button
    Friend WithEvents ModeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ModeOption2 As System.Windows.Forms.RadioButton
    Friend WithEvents ModeOption1 As System.Windows.Forms.RadioButton
    Friend WithEvents L_add_delete As System.Windows.Forms.GroupBox
    Friend WithEvents L_add1 As System.Windows.Forms.RadioButton
    Friend WithEvents L_add2 As System.Windows.Forms.RadioButton
    Friend WithEvents L_sort As System.Windows.Forms.GroupBox
    Friend WithEvents L_mode2 As System.Windows.Forms.RadioButton
    Friend WithEvents L_mode1 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents SelectionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CharacteristicsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents G_cockpit_popup As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TextPanel As System.Windows.Forms.ToolStrip
    Friend WithEvents HeaderTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TextToggleButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DefaultViewItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewAllItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewSummaryItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewDetailItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewTotalsItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LevelInfoItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewBothItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mi0_File_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryPageItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents TokenPanel As System.Windows.Forms.Panel
    Friend WithEvents StartButton As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents Arrange_ListView_Letter As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents RepeatButton As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btn_importa_corpus As System.Windows.Forms.Button
    Friend WithEvents cmdContinue As System.Windows.Forms.Button
    Friend WithEvents AdvancedButton As System.Windows.Forms.Button
    Friend WithEvents ReportButton As System.Windows.Forms.Button
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents btnViewResults As System.Windows.Forms.Button
    Friend WithEvents CountWordsButton As System.Windows.Forms.Button
    Friend WithEvents IndicatorsButton As System.Windows.Forms.Button
    Friend WithEvents ConfirmButton As System.Windows.Forms.Button
    Friend WithEvents HelpImageButton As System.Windows.Forms.Button
    Friend WithEvents ProcessControl As System.Windows.Forms.Button
    Friend WithEvents ResultView As System.Windows.Forms.Button
    Friend WithEvents ChiSquareExportButton As System.Windows.Forms.Button
    Friend WithEvents bnm_ok As System.Windows.Forms.CheckBox
    Friend WithEvents bknum_ok As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents chb_Normalizzato As System.Windows.Forms.CheckBox
    Friend WithEvents ckbAnalyzeAll As System.Windows.Forms.CheckBox
    Friend WithEvents ckbActOnThis As System.Windows.Forms.CheckBox
    Friend WithEvents LevelOption As System.Windows.Forms.RadioButton
    Friend WithEvents FilterOption As System.Windows.Forms.RadioButton
    Friend WithEvents DefaultViewOption As System.Windows.Forms.RadioButton
    Friend WithEvents DefaultSortOption As System.Windows.Forms.RadioButton
    Friend WithEvents Rb_eliminaLLebbre_Si As System.Windows.Forms.RadioButton
    Friend WithEvents tbTKN As System.Windows.Forms.TextBox
    Friend WithEvents NameBox As System.Windows.Forms.TextBox
    Friend WithEvents cmb_corpus As System.Windows.Forms.ComboBox
    Friend WithEvents GridTitleLabel As System.Windows.Forms.Label
    Friend WithEvents lblNumberofVariables As System.Windows.Forms.Label
    Friend WithEvents RowCountLabel As System.Windows.Forms.Label
    Friend WithEvents lblUnit As System.Windows.Forms.Label
End Class

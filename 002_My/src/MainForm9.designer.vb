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
        Me.NGalleryItem6 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me._components)
        Me.NGalleryItem104 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem105 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem106 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem107 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem108 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem109 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem110 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem111 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem112 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem113 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem114 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem115 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem116 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem117 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem118 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem119 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem120 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem121 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem122 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem123 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem124 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem125 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem126 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem127 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem128 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem129 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem130 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem131 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem132 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem133 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem134 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem135 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem136 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem137 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem138 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem139 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem140 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem141 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem142 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem143 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem144 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem145 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem146 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem147 = New Nevron.UI.WinForm.Controls.NGalleryItem()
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
        Me.NGalleryPanel2 = New Nevron.UI.WinForm.Controls.NGalleryPanel()
        Me.NGalleryItem40 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem41 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.NGalleryItem42 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.PegoChart = New Gigasoft.ProEssentials.Pego()
        Me.ThreeDChart = New Gigasoft.ProEssentials.Pe3do()
        Me.SurfaceChart = New Gigasoft.ProEssentials.Pesgo()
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
        Me.OptionsGroup.SuspendLayout()
        Me.SeriesMenu.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox29.SuspendLayout()
        CType(Me.NGalleryPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'NGalleryItem6
        '
        Me.NGalleryItem6.Label.ImageIndex = 0
        Me.NGalleryItem6.Label.ImageList = Me.ImageList1
        Me.NGalleryItem6.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem6.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem6.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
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
        'NGalleryItem104
        '
        Me.NGalleryItem104.Label.ImageIndex = 1
        Me.NGalleryItem104.Label.ImageList = Me.ImageList1
        Me.NGalleryItem104.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem104.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem104.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem105
        '
        Me.NGalleryItem105.Label.ImageIndex = 2
        Me.NGalleryItem105.Label.ImageList = Me.ImageList1
        Me.NGalleryItem105.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem105.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem105.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem106
        '
        Me.NGalleryItem106.Label.ImageIndex = 3
        Me.NGalleryItem106.Label.ImageList = Me.ImageList1
        Me.NGalleryItem106.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem106.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem106.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem107
        '
        Me.NGalleryItem107.Label.ImageIndex = 4
        Me.NGalleryItem107.Label.ImageList = Me.ImageList1
        Me.NGalleryItem107.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem107.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem107.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem108
        '
        Me.NGalleryItem108.Label.ImageIndex = 5
        Me.NGalleryItem108.Label.ImageList = Me.ImageList1
        Me.NGalleryItem108.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem108.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem108.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem109
        '
        Me.NGalleryItem109.Label.ImageIndex = 6
        Me.NGalleryItem109.Label.ImageList = Me.ImageList1
        Me.NGalleryItem109.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem109.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem109.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem110
        '
        Me.NGalleryItem110.Label.ImageIndex = 7
        Me.NGalleryItem110.Label.ImageList = Me.ImageList1
        Me.NGalleryItem110.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem110.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem110.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem111
        '
        Me.NGalleryItem111.Label.ImageIndex = 8
        Me.NGalleryItem111.Label.ImageList = Me.ImageList1
        Me.NGalleryItem111.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem111.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem111.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem112
        '
        Me.NGalleryItem112.Label.ImageIndex = 9
        Me.NGalleryItem112.Label.ImageList = Me.ImageList1
        Me.NGalleryItem112.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem112.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem112.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem113
        '
        Me.NGalleryItem113.Label.ImageIndex = 10
        Me.NGalleryItem113.Label.ImageList = Me.ImageList1
        Me.NGalleryItem113.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem113.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem113.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem114
        '
        Me.NGalleryItem114.Label.ImageIndex = 11
        Me.NGalleryItem114.Label.ImageList = Me.ImageList1
        Me.NGalleryItem114.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem114.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem114.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem115
        '
        Me.NGalleryItem115.Label.ImageIndex = 12
        Me.NGalleryItem115.Label.ImageList = Me.ImageList1
        Me.NGalleryItem115.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem115.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem115.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem116
        '
        Me.NGalleryItem116.Label.ImageIndex = 13
        Me.NGalleryItem116.Label.ImageList = Me.ImageList1
        Me.NGalleryItem116.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem116.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem116.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem117
        '
        Me.NGalleryItem117.Label.ImageIndex = 14
        Me.NGalleryItem117.Label.ImageList = Me.ImageList1
        Me.NGalleryItem117.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem117.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem117.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem118
        '
        Me.NGalleryItem118.Label.ImageIndex = 15
        Me.NGalleryItem118.Label.ImageList = Me.ImageList1
        Me.NGalleryItem118.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem118.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem118.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem119
        '
        Me.NGalleryItem119.Label.ImageIndex = 16
        Me.NGalleryItem119.Label.ImageList = Me.ImageList1
        Me.NGalleryItem119.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem119.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem119.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem120
        '
        Me.NGalleryItem120.Label.ImageIndex = 17
        Me.NGalleryItem120.Label.ImageList = Me.ImageList1
        Me.NGalleryItem120.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem120.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem120.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem121
        '
        Me.NGalleryItem121.Label.ImageIndex = 18
        Me.NGalleryItem121.Label.ImageList = Me.ImageList1
        Me.NGalleryItem121.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem121.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem121.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem122
        '
        Me.NGalleryItem122.Label.ImageIndex = 19
        Me.NGalleryItem122.Label.ImageList = Me.ImageList1
        Me.NGalleryItem122.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem122.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem122.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem123
        '
        Me.NGalleryItem123.Label.ImageIndex = 20
        Me.NGalleryItem123.Label.ImageList = Me.ImageList1
        Me.NGalleryItem123.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem123.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem123.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem124
        '
        Me.NGalleryItem124.Label.ImageIndex = 21
        Me.NGalleryItem124.Label.ImageList = Me.ImageList1
        Me.NGalleryItem124.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem124.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem124.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem125
        '
        Me.NGalleryItem125.Label.ImageIndex = 22
        Me.NGalleryItem125.Label.ImageList = Me.ImageList1
        Me.NGalleryItem125.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem125.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem125.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem126
        '
        Me.NGalleryItem126.Label.ImageIndex = 23
        Me.NGalleryItem126.Label.ImageList = Me.ImageList1
        Me.NGalleryItem126.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem126.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem126.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem127
        '
        Me.NGalleryItem127.Label.ImageIndex = 24
        Me.NGalleryItem127.Label.ImageList = Me.ImageList1
        Me.NGalleryItem127.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem127.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem127.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem128
        '
        Me.NGalleryItem128.Label.ImageIndex = 25
        Me.NGalleryItem128.Label.ImageList = Me.ImageList1
        Me.NGalleryItem128.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem128.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem128.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem129
        '
        Me.NGalleryItem129.Label.ImageIndex = 26
        Me.NGalleryItem129.Label.ImageList = Me.ImageList1
        Me.NGalleryItem129.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem129.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem129.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem130
        '
        Me.NGalleryItem130.Label.ImageIndex = 27
        Me.NGalleryItem130.Label.ImageList = Me.ImageList1
        Me.NGalleryItem130.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem130.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem130.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem131
        '
        Me.NGalleryItem131.Label.ImageIndex = 28
        Me.NGalleryItem131.Label.ImageList = Me.ImageList1
        Me.NGalleryItem131.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem131.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem131.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem132
        '
        Me.NGalleryItem132.Label.ImageIndex = 29
        Me.NGalleryItem132.Label.ImageList = Me.ImageList1
        Me.NGalleryItem132.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem132.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem132.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem133
        '
        Me.NGalleryItem133.Label.ImageIndex = 30
        Me.NGalleryItem133.Label.ImageList = Me.ImageList1
        Me.NGalleryItem133.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem133.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem133.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem134
        '
        Me.NGalleryItem134.Label.ImageIndex = 31
        Me.NGalleryItem134.Label.ImageList = Me.ImageList1
        Me.NGalleryItem134.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem134.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem134.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem135
        '
        Me.NGalleryItem135.Label.ImageIndex = 32
        Me.NGalleryItem135.Label.ImageList = Me.ImageList1
        Me.NGalleryItem135.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem135.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem135.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem136
        '
        Me.NGalleryItem136.Label.ImageIndex = 33
        Me.NGalleryItem136.Label.ImageList = Me.ImageList1
        Me.NGalleryItem136.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem136.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem136.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem137
        '
        Me.NGalleryItem137.Label.ImageIndex = 34
        Me.NGalleryItem137.Label.ImageList = Me.ImageList1
        Me.NGalleryItem137.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem137.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem137.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem138
        '
        Me.NGalleryItem138.Label.ImageIndex = 35
        Me.NGalleryItem138.Label.ImageList = Me.ImageList1
        Me.NGalleryItem138.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem138.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem138.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem139
        '
        Me.NGalleryItem139.Label.ImageIndex = 36
        Me.NGalleryItem139.Label.ImageList = Me.ImageList1
        Me.NGalleryItem139.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem139.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem139.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem140
        '
        Me.NGalleryItem140.Label.ImageIndex = 37
        Me.NGalleryItem140.Label.ImageList = Me.ImageList1
        Me.NGalleryItem140.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem140.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem140.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem141
        '
        Me.NGalleryItem141.Label.ImageIndex = 38
        Me.NGalleryItem141.Label.ImageList = Me.ImageList1
        Me.NGalleryItem141.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem141.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem141.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem142
        '
        Me.NGalleryItem142.Label.ImageIndex = 39
        Me.NGalleryItem142.Label.ImageList = Me.ImageList1
        Me.NGalleryItem142.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem142.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem142.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem143
        '
        Me.NGalleryItem143.Label.ImageIndex = 40
        Me.NGalleryItem143.Label.ImageList = Me.ImageList1
        Me.NGalleryItem143.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem143.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem143.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem144
        '
        Me.NGalleryItem144.Label.ImageIndex = 41
        Me.NGalleryItem144.Label.ImageList = Me.ImageList1
        Me.NGalleryItem144.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem144.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem144.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem145
        '
        Me.NGalleryItem145.Label.ImageIndex = 42
        Me.NGalleryItem145.Label.ImageList = Me.ImageList1
        Me.NGalleryItem145.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem145.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem145.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem146
        '
        Me.NGalleryItem146.Label.ImageIndex = 43
        Me.NGalleryItem146.Label.ImageList = Me.ImageList1
        Me.NGalleryItem146.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem146.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem146.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem147
        '
        Me.NGalleryItem147.Label.ImageIndex = 44
        Me.NGalleryItem147.Label.ImageList = Me.ImageList1
        Me.NGalleryItem147.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem147.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem147.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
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
        Me.GroupBox29.Controls.Add(Me.NGalleryPanel2)
        Me.GroupBox29.Location = New System.Drawing.Point(1355, 76)
        Me.GroupBox29.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(163, 711)
        Me.GroupBox29.TabIndex = 131
        Me.HintProvider.SetToolTip(Me.GroupBox29, "Maps database")
        '
        'NGalleryPanel2
        '
        Me.NGalleryPanel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NGalleryPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NGalleryPanel2.ItemLayout = CType(0, Nevron.UI.WinForm.Controls.GalleryPanelLayout)
        Me.NGalleryPanel2.Items.AddRange(New Nevron.UI.WinForm.Controls.NGalleryItem() {Me.NGalleryItem6, Me.NGalleryItem104, Me.NGalleryItem105, Me.NGalleryItem106, Me.NGalleryItem107, Me.NGalleryItem108, Me.NGalleryItem109, Me.NGalleryItem110, Me.NGalleryItem111, Me.NGalleryItem112, Me.NGalleryItem113, Me.NGalleryItem114, Me.NGalleryItem115, Me.NGalleryItem116, Me.NGalleryItem117, Me.NGalleryItem118, Me.NGalleryItem119, Me.NGalleryItem120, Me.NGalleryItem121, Me.NGalleryItem122, Me.NGalleryItem123, Me.NGalleryItem124, Me.NGalleryItem125, Me.NGalleryItem126, Me.NGalleryItem127, Me.NGalleryItem128, Me.NGalleryItem129, Me.NGalleryItem130, Me.NGalleryItem131, Me.NGalleryItem132, Me.NGalleryItem133, Me.NGalleryItem134, Me.NGalleryItem135, Me.NGalleryItem136, Me.NGalleryItem137, Me.NGalleryItem138, Me.NGalleryItem139, Me.NGalleryItem140, Me.NGalleryItem141, Me.NGalleryItem142, Me.NGalleryItem143, Me.NGalleryItem144, Me.NGalleryItem145, Me.NGalleryItem146, Me.NGalleryItem147, Me.NGalleryItem40, Me.NGalleryItem41, Me.NGalleryItem42})
        Me.NGalleryPanel2.ItemSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryPanel2.Location = New System.Drawing.Point(0, 0)
        Me.NGalleryPanel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.NGalleryPanel2.Name = "NGalleryPanel2"
        Me.NGalleryPanel2.Palette.Scheme = CType(0, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.NGalleryPanel2.Size = New System.Drawing.Size(163, 711)
        Me.NGalleryPanel2.TabIndex = 2
        Me.NGalleryPanel2.Text = "NGalleryPanel2"
        Me.NGalleryPanel2.TooltipInfo.InitialDelay = 10
        Me.NGalleryPanel2.VScrollVisibility = CType(2, Nevron.UI.ScrollVisibility)
        '
        'NGalleryItem40
        '
        Me.NGalleryItem40.Label.Image = CType(resources.GetObject("NGalleryItem40.Label.Image"), System.Drawing.Image)
        Me.NGalleryItem40.Label.ImageIndex = 45
        Me.NGalleryItem40.Label.ImageList = Me.ImageList1
        Me.NGalleryItem40.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem40.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem40.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem41
        '
        Me.NGalleryItem41.Label.ImageIndex = 46
        Me.NGalleryItem41.Label.ImageList = Me.ImageList1
        Me.NGalleryItem41.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem41.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem41.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
        '
        'NGalleryItem42
        '
        Me.NGalleryItem42.Label.ImageIndex = 47
        Me.NGalleryItem42.Label.ImageList = Me.ImageList1
        Me.NGalleryItem42.Label.ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.NGalleryItem42.Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.NGalleryItem42.Label, Nevron.UI.NImageAndTextItem).Padding = New Nevron.UI.NPadding(4)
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
        'MainForm9
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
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
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MainForm9"
        Me.Text = "Work Space for text analysis"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.OptionsGroup.ResumeLayout(False)
        Me.SeriesMenu.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox29.ResumeLayout(False)
        CType(Me.NGalleryPanel2, System.ComponentModel.ISupportInitialize).EndInit()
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

End Class

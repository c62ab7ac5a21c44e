Partial Friend NotInheritable Class ChartForm4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChartForm4))
        Me.txtWeb = New System.Windows.Forms.TextBox()
        Me.ToolTipt = New System.Windows.Forms.ToolTip(Me._components)
        Me.btnAnalysis = New System.Windows.Forms.Button()
        Me.btnLibrary = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnHome = New System.Windows.Forms.Button()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.PanelMenu = New System.Windows.Forms.Panel()
        Me.ItemPanel = New Nevron.UI.WinForm.Controls.NGalleryPanel()
        Me.PrimaryGalleryItem1 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.ThumbnailList = New System.Windows.Forms.ImageList(Me._components)
        Me.PrimaryGalleryItem2 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.PrimaryGalleryItem3 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.PrimaryGalleryItem4 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.PrimaryGalleryItem5 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.PrimaryGalleryItem6 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.PrimaryGalleryItem7 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.PrimaryGalleryItem8 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.PrimaryGalleryItem9 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem0 = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.GalleryItem1 = New Nevron.UI.WinForm.Controls.NGalleryItem()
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
        Me.ThumbnailBox = New System.Windows.Forms.PictureBox()
        Me.DgvSearch = New System.Windows.Forms.DataGridView()
        Me.DgvMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IcmMappeGrafici = New Gigasoft.ProEssentials.Pego()
        Me.IcmGraficoNuvole = New Gigasoft.ProEssentials.Pe3do()
        Me.IcmEreGrafici = New Gigasoft.ProEssentials.Pesgo()
        Me.ilsToolStrip = New System.Windows.Forms.ImageList(Me._components)
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.Printd1 = New System.Windows.Forms.PrintDialog()
        Me.Colord1 = New System.Windows.Forms.ColorDialog()
        Me.MainTimer = New System.Windows.Forms.Timer(Me._components)
        Me.CmbFontFamily = New System.Windows.Forms.ComboBox()
        Me.Opend1 = New System.Windows.Forms.OpenFileDialog()
        Me.Saved1 = New System.Windows.Forms.SaveFileDialog()
        Me.FontDiaog1 = New System.Windows.Forms.FontDialog()
        Me.CmbFontSize = New System.Windows.Forms.ComboBox()
        Me.PnlDesktop = New System.Windows.Forms.GroupBox()
        Me.btnFindWeb = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnWord = New System.Windows.Forms.Button()
        Me.cmbMapSigni = New System.Windows.Forms.ComboBox()
        Me.CmbMapsDimension = New System.Windows.Forms.GroupBox()
        Me.CmbTimeSlices = New System.Windows.Forms.ComboBox()
        Me.GrpTimeSlices = New System.Windows.Forms.GroupBox()
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.txtSource = New System.Windows.Forms.RichTextBox()
        Me.PnlLeft = New System.Windows.Forms.Panel()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.PnlResize = New System.Windows.Forms.GroupBox()
        Me.btnMapsUp = New System.Windows.Forms.Button()
        Me.btnMapsDown = New System.Windows.Forms.ComboBox()
        Me.btnReset = New System.Windows.Forms.Label()
        Me.PctbCompany = New System.Windows.Forms.PictureBox()
        Me.grpVarieAnalisi = New System.Windows.Forms.GroupBox()
        Me.btnVariabili = New System.Windows.Forms.Button()
        Me.btnPrimiAbbinarni = New System.Windows.Forms.Button()
        Me.btnSecondiAbbinamenti = New System.Windows.Forms.Button()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.PctbLogosuper = New System.Windows.Forms.Label()
        Me.LblMessage = New System.Windows.Forms.Label()
        Me.btnMapsDiagnosi = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.Link_word = New System.Windows.Forms.ToolStripMenuItem()
        Me.HtmlDocuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.PanelMenu.SuspendLayout()
        CType(Me.ItemPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThumbnailBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DgvMenu.SuspendLayout()
        Me.PnlDesktop.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.PnlLeft.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.PnlResize.SuspendLayout()
        CType(Me.PctbCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVarieAnalisi.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        CType(Me.btnMapsDiagnosi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        'txtWeb
        Me.txtWeb.AcceptsReturn = True
        Me.txtWeb.BackColor = System.Drawing.Color.White
        Me.txtWeb.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWeb.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeb.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtWeb.Location = New System.Drawing.Point(4, 830)
        Me.txtWeb.Margin = New System.Windows.Forms.Padding(4)
        Me.txtWeb.MaxLength = 0
        Me.txtWeb.Name = "txtWeb"
        Me.txtWeb.ReadOnly = True
        Me.txtWeb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeb.Size = New System.Drawing.Size(1053, 14)
        Me.txtWeb.TabIndex = 76
        Me.txtWeb.Text = "lbXX"
        'btnAnalysis
        Me.btnAnalysis.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnAnalysis.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAnalysis.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnalysis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAnalysis.Image = CType(resources.GetObject("btnAnalysis.Image"), System.Drawing.Image)
        Me.btnAnalysis.Location = New System.Drawing.Point(179, 1)
        Me.btnAnalysis.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAnalysis.Name = "btnAnalysis"
        Me.btnAnalysis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAnalysis.Size = New System.Drawing.Size(49, 46)
        Me.btnAnalysis.TabIndex = 71
        Me.btnAnalysis.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipt.SetToolTip(Me.btnAnalysis, "Analisi dei dati")
        Me.btnAnalysis.UseVisualStyleBackColor = False
        'btnLibrary
        Me.btnLibrary.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnLibrary.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnLibrary.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLibrary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLibrary.Image = CType(resources.GetObject("btnLibrary.Image"), System.Drawing.Image)
        Me.btnLibrary.Location = New System.Drawing.Point(119, 1)
        Me.btnLibrary.Margin = New System.Windows.Forms.Padding(4)
        Me.btnLibrary.Name = "btnLibrary"
        Me.btnLibrary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnLibrary.Size = New System.Drawing.Size(49, 46)
        Me.btnLibrary.TabIndex = 72
        Me.btnLibrary.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipt.SetToolTip(Me.btnLibrary, "Libreria degli output")
        Me.btnLibrary.UseVisualStyleBackColor = False
        'btnHelp
        Me.btnHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnHelp.Enabled = False
        Me.btnHelp.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHelp.Image = CType(resources.GetObject("btnHelp.Image"), System.Drawing.Image)
        Me.btnHelp.Location = New System.Drawing.Point(59, 1)
        Me.btnHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnHelp.Size = New System.Drawing.Size(49, 46)
        Me.btnHelp.TabIndex = 74
        Me.btnHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipt.SetToolTip(Me.btnHelp, "Aiuto")
        Me.btnHelp.UseVisualStyleBackColor = False
        'btnHome
        Me.btnHome.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnHome.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnHome.Enabled = False
        Me.btnHome.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHome.Image = CType(resources.GetObject("btnHome.Image"), System.Drawing.Image)
        Me.btnHome.Location = New System.Drawing.Point(1, 1)
        Me.btnHome.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHome.Name = "btnHome"
        Me.btnHome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnHome.Size = New System.Drawing.Size(49, 46)
        Me.btnHome.TabIndex = 76
        Me.btnHome.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipt.SetToolTip(Me.btnHome, "Pagina iniziale")
        Me.btnHome.UseVisualStyleBackColor = False
        'ComboBox10
        Me.ComboBox10.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox10.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox10.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox10.Location = New System.Drawing.Point(152, 27)
        Me.ComboBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox10.Size = New System.Drawing.Size(53, 25)
        Me.ComboBox10.TabIndex = 70
        Me.ToolTipt.SetToolTip(Me.ComboBox10, "Info")
        Me.ComboBox10.Visible = False
        'PanelMenu
        Me.PanelMenu.Controls.Add(Me.ItemPanel)
        Me.PanelMenu.Location = New System.Drawing.Point(1067, 66)
        Me.PanelMenu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelMenu.Name = "PanelMenu"
        Me.PanelMenu.Size = New System.Drawing.Size(163, 711)
        Me.PanelMenu.TabIndex = 124
        Me.ToolTipt.SetToolTip(Me.PanelMenu, "Menu")
        'ItemPanel
        Me.ItemPanel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel.ItemLayout = CType(0, Nevron.UI.WinForm.Controls.GalleryPanelLayout)
        Me.ItemPanel.Items.AddRange(New Nevron.UI.WinForm.Controls.NGalleryItem() {Me.PrimaryGalleryItem1, Me.PrimaryGalleryItem2, Me.PrimaryGalleryItem3, Me.PrimaryGalleryItem4, Me.PrimaryGalleryItem5, Me.PrimaryGalleryItem6, Me.PrimaryGalleryItem7, Me.PrimaryGalleryItem8, Me.PrimaryGalleryItem9, Me.GalleryItem0, Me.GalleryItem1, Me.GalleryItem2, Me.GalleryItem3, Me.GalleryItem4, Me.GalleryItem5, Me.GalleryItem6, Me.GalleryItem7, Me.GalleryItem8, Me.GalleryItem9, Me.GalleryItem10, Me.GalleryItem11, Me.GalleryItem12, Me.GalleryItem13, Me.GalleryItem14, Me.GalleryItem15, Me.GalleryItem16, Me.GalleryItem17, Me.GalleryItem18, Me.GalleryItem19, Me.GalleryItem20, Me.GalleryItem21, Me.GalleryItem22, Me.GalleryItem23, Me.GalleryItem24, Me.GalleryItem25, Me.GalleryItem26, Me.GalleryItem27, Me.GalleryItem28, Me.GalleryItem29, Me.GalleryItem30, Me.GalleryItem31, Me.GalleryItem32, Me.GalleryItem33, Me.GalleryItem34, Me.GalleryItem35})
        Me.ItemPanel.ItemSize = New Nevron.GraphicsCore.NSize(90, 90)
        Me.ItemPanel.Location = New System.Drawing.Point(0, 0)
        Me.ItemPanel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ItemPanel.Name = "NGalleryPanel1"
        Me.ItemPanel.Palette.Scheme = CType(0, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.ItemPanel.Size = New System.Drawing.Size(163, 711)
        Me.ItemPanel.TabIndex = 1
        Me.ItemPanel.Text = "NGalleryPanel1"
        Me.ItemPanel.TooltipInfo.InitialDelay = 10
        Me.ItemPanel.VScrollVisibility = CType(2, Nevron.UI.ScrollVisibility)
        'PrimaryGalleryItem1
        CType(Me.PrimaryGalleryItem1.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 0
        CType(Me.PrimaryGalleryItem1.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.PrimaryGalleryItem1.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.PrimaryGalleryItem1.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.PrimaryGalleryItem1.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'ThumbnailList
        Me.ThumbnailList.ImageStream = CType(resources.GetObject("iltMenuIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ThumbnailList.TransparentColor = System.Drawing.Color.Transparent
        Me.ThumbnailList.Images.SetKeyName(0, "user_male2.png")
        Me.ThumbnailList.Images.SetKeyName(1, "install.png")
        Me.ThumbnailList.Images.SetKeyName(2, "global.png")
        Me.ThumbnailList.Images.SetKeyName(3, "database.png")
        Me.ThumbnailList.Images.SetKeyName(4, "html_export.png")
        Me.ThumbnailList.Images.SetKeyName(5, "icons.png")
        Me.ThumbnailList.Images.SetKeyName(6, "file_extension_elisp.png")
        Me.ThumbnailList.Images.SetKeyName(7, "clover.png")
        Me.ThumbnailList.Images.SetKeyName(8, "file_extension_lex.png")
        Me.ThumbnailList.Images.SetKeyName(9, "file_extension_py.png")
        Me.ThumbnailList.Images.SetKeyName(10, "file_extension_rb.png")
        Me.ThumbnailList.Images.SetKeyName(11, "trusty.png")
        Me.ThumbnailList.Images.SetKeyName(12, "key.png")
        Me.ThumbnailList.Images.SetKeyName(13, "file_extension_class.png")
        Me.ThumbnailList.Images.SetKeyName(14, "32x32.png")
        Me.ThumbnailList.Images.SetKeyName(15, "action_log_remove.png")
        Me.ThumbnailList.Images.SetKeyName(16, "wordssummary.png")
        Me.ThumbnailList.Images.SetKeyName(17, "vocabulary.png")
        Me.ThumbnailList.Images.SetKeyName(18, "neutral.png")
        Me.ThumbnailList.Images.SetKeyName(19, "lexicon.png")
        Me.ThumbnailList.Images.SetKeyName(20, "knowledge_base.png")
        Me.ThumbnailList.Images.SetKeyName(21, "edit_line.png")
        Me.ThumbnailList.Images.SetKeyName(22, "expense.png")
        Me.ThumbnailList.Images.SetKeyName(23, "work_hours.png")
        Me.ThumbnailList.Images.SetKeyName(24, "pack_of_candies.png")
        Me.ThumbnailList.Images.SetKeyName(25, "hand_for_five.png")
        Me.ThumbnailList.Images.SetKeyName(26, "talk.png")
        Me.ThumbnailList.Images.SetKeyName(27, "total_eps.png")
        Me.ThumbnailList.Images.SetKeyName(28, "cassin.png")
        Me.ThumbnailList.Images.SetKeyName(29, "tool_handle_sm.png")
        Me.ThumbnailList.Images.SetKeyName(30, "tco.png")
        Me.ThumbnailList.Images.SetKeyName(31, "text.png")
        Me.ThumbnailList.Images.SetKeyName(32, "gearwhell.png")
        Me.ThumbnailList.Images.SetKeyName(33, "e_stetica.png")
        Me.ThumbnailList.Images.SetKeyName(34, "delete_history.png")
        Me.ThumbnailList.Images.SetKeyName(35, "calcolo.png")
        Me.ThumbnailList.Images.SetKeyName(36, "banks.png")
        Me.ThumbnailList.Images.SetKeyName(37, "bank.png")
        Me.ThumbnailList.Images.SetKeyName(38, "kclock.png")
        Me.ThumbnailList.Images.SetKeyName(39, "tables.png")
        Me.ThumbnailList.Images.SetKeyName(40, "color_red_inverse.png")
        Me.ThumbnailList.Images.SetKeyName(41, "week_key.png")
        Me.ThumbnailList.Images.SetKeyName(42, "yastrech.png")
        Me.ThumbnailList.Images.SetKeyName(43, "dialog_error.png")
        Me.ThumbnailList.Images.SetKeyName(44, "message_error.png")
        'PrimaryGalleryItem2
        CType(Me.PrimaryGalleryItem2.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 1
        CType(Me.PrimaryGalleryItem2.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.PrimaryGalleryItem2.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.PrimaryGalleryItem2.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.PrimaryGalleryItem2.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'PrimaryGalleryItem3
        CType(Me.PrimaryGalleryItem3.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 2
        CType(Me.PrimaryGalleryItem3.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.PrimaryGalleryItem3.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.PrimaryGalleryItem3.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.PrimaryGalleryItem3.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'PrimaryGalleryItem4
        CType(Me.PrimaryGalleryItem4.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 3
        CType(Me.PrimaryGalleryItem4.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.PrimaryGalleryItem4.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.PrimaryGalleryItem4.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.PrimaryGalleryItem4.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'PrimaryGalleryItem5
        CType(Me.PrimaryGalleryItem5.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 4
        CType(Me.PrimaryGalleryItem5.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.PrimaryGalleryItem5.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.PrimaryGalleryItem5.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.PrimaryGalleryItem5.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'PrimaryGalleryItem6
        CType(Me.PrimaryGalleryItem6.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 5
        CType(Me.PrimaryGalleryItem6.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.PrimaryGalleryItem6.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.PrimaryGalleryItem6.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.PrimaryGalleryItem6.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'PrimaryGalleryItem7
        CType(Me.PrimaryGalleryItem7.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 6
        CType(Me.PrimaryGalleryItem7.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.PrimaryGalleryItem7.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.PrimaryGalleryItem7.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.PrimaryGalleryItem7.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'PrimaryGalleryItem8
        CType(Me.PrimaryGalleryItem8.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 7
        CType(Me.PrimaryGalleryItem8.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.PrimaryGalleryItem8.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.PrimaryGalleryItem8.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.PrimaryGalleryItem8.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'PrimaryGalleryItem9
        CType(Me.PrimaryGalleryItem9.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 8
        CType(Me.PrimaryGalleryItem9.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.PrimaryGalleryItem9.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.PrimaryGalleryItem9.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.PrimaryGalleryItem9.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem0
        CType(Me.GalleryItem0.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 9
        CType(Me.GalleryItem0.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem0.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem0.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem0.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem1
        CType(Me.GalleryItem1.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 10
        CType(Me.GalleryItem1.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem1.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem1.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem1.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem2
        CType(Me.GalleryItem2.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 11
        CType(Me.GalleryItem2.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem2.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem2.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem2.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem3
        CType(Me.GalleryItem3.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 12
        CType(Me.GalleryItem3.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem3.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem3.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem3.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem4
        CType(Me.GalleryItem4.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 13
        CType(Me.GalleryItem4.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem4.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem4.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem4.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem5
        CType(Me.GalleryItem5.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 14
        CType(Me.GalleryItem5.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem5.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem5.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem5.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem6
        CType(Me.GalleryItem6.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 15
        CType(Me.GalleryItem6.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem6.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem6.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem6.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem7
        CType(Me.GalleryItem7.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 16
        CType(Me.GalleryItem7.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem7.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem7.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem7.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem8
        CType(Me.GalleryItem8.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 17
        CType(Me.GalleryItem8.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem8.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem8.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem8.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem9
        CType(Me.GalleryItem9.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 18
        CType(Me.GalleryItem9.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem9.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem9.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem9.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem10
        CType(Me.GalleryItem10.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 19
        CType(Me.GalleryItem10.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem10.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem10.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem10.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem11
        CType(Me.GalleryItem11.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 20
        CType(Me.GalleryItem11.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem11.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem11.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem11.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem12
        CType(Me.GalleryItem12.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 21
        CType(Me.GalleryItem12.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem12.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem12.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem12.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem13
        CType(Me.GalleryItem13.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 22
        CType(Me.GalleryItem13.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem13.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem13.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem13.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem14
        CType(Me.GalleryItem14.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 23
        CType(Me.GalleryItem14.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem14.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem14.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem14.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem15
        CType(Me.GalleryItem15.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 24
        CType(Me.GalleryItem15.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem15.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem15.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem15.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem16
        CType(Me.GalleryItem16.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 25
        CType(Me.GalleryItem16.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem16.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem16.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem16.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem17
        CType(Me.GalleryItem17.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 26
        CType(Me.GalleryItem17.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem17.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem17.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem17.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem18
        CType(Me.GalleryItem18.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 27
        CType(Me.GalleryItem18.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem18.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem18.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem18.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem19
        CType(Me.GalleryItem19.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 28
        CType(Me.GalleryItem19.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem19.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem19.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem19.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem20
        CType(Me.GalleryItem20.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 29
        CType(Me.GalleryItem20.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem20.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem20.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem20.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem21
        CType(Me.GalleryItem21.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 30
        CType(Me.GalleryItem21.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem21.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem21.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem21.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem22
        CType(Me.GalleryItem22.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 31
        CType(Me.GalleryItem22.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem22.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem22.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem22.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem23
        CType(Me.GalleryItem23.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 32
        CType(Me.GalleryItem23.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem23.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem23.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem23.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem24
        CType(Me.GalleryItem24.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 33
        CType(Me.GalleryItem24.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem24.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem24.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem24.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem25
        CType(Me.GalleryItem25.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 34
        CType(Me.GalleryItem25.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem25.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem25.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem25.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem26
        CType(Me.GalleryItem26.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 35
        CType(Me.GalleryItem26.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem26.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem26.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem26.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem27
        CType(Me.GalleryItem27.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 36
        CType(Me.GalleryItem27.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem27.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem27.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem27.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem28
        CType(Me.GalleryItem28.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 37
        CType(Me.GalleryItem28.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem28.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem28.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem28.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem29
        CType(Me.GalleryItem29.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 38
        CType(Me.GalleryItem29.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem29.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem29.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem29.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem30
        CType(Me.GalleryItem30.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 39
        CType(Me.GalleryItem30.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem30.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem30.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem30.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem31
        CType(Me.GalleryItem31.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 40
        CType(Me.GalleryItem31.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem31.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem31.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem31.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem32
        CType(Me.GalleryItem32.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 41
        CType(Me.GalleryItem32.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem32.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem32.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem32.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem33
        CType(Me.GalleryItem33.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 42
        CType(Me.GalleryItem33.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem33.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem33.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem33.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem34
        CType(Me.GalleryItem34.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 43
        CType(Me.GalleryItem34.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem34.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem34.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem34.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'GalleryItem35
        CType(Me.GalleryItem35.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 44
        CType(Me.GalleryItem35.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.GalleryItem35.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.GalleryItem35.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.GalleryItem35.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'ThumbnailBox
        Me.ThumbnailBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThumbnailBox.Image = CType(resources.GetObject("PbxImage.Image"), System.Drawing.Image)
        Me.ThumbnailBox.Location = New System.Drawing.Point(1288, 391)
        Me.ThumbnailBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ThumbnailBox.Name = "PbxImage"
        Me.ThumbnailBox.Size = New System.Drawing.Size(21, 20)
        Me.ThumbnailBox.TabIndex = 127
        Me.ThumbnailBox.TabStop = False
        Me.ToolTipt.SetToolTip(Me.ThumbnailBox, "show lexicon")
        'DgvSearch
        Me.DgvSearch.AllowUserToAddRows = False
        Me.DgvSearch.AllowUserToDeleteRows = False
        Me.DgvSearch.AllowUserToResizeRows = False
        Me.DgvSearch.BackgroundColor = System.Drawing.Color.White
        Me.DgvSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvSearch.ContextMenuStrip = Me.DgvMenu
        Me.DgvSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvSearch.Location = New System.Drawing.Point(0, 0)
        Me.DgvSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.DgvSearch.MultiSelect = False
        Me.DgvSearch.Name = "DgvSearch"
        Me.DgvSearch.RowHeadersWidth = 25
        Me.DgvSearch.Size = New System.Drawing.Size(819, 634)
        Me.DgvSearch.TabIndex = 91
        Me.DgvSearch.Visible = False
        'DgvMenu
        Me.DgvMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.DgvMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem, Me.CopyToolStripMenuItem})
        Me.DgvMenu.Name = "DgvMenu"
        Me.DgvMenu.Size = New System.Drawing.Size(159, 52)
        'SelectAllToolStripMenuItem
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(158, 24)
        Me.SelectAllToolStripMenuItem.Text = "Select all"
        'CopyToolStripMenuItem
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(158, 24)
        Me.CopyToolStripMenuItem.Text = "Copy"
        'IcmMappeGrafici
        Me.IcmMappeGrafici.Location = New System.Drawing.Point(8, 6)
        Me.IcmMappeGrafici.Margin = New System.Windows.Forms.Padding(4)
        Me.IcmMappeGrafici.Name = "PegoSignificance"
        Me.IcmMappeGrafici.Size = New System.Drawing.Size(796, 620)
        Me.IcmMappeGrafici.TabIndex = 89
        Me.IcmMappeGrafici.Text = "PegoSignificance"
        'IcmGraficoNuvole
        Me.IcmGraficoNuvole.Location = New System.Drawing.Point(8, 6)
        Me.IcmGraficoNuvole.Margin = New System.Windows.Forms.Padding(4)
        Me.IcmGraficoNuvole.Name = "Pe3do1"
        Me.IcmGraficoNuvole.Size = New System.Drawing.Size(796, 620)
        Me.IcmGraficoNuvole.TabIndex = 88
        Me.IcmGraficoNuvole.Text = "Pe3do1"
        'IcmEreGrafici
        Me.IcmEreGrafici.Location = New System.Drawing.Point(8, 6)
        Me.IcmEreGrafici.Margin = New System.Windows.Forms.Padding(4)
        Me.IcmEreGrafici.Name = "Pesgo1"
        Me.IcmEreGrafici.Size = New System.Drawing.Size(796, 620)
        Me.IcmEreGrafici.TabIndex = 87
        Me.IcmEreGrafici.Text = "Pesgo1"
        'ilsToolStrip
        Me.ilsToolStrip.ImageStream = CType(resources.GetObject("ilsToolStrip.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsToolStrip.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ilsToolStrip.Images.SetKeyName(0, "")
        Me.ilsToolStrip.Images.SetKeyName(1, "")
        'LblStatus
        Me.LblStatus.BackColor = System.Drawing.Color.Transparent
        Me.LblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblStatus.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatus.ForeColor = System.Drawing.Color.White
        Me.LblStatus.Location = New System.Drawing.Point(45, 14)
        Me.LblStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblStatus.Size = New System.Drawing.Size(1308, 21)
        Me.LblStatus.TabIndex = 75
        Me.LblStatus.Text = "Status"
        Me.LblStatus.Visible = False
        'MainTimer
        Me.MainTimer.Interval = 250
        'CmbFontFamily
        Me.CmbFontFamily.BackColor = System.Drawing.SystemColors.Window
        Me.CmbFontFamily.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbFontFamily.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFontFamily.Enabled = False
        Me.CmbFontFamily.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbFontFamily.Location = New System.Drawing.Point(16, 85)
        Me.CmbFontFamily.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbFontFamily.Name = "CmbFontFamily"
        Me.CmbFontFamily.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbFontFamily.Size = New System.Drawing.Size(192, 25)
        Me.CmbFontFamily.TabIndex = 30
        'CmbFontSize
        Me.CmbFontSize.BackColor = System.Drawing.SystemColors.Window
        Me.CmbFontSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFontSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbFontSize.Location = New System.Drawing.Point(16, 117)
        Me.CmbFontSize.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbFontSize.Name = "CmbFontSize"
        Me.CmbFontSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbFontSize.Size = New System.Drawing.Size(192, 25)
        Me.CmbFontSize.TabIndex = 18
        'PnlDesktop
        Me.PnlDesktop.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PnlDesktop.Controls.Add(Me.btnFindWeb)
        Me.PnlDesktop.Controls.Add(Me.btnWord)
        Me.PnlDesktop.Controls.Add(Me.CmbFontFamily)
        Me.PnlDesktop.Controls.Add(Me.CmbFontSize)
        Me.PnlDesktop.Controls.Add(Me.cmbMapSigni)
        Me.PnlDesktop.Controls.Add(Me.CmbMapsDimension)
        Me.PnlDesktop.Controls.Add(Me.CmbTimeSlices)
        Me.PnlDesktop.Controls.Add(Me.GrpTimeSlices)
        Me.PnlDesktop.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlDesktop.ForeColor = System.Drawing.Color.White
        Me.PnlDesktop.Location = New System.Drawing.Point(7, 135)
        Me.PnlDesktop.Margin = New System.Windows.Forms.Padding(4)
        Me.PnlDesktop.Name = "PnlDesktop"
        Me.PnlDesktop.Padding = New System.Windows.Forms.Padding(0)
        Me.PnlDesktop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PnlDesktop.Size = New System.Drawing.Size(223, 223)
        Me.PnlDesktop.TabIndex = 68
        Me.PnlDesktop.TabStop = False
        Me.PnlDesktop.Text = "Web"
        'btnFindWeb
        Me.btnFindWeb.Border.BaseColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(23, Byte), Integer))
        Me.btnFindWeb.Border.Style = CType(5, Nevron.UI.BorderStyle3D)
        Me.btnFindWeb.Enabled = False
        Me.btnFindWeb.Font = New System.Drawing.Font("Times New Roman", 7.25!, System.Drawing.FontStyle.Bold)
        Me.btnFindWeb.Image = CType(resources.GetObject("btnFindWeb.Image"), System.Drawing.Image)
        Me.btnFindWeb.Location = New System.Drawing.Point(16, 146)
        Me.btnFindWeb.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFindWeb.Name = "btnFindWeb"
        Me.btnFindWeb.Size = New System.Drawing.Size(193, 28)
        Me.btnFindWeb.TabIndex = 102
        Me.btnFindWeb.Text = "Find Web"
        Me.btnFindWeb.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFindWeb.UseVisualStyleBackColor = False
        'btnWord
        Me.btnWord.BackColor = System.Drawing.SystemColors.Control
        Me.btnWord.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnWord.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWord.Location = New System.Drawing.Point(15, 175)
        Me.btnWord.Margin = New System.Windows.Forms.Padding(4)
        Me.btnWord.Name = "btnWord"
        Me.btnWord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnWord.Size = New System.Drawing.Size(193, 30)
        Me.btnWord.TabIndex = 44
        Me.btnWord.Text = "Open link"
        Me.btnWord.UseVisualStyleBackColor = False
        'cmbMapSigni
        Me.cmbMapSigni.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMapSigni.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbMapSigni.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMapSigni.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMapSigni.Location = New System.Drawing.Point(29, 43)
        Me.cmbMapSigni.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbMapSigni.Name = "cmbMapSigni"
        Me.cmbMapSigni.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbMapSigni.Size = New System.Drawing.Size(53, 25)
        Me.cmbMapSigni.TabIndex = 40
        'CmbMapsDimension
        Me.CmbMapsDimension.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CmbMapsDimension.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbMapsDimension.ForeColor = System.Drawing.Color.White
        Me.CmbMapsDimension.Location = New System.Drawing.Point(19, 25)
        Me.CmbMapsDimension.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbMapsDimension.Name = "CmbMapsDimension"
        Me.CmbMapsDimension.Padding = New System.Windows.Forms.Padding(0)
        Me.CmbMapsDimension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbMapsDimension.Size = New System.Drawing.Size(76, 55)
        Me.CmbMapsDimension.TabIndex = 41
        Me.CmbMapsDimension.TabStop = False
        Me.CmbMapsDimension.Text = "Dimension"
        'CmbTimeSlices
        Me.CmbTimeSlices.BackColor = System.Drawing.SystemColors.Window
        Me.CmbTimeSlices.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTimeSlices.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTimeSlices.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTimeSlices.Location = New System.Drawing.Point(141, 43)
        Me.CmbTimeSlices.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbTimeSlices.Name = "CmbTimeSlices"
        Me.CmbTimeSlices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTimeSlices.Size = New System.Drawing.Size(53, 25)
        Me.CmbTimeSlices.TabIndex = 42
        'GrpTimeSlices
        Me.GrpTimeSlices.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GrpTimeSlices.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpTimeSlices.ForeColor = System.Drawing.Color.White
        Me.GrpTimeSlices.Location = New System.Drawing.Point(132, 23)
        Me.GrpTimeSlices.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpTimeSlices.Name = "GrpTimeSlices"
        Me.GrpTimeSlices.Padding = New System.Windows.Forms.Padding(0)
        Me.GrpTimeSlices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GrpTimeSlices.Size = New System.Drawing.Size(76, 55)
        Me.GrpTimeSlices.TabIndex = 43
        Me.GrpTimeSlices.TabStop = False
        Me.GrpTimeSlices.Text = "Time slices"
        'PnlMain
        Me.PnlMain.Controls.Add(Me.DgvSearch)
        Me.PnlMain.Controls.Add(Me.IcmMappeGrafici)
        Me.PnlMain.Controls.Add(Me.IcmGraficoNuvole)
        Me.PnlMain.Controls.Add(Me.IcmEreGrafici)
        Me.PnlMain.Controls.Add(Me.txtSource)
        Me.PnlMain.Location = New System.Drawing.Point(248, 33)
        Me.PnlMain.Margin = New System.Windows.Forms.Padding(4)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(819, 634)
        Me.PnlMain.TabIndex = 92
        'txtSource
        Me.txtSource.BackColor = System.Drawing.Color.White
        Me.txtSource.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSource.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSource.Location = New System.Drawing.Point(11, 7)
        Me.txtSource.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSource.Name = "txtSource"
        Me.txtSource.ReadOnly = True
        Me.txtSource.Size = New System.Drawing.Size(799, 619)
        Me.txtSource.TabIndex = 90
        Me.txtSource.Text = ""
        Me.txtSource.Visible = False
        'PnlLeft
        Me.PnlLeft.Controls.Add(Me.OptionsGroup)
        Me.PnlLeft.Controls.Add(Me.PnlResize)
        Me.PnlLeft.Controls.Add(Me.btnReset)
        Me.PnlLeft.Controls.Add(Me.PctbCompany)
        Me.PnlLeft.Controls.Add(Me.PnlDesktop)
        Me.PnlLeft.Controls.Add(Me.grpVarieAnalisi)
        Me.PnlLeft.Location = New System.Drawing.Point(1, 33)
        Me.PnlLeft.Margin = New System.Windows.Forms.Padding(4)
        Me.PnlLeft.Name = "PnlLeft"
        Me.PnlLeft.Size = New System.Drawing.Size(237, 683)
        Me.PnlLeft.TabIndex = 94
        'OptionsGroup
        Me.OptionsGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.OptionsGroup.Controls.Add(Me.OkButton)
        Me.OptionsGroup.Controls.Add(Me.CancelButton)
        Me.OptionsGroup.Controls.Add(Me.ApplyButton)
        Me.OptionsGroup.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsGroup.ForeColor = System.Drawing.Color.White
        Me.OptionsGroup.Location = New System.Drawing.Point(8, 530)
        Me.OptionsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup.Name = "PnlTesto"
        Me.OptionsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.OptionsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionsGroup.Size = New System.Drawing.Size(223, 146)
        Me.OptionsGroup.TabIndex = 102
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "s"
        Me.OptionsGroup.Visible = False
        'OkButton
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(15, 64)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(4)
        Me.OkButton.Name = "btnFindDatabase"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(193, 30)
        Me.OkButton.TabIndex = 89
        Me.OkButton.Text = "Find database"
        Me.OkButton.UseVisualStyleBackColor = False
        'CancelButton
        Me.CancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Location = New System.Drawing.Point(15, 101)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton.Name = "btnSaveDatabase"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(193, 30)
        Me.CancelButton.TabIndex = 88
        Me.CancelButton.Text = "Save database"
        Me.CancelButton.UseVisualStyleBackColor = False
        'ApplyButton
        Me.ApplyButton.BackColor = System.Drawing.SystemColors.Control
        Me.ApplyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ApplyButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ApplyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ApplyButton.Location = New System.Drawing.Point(15, 27)
        Me.ApplyButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ApplyButton.Name = "btnNgvNaturale"
        Me.ApplyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ApplyButton.Size = New System.Drawing.Size(193, 30)
        Me.ApplyButton.TabIndex = 87
        Me.ApplyButton.Text = "Library"
        Me.ApplyButton.UseVisualStyleBackColor = False
        'PnlResize
        Me.PnlResize.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PnlResize.Controls.Add(Me.ComboBox10)
        Me.PnlResize.Controls.Add(Me.btnMapsUp)
        Me.PnlResize.Controls.Add(Me.btnMapsDown)
        Me.PnlResize.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlResize.ForeColor = System.Drawing.Color.White
        Me.PnlResize.Location = New System.Drawing.Point(7, 371)
        Me.PnlResize.Margin = New System.Windows.Forms.Padding(4)
        Me.PnlResize.Name = "PnlResize"
        Me.PnlResize.Padding = New System.Windows.Forms.Padding(0)
        Me.PnlResize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PnlResize.Size = New System.Drawing.Size(223, 108)
        Me.PnlResize.TabIndex = 101
        Me.PnlResize.TabStop = False
        Me.PnlResize.Text = "s"
        'btnMapsUp
        Me.btnMapsUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnMapsUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMapsUp.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMapsUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMapsUp.Location = New System.Drawing.Point(16, 64)
        Me.btnMapsUp.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMapsUp.Name = "btnMapsUp"
        Me.btnMapsUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMapsUp.Size = New System.Drawing.Size(193, 30)
        Me.btnMapsUp.TabIndex = 24
        Me.btnMapsUp.Text = "Maximize"
        Me.btnMapsUp.UseVisualStyleBackColor = False
        'btnMapsDown
        Me.btnMapsDown.BackColor = System.Drawing.SystemColors.Window
        Me.btnMapsDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMapsDown.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.btnMapsDown.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnMapsDown.Location = New System.Drawing.Point(16, 27)
        Me.btnMapsDown.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMapsDown.Name = "btnMapsDown"
        Me.btnMapsDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMapsDown.Size = New System.Drawing.Size(119, 25)
        Me.btnMapsDown.TabIndex = 14
        'btnReset
        Me.btnReset.BackColor = System.Drawing.Color.Transparent
        Me.btnReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnReset.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.ForeColor = System.Drawing.Color.White
        Me.btnReset.Location = New System.Drawing.Point(41, 54)
        Me.btnReset.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnReset.Size = New System.Drawing.Size(165, 41)
        Me.btnReset.TabIndex = 71
        Me.btnReset.Text = "Reset"
        'PctbCompany
        Me.PctbCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.PctbCompany.Image = CType(resources.GetObject("PctbCompany.Image"), System.Drawing.Image)
        Me.PctbCompany.Location = New System.Drawing.Point(28, 6)
        Me.PctbCompany.Margin = New System.Windows.Forms.Padding(4)
        Me.PctbCompany.Name = "PctbCompany"
        Me.PctbCompany.Size = New System.Drawing.Size(173, 44)
        Me.PctbCompany.TabIndex = 73
        Me.PctbCompany.TabStop = False
        'grpVarieAnalisi
        Me.grpVarieAnalisi.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpVarieAnalisi.Controls.Add(Me.btnVariabili)
        Me.grpVarieAnalisi.Controls.Add(Me.btnPrimiAbbinarni)
        Me.grpVarieAnalisi.Controls.Add(Me.btnSecondiAbbinamenti)
        Me.grpVarieAnalisi.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpVarieAnalisi.ForeColor = System.Drawing.Color.White
        Me.grpVarieAnalisi.Location = New System.Drawing.Point(8, 371)
        Me.grpVarieAnalisi.Margin = New System.Windows.Forms.Padding(4)
        Me.grpVarieAnalisi.Name = "grpVarieAnalisi"
        Me.grpVarieAnalisi.Padding = New System.Windows.Forms.Padding(0)
        Me.grpVarieAnalisi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpVarieAnalisi.Size = New System.Drawing.Size(223, 146)
        Me.grpVarieAnalisi.TabIndex = 100
        Me.grpVarieAnalisi.TabStop = False
        Me.grpVarieAnalisi.Text = "s"
        Me.grpVarieAnalisi.Visible = False
        'btnVariabili
        Me.btnVariabili.BackColor = System.Drawing.SystemColors.Control
        Me.btnVariabili.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnVariabili.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnVariabili.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnVariabili.Location = New System.Drawing.Point(15, 64)
        Me.btnVariabili.Margin = New System.Windows.Forms.Padding(4)
        Me.btnVariabili.Name = "btnVariabili"
        Me.btnVariabili.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnVariabili.Size = New System.Drawing.Size(193, 30)
        Me.btnVariabili.TabIndex = 89
        Me.btnVariabili.Text = "Abbinamenti Analisi"
        Me.btnVariabili.UseVisualStyleBackColor = False
        Me.btnVariabili.Visible = False
        'btnPrimiAbbinarni
        Me.btnPrimiAbbinarni.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrimiAbbinarni.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPrimiAbbinarni.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnPrimiAbbinarni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPrimiAbbinarni.Location = New System.Drawing.Point(15, 101)
        Me.btnPrimiAbbinarni.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPrimiAbbinarni.Name = "btnPrimiAbbinarni"
        Me.btnPrimiAbbinarni.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPrimiAbbinarni.Size = New System.Drawing.Size(193, 30)
        Me.btnPrimiAbbinarni.TabIndex = 88
        Me.btnPrimiAbbinarni.Text = "Abbinamenti Analisi"
        Me.btnPrimiAbbinarni.UseVisualStyleBackColor = False
        Me.btnPrimiAbbinarni.Visible = False
        'btnSecondiAbbinamenti
        Me.btnSecondiAbbinamenti.BackColor = System.Drawing.SystemColors.Control
        Me.btnSecondiAbbinamenti.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSecondiAbbinamenti.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnSecondiAbbinamenti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSecondiAbbinamenti.Location = New System.Drawing.Point(15, 27)
        Me.btnSecondiAbbinamenti.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSecondiAbbinamenti.Name = "btnSecondiAbbinamenti"
        Me.btnSecondiAbbinamenti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSecondiAbbinamenti.Size = New System.Drawing.Size(193, 30)
        Me.btnSecondiAbbinamenti.TabIndex = 87
        Me.btnSecondiAbbinamenti.Text = "Draw Map"
        Me.btnSecondiAbbinamenti.UseVisualStyleBackColor = False
        Me.btnSecondiAbbinamenti.Visible = False
        'pnlRight
        Me.pnlRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlRight.Controls.Add(Me.btnHome)
        Me.pnlRight.Controls.Add(Me.btnAnalysis)
        Me.pnlRight.Controls.Add(Me.btnLibrary)
        Me.pnlRight.Controls.Add(Me.btnHelp)
        Me.pnlRight.Location = New System.Drawing.Point(4, 851)
        Me.pnlRight.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlRight.Name = "PanelR"
        Me.pnlRight.Size = New System.Drawing.Size(236, 53)
        Me.pnlRight.TabIndex = 95
        'PctbLogosuper
        Me.PctbLogosuper.BackColor = System.Drawing.Color.Transparent
        Me.PctbLogosuper.Cursor = System.Windows.Forms.Cursors.Default
        Me.PctbLogosuper.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PctbLogosuper.ForeColor = System.Drawing.Color.White
        Me.PctbLogosuper.Location = New System.Drawing.Point(532, 1)
        Me.PctbLogosuper.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PctbLogosuper.Name = "PctbLogosuper"
        Me.PctbLogosuper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PctbLogosuper.Size = New System.Drawing.Size(535, 21)
        Me.PctbLogosuper.TabIndex = 96
        Me.PctbLogosuper.Text = "Corpora and statistical software"
        Me.PctbLogosuper.Visible = False
        'LblMessage
        Me.LblMessage.BackColor = System.Drawing.Color.Transparent
        Me.LblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMessage.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMessage.ForeColor = System.Drawing.Color.White
        Me.LblMessage.Location = New System.Drawing.Point(45, 1)
        Me.LblMessage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblMessage.Name = "LblMessage"
        Me.LblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMessage.Size = New System.Drawing.Size(1264, 21)
        Me.LblMessage.TabIndex = 97
        Me.LblMessage.Text = "Messagge"
        'btnMapsDiagnosi
        Me.btnMapsDiagnosi.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMapsDiagnosi.Image = CType(resources.GetObject("btnMapsDiagnosi.Image"), System.Drawing.Image)
        Me.btnMapsDiagnosi.Location = New System.Drawing.Point(8, 5)
        Me.btnMapsDiagnosi.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMapsDiagnosi.Name = "btnMapsDiagnosi"
        Me.btnMapsDiagnosi.Size = New System.Drawing.Size(32, 30)
        Me.btnMapsDiagnosi.TabIndex = 98
        Me.btnMapsDiagnosi.TabStop = False
        'ToolStrip1
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripSeparator1, Me.ToolStripTextBox1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1615, 63)
        Me.ToolStrip1.TabIndex = 122
        Me.ToolStrip1.Text = "ToolStrip1"
        'ToolStripButton2
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(60, 60)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        'ToolStripButton4
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(29, 60)
        Me.ToolStripButton4.Text = "ToolStripButton4"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Link_word, Me.HtmlDocuToolStripMenuItem})
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(19, 60)
        Me.ToolStripSeparator1.Visible = False
        'Link_word
        Me.Link_word.Name = "Link_word"
        Me.Link_word.Size = New System.Drawing.Size(142, 26)
        Me.Link_word.Text = "Link pdf"
        'HtmlDocuToolStripMenuItem
        Me.HtmlDocuToolStripMenuItem.Name = "HtmlDocuToolStripMenuItem"
        Me.HtmlDocuToolStripMenuItem.Size = New System.Drawing.Size(142, 26)
        Me.HtmlDocuToolStripMenuItem.Text = "Html docu"
        'ToolStripTextBox1
        Me.ToolStripTextBox1.BackColor = System.Drawing.Color.White
        Me.ToolStripTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ToolStripTextBox1.Font = New System.Drawing.Font("Times New Roman", 7.2!, System.Drawing.FontStyle.Bold)
        Me.ToolStripTextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.ReadOnly = True
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(1200, 63)
        Me.ToolStripTextBox1.Text = "Send an email nll description of the error"
        'TitleLabel
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TitleLabel.Location = New System.Drawing.Point(1256, 299)
        Me.TitleLabel.Name = "lblPercentuali"
        Me.TitleLabel.Size = New System.Drawing.Size(99, 16)
        Me.TitleLabel.TabIndex = 128
        Me.TitleLabel.Text = "non so cosa fare"
        Me.TitleLabel.Visible = False
        'HelpButton
        Me.HelpButton.BackColor = System.Drawing.SystemColors.Control
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Enabled = False
        Me.HelpButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Location = New System.Drawing.Point(8, 740)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(4)
        Me.HelpButton.Name = "btnGraphsCode"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(223, 28)
        Me.HelpButton.TabIndex = 129
        Me.HelpButton.Text = "Titles Definitions"
        Me.HelpButton.UseVisualStyleBackColor = False
        Me.HelpButton.Visible = False
        'ChartForm4
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1615, 902)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.ThumbnailBox)
        Me.Controls.Add(Me.PanelMenu)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.btnMapsDiagnosi)
        Me.Controls.Add(Me.LblMessage)
        Me.Controls.Add(Me.PctbLogosuper)
        Me.Controls.Add(Me.txtWeb)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.PnlLeft)
        Me.Controls.Add(Me.PnlMain)
        Me.Controls.Add(Me.LblStatus)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmMain"
        Me.Text = "GalleFen 9.3 Corporate"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelMenu.ResumeLayout(False)
        CType(Me.ItemPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThumbnailBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DgvMenu.ResumeLayout(False)
        Me.PnlDesktop.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.PnlLeft.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.PnlResize.ResumeLayout(False)
        CType(Me.PctbCompany, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVarieAnalisi.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        CType(Me.btnMapsDiagnosi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

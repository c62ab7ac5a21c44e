Partial Friend NotInheritable Class ChartForm4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChartForm4))
        Me.TextBox_Help = New System.Windows.Forms.TextBox()
        Me.ToolTipt = New System.Windows.Forms.ToolTip(Me._components)
        Me.btnAnalysis = New System.Windows.Forms.Button()
        Me.btnLibrary = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnHome = New System.Windows.Forms.Button()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.Shape_Grafico = New System.Windows.Forms.Panel()
        Me.ItemPanel = New Nevron.UI.WinForm.Controls.NGalleryPanel()
        Me.VocabularyItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.ThumbnailList = New System.Windows.Forms.ImageList(Me._components)
        Me.EditingItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.TextSelectionItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.TextPartItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.TextFilteringItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.PunctuationItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.MergerItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.ThesaurusItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.RemoveDashItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.SubdividePagesItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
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
        Me.PreviewBox = New System.Windows.Forms.PictureBox()
        Me.DataGridMeta_SelectedRows = New System.Windows.Forms.DataGridView()
        Me.LANGUAGE_type_segmentation = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Chart_Lista = New Gigasoft.ProEssentials.Pego()
        Me.Chart_Contesto = New Gigasoft.ProEssentials.Pe3do()
        Me.Chart_Dettaglio = New Gigasoft.ProEssentials.Pesgo()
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
        Me.Panel_Onglet_Lista = New System.Windows.Forms.Panel()
        Me.TextBox_Lista_Extended = New System.Windows.Forms.RichTextBox()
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
        Me.ToolStripContainer_TABLES = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ButtonSaveTable = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.Link_word = New System.Windows.Forms.ToolStripMenuItem()
        Me.HtmlDocuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBoxContext = New System.Windows.Forms.ToolStripTextBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.AxPEGraph1 = New Gigasoft.ProEssentials.Pesgo()
        Me.ScatterGraph = New Gigasoft.ProEssentials.Pesgo()
        Me.MapChart = New Gigasoft.ProEssentials.Pesgo()
        Me.PW = New Gigasoft.ProEssentials.Pesgo()
        Me.ChartControl = New Gigasoft.ProEssentials.Pesgo()
        Me.ChartView = New Gigasoft.ProEssentials.Pesgo()
        Me.AuxChartView = New Gigasoft.ProEssentials.Pesgo()
        Me.MainChart = New Gigasoft.ProEssentials.Pesgo()
        Me.CollocatesChart = New Gigasoft.ProEssentials.Pesgo()
        Me.F_GPF = New Gigasoft.ProEssentials.Pesgo()
        Me.SecondChart = New Gigasoft.ProEssentials.Pego()
        Me.DataGridMeta_SuperObjects = New System.Windows.Forms.DataGridView()
        Me.DataGridMeta_Vocabulary = New System.Windows.Forms.DataGridView()
        Me.Grid_CMI_file = New System.Windows.Forms.DataGridView()
        Me.TopGrid = New System.Windows.Forms.DataGridView()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.ResultsTextBox = New System.Windows.Forms.RichTextBox()
        Me.RightView = New System.Windows.Forms.DataGridView()
        Me.BottomView = New System.Windows.Forms.DataGridView()
        Me.LeftView = New System.Windows.Forms.DataGridView()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.RowTextBox = New System.Windows.Forms.TextBox()
        Me.ColumnTextBox = New System.Windows.Forms.TextBox()
        Me.FirstVariableBox = New System.Windows.Forms.TextBox()
        Me.SecondVariableBox = New System.Windows.Forms.TextBox()
        Me.ValueTextBox1 = New System.Windows.Forms.TextBox()
        Me.ValueTextBox2 = New System.Windows.Forms.TextBox()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.FirstWordTextBox = New System.Windows.Forms.TextBox()
        Me.SecondWordTextBox = New System.Windows.Forms.TextBox()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.ThresholdBox = New System.Windows.Forms.TextBox()
        Me.F_Vocabulary_A = New System.Windows.Forms.TextBox()
        Me.F_Vocabulary_B = New System.Windows.Forms.TextBox()
        Me.Combo_Recs = New System.Windows.Forms.ComboBox()
        Me.type_segmentation = New System.Windows.Forms.ComboBox()
        Me.Combo_Top_Lista = New System.Windows.Forms.ComboBox()
        Me.Combo_Uce_Context = New System.Windows.Forms.ComboBox()
        Me.combo_Uce_Contesto_Liste = New System.Windows.Forms.ComboBox()
        Me.Combo_Modalita = New System.Windows.Forms.ComboBox()
        Me.Combo_Pagina = New System.Windows.Forms.ComboBox()
        Me.AnalysisComboBox = New System.Windows.Forms.ComboBox()
        Me.ModeComboBox = New System.Windows.Forms.ComboBox()
        Me.ComboBoxActions = New System.Windows.Forms.ComboBox()
        Me.ModeBox = New System.Windows.Forms.ComboBox()
        Me.ComputeButton = New System.Windows.Forms.Button()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.DrawButton = New System.Windows.Forms.Button()
        Me.BUTTON_ELIMINA_UCE_VOC = New System.Windows.Forms.Button()
        Me.Button_Contesto_Definito_2 = New System.Windows.Forms.Button()
        Me.BUTTON_SEGME_ANALISI = New System.Windows.Forms.Button()
        Me.Button_Excel_File = New System.Windows.Forms.Button()
        Me.Button_File_Excel = New System.Windows.Forms.Button()
        Me.Button_View_Binary = New System.Windows.Forms.Button()
        Me.Button_View_Interno = New System.Windows.Forms.Button()
        Me.Button_Excel_View = New System.Windows.Forms.Button()
        Me.Button_SUGG_NEW_WORD = New System.Windows.Forms.Button()
        Me.Button_NEXT_CONTESTO = New System.Windows.Forms.Button()
        Me.Button_SELEZIONA = New System.Windows.Forms.Button()
        Me.ButtonSegmentationRecord = New System.Windows.Forms.Button()
        Me.Button_Cerca = New System.Windows.Forms.Button()
        Me.Button_SEGME_METODO = New System.Windows.Forms.Button()
        Me.BUTTON_LIST_VOCI_APP = New System.Windows.Forms.Button()
        Me.SettingToggle = New System.Windows.Forms.Button()
        Me.Kg = New System.Windows.Forms.Button()
        Me.Kh2 = New System.Windows.Forms.Button()
        Me.Kg4 = New System.Windows.Forms.Button()
        Me.PF3B = New System.Windows.Forms.Button()
        Me.FormViewLibrary = New System.Windows.Forms.Button()
        Me.F_Docs_thumb_nails = New System.Windows.Forms.Button()
        Me.GraphTitles = New System.Windows.Forms.Label()
        Me.Labely = New System.Windows.Forms.Label()
        Me.segme_Metodo = New System.Windows.Forms.Label()
        Me.DOMAIN = New System.Windows.Forms.Label()
        Me.LABEL_CONTESTO = New System.Windows.Forms.Label()
        Me.Label_Segmento_Analisi = New System.Windows.Forms.Label()
        Me.F_Status = New System.Windows.Forms.Label()
        Me.F_WaitBox = New System.Windows.Forms.Label()
        Me.F_Explain = New System.Windows.Forms.Label()
        Me.Sc = New System.Windows.Forms.Label()
        Me.InfoControl1 = New System.Windows.Forms.Label()
        Me.InfoControl2 = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PlaceholderBox1 = New System.Windows.Forms.PictureBox()
        Me.PlaceholderBox2 = New System.Windows.Forms.PictureBox()
        Me.PrimaryPanel = New System.Windows.Forms.Panel()
        Me.SecondaryPanel = New System.Windows.Forms.Panel()
        Me.TablePanel = New System.Windows.Forms.Panel()
        Me.SelectionPanel = New System.Windows.Forms.Panel()
        Me.OptionsPanel = New System.Windows.Forms.Panel()
        Me.SplitPanel = New System.Windows.Forms.Panel()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.ToolsPanel = New System.Windows.Forms.Panel()
        Me.ParametersControl = New System.Windows.Forms.Panel()
        Me.SaveChartItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComputeItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalysisMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YearsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActionItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkflowItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChartOptionsItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SummaryItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Tools_Onglet = New System.Windows.Forms.Panel()
        Me.Panel_Adv = New System.Windows.Forms.Panel()
        Me.Panel_Tools_Immissione_CTX = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.Shape_Grafico.SuspendLayout()
        CType(Me.ItemPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThumbnailBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PreviewBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridMeta_SelectedRows, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LANGUAGE_type_segmentation.SuspendLayout()
        Me.PnlDesktop.SuspendLayout()
        Me.Panel_Onglet_Lista.SuspendLayout()
        Me.PnlLeft.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.PnlResize.SuspendLayout()
        CType(Me.PctbCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVarieAnalisi.SuspendLayout()
        Me.pnlRight.SuspendLayout()
        CType(Me.btnMapsDiagnosi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripContainer_TABLES.SuspendLayout()
        Me.Panel_Tools_Onglet.SuspendLayout()
        Me.SuspendLayout()
        'TextBox_Help
        Me.TextBox_Help.AcceptsReturn = True
        Me.TextBox_Help.BackColor = System.Drawing.Color.White
        Me.TextBox_Help.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Help.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox_Help.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Help.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox_Help.Location = New System.Drawing.Point(4, 830)
        Me.TextBox_Help.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Help.MaxLength = 0
        Me.TextBox_Help.Name = "TextBox_Help"
        Me.TextBox_Help.ReadOnly = True
        Me.TextBox_Help.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox_Help.Size = New System.Drawing.Size(1053, 14)
        Me.TextBox_Help.TabIndex = 76
        Me.TextBox_Help.Text = "lbXX"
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
        'Shape_Grafico
        Me.Shape_Grafico.Controls.Add(Me.ItemPanel)
        Me.Shape_Grafico.Location = New System.Drawing.Point(1067, 66)
        Me.Shape_Grafico.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Shape_Grafico.Name = "Shape_Grafico"
        Me.Shape_Grafico.Size = New System.Drawing.Size(163, 711)
        Me.Shape_Grafico.TabIndex = 124
        Me.ToolTipt.SetToolTip(Me.Shape_Grafico, "Menu")
        'ItemPanel
        Me.ItemPanel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemPanel.ItemLayout = CType(0, Nevron.UI.WinForm.Controls.GalleryPanelLayout)
        Me.ItemPanel.Items.AddRange(New Nevron.UI.WinForm.Controls.NGalleryItem() {Me.VocabularyItem, Me.EditingItem, Me.TextSelectionItem, Me.TextPartItem, Me.TextFilteringItem, Me.PunctuationItem, Me.MergerItem, Me.ThesaurusItem, Me.RemoveDashItem, Me.SubdividePagesItem, Me.GalleryItem1, Me.GalleryItem2, Me.GalleryItem3, Me.GalleryItem4, Me.GalleryItem5, Me.GalleryItem6, Me.GalleryItem7, Me.GalleryItem8, Me.GalleryItem9, Me.GalleryItem10, Me.GalleryItem11, Me.GalleryItem12, Me.GalleryItem13, Me.GalleryItem14, Me.GalleryItem15, Me.GalleryItem16, Me.GalleryItem17, Me.GalleryItem18, Me.GalleryItem19, Me.GalleryItem20, Me.GalleryItem21, Me.GalleryItem22, Me.GalleryItem23, Me.GalleryItem24, Me.GalleryItem25, Me.GalleryItem26, Me.GalleryItem27, Me.GalleryItem28, Me.GalleryItem29, Me.GalleryItem30, Me.GalleryItem31, Me.GalleryItem32, Me.GalleryItem33, Me.GalleryItem34, Me.GalleryItem35})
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
        'VocabularyItem
        CType(Me.VocabularyItem.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 0
        CType(Me.VocabularyItem.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.VocabularyItem.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.VocabularyItem.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.VocabularyItem.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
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
        'EditingItem
        CType(Me.EditingItem.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 1
        CType(Me.EditingItem.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.EditingItem.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.EditingItem.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.EditingItem.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'TextSelectionItem
        CType(Me.TextSelectionItem.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 2
        CType(Me.TextSelectionItem.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.TextSelectionItem.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.TextSelectionItem.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.TextSelectionItem.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'TextPartItem
        CType(Me.TextPartItem.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 3
        CType(Me.TextPartItem.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.TextPartItem.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.TextPartItem.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.TextPartItem.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'TextFilteringItem
        CType(Me.TextFilteringItem.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 4
        CType(Me.TextFilteringItem.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.TextFilteringItem.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.TextFilteringItem.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.TextFilteringItem.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'PunctuationItem
        CType(Me.PunctuationItem.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 5
        CType(Me.PunctuationItem.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.PunctuationItem.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.PunctuationItem.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.PunctuationItem.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'MergerItem
        CType(Me.MergerItem.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 6
        CType(Me.MergerItem.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.MergerItem.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.MergerItem.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.MergerItem.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'ThesaurusItem
        CType(Me.ThesaurusItem.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 7
        CType(Me.ThesaurusItem.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.ThesaurusItem.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.ThesaurusItem.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.ThesaurusItem.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'RemoveDashItem
        CType(Me.RemoveDashItem.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 8
        CType(Me.RemoveDashItem.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.RemoveDashItem.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.RemoveDashItem.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.RemoveDashItem.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
        'SubdividePagesItem
        CType(Me.SubdividePagesItem.Label, Nevron.UI.NImageAndTextItem).ImageIndex = 9
        CType(Me.SubdividePagesItem.Label, Nevron.UI.NImageAndTextItem).ImageList = Me.ThumbnailList
        CType(Me.SubdividePagesItem.Label, Nevron.UI.NImageAndTextItem).ImageSize = New Nevron.GraphicsCore.NSize(90, 90)
        CType(Me.SubdividePagesItem.Label, Nevron.UI.NImageAndTextItem).ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        CType(Me.SubdividePagesItem.Label, Nevron.UI.NUIElement).Padding = New Nevron.UI.NPadding(4)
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
        'PreviewBox
        Me.PreviewBox.Location = New System.Drawing.Point(1313, 391)
        Me.PreviewBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PreviewBox.Name = "PreviewBox"
        Me.PreviewBox.Size = New System.Drawing.Size(21, 20)
        Me.PreviewBox.TabIndex = 323
        Me.PreviewBox.TabStop = False
        'DataGridMeta_SelectedRows
        Me.DataGridMeta_SelectedRows.AllowUserToAddRows = False
        Me.DataGridMeta_SelectedRows.AllowUserToDeleteRows = False
        Me.DataGridMeta_SelectedRows.AllowUserToResizeRows = False
        Me.DataGridMeta_SelectedRows.BackgroundColor = System.Drawing.Color.White
        Me.DataGridMeta_SelectedRows.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridMeta_SelectedRows.ContextMenuStrip = Me.LANGUAGE_type_segmentation
        Me.DataGridMeta_SelectedRows.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridMeta_SelectedRows.Location = New System.Drawing.Point(0, 0)
        Me.DataGridMeta_SelectedRows.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridMeta_SelectedRows.MultiSelect = False
        Me.DataGridMeta_SelectedRows.Name = "DataGridMeta_SelectedRows"
        Me.DataGridMeta_SelectedRows.RowHeadersWidth = 25
        Me.DataGridMeta_SelectedRows.Size = New System.Drawing.Size(819, 634)
        Me.DataGridMeta_SelectedRows.TabIndex = 91
        Me.DataGridMeta_SelectedRows.Visible = False
        'LANGUAGE_type_segmentation
        Me.LANGUAGE_type_segmentation.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.LANGUAGE_type_segmentation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem, Me.CopyToolStripMenuItem})
        Me.LANGUAGE_type_segmentation.Name = "LANGUAGE_type_segmentation"
        Me.LANGUAGE_type_segmentation.Size = New System.Drawing.Size(159, 52)
        'SelectAllToolStripMenuItem
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(158, 24)
        Me.SelectAllToolStripMenuItem.Text = "Select all"
        'CopyToolStripMenuItem
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(158, 24)
        Me.CopyToolStripMenuItem.Text = "Copy"
        'Chart_Lista
        Me.Chart_Lista.Location = New System.Drawing.Point(8, 6)
        Me.Chart_Lista.Margin = New System.Windows.Forms.Padding(4)
        Me.Chart_Lista.Name = "PegoSignificance"
        Me.Chart_Lista.Size = New System.Drawing.Size(796, 620)
        Me.Chart_Lista.TabIndex = 89
        Me.Chart_Lista.Text = "PegoSignificance"
        'Chart_Contesto
        Me.Chart_Contesto.Location = New System.Drawing.Point(8, 6)
        Me.Chart_Contesto.Margin = New System.Windows.Forms.Padding(4)
        Me.Chart_Contesto.Name = "Pe3do1"
        Me.Chart_Contesto.Size = New System.Drawing.Size(796, 620)
        Me.Chart_Contesto.TabIndex = 88
        Me.Chart_Contesto.Text = "Pe3do1"
        'Chart_Dettaglio
        Me.Chart_Dettaglio.Location = New System.Drawing.Point(8, 6)
        Me.Chart_Dettaglio.Margin = New System.Windows.Forms.Padding(4)
        Me.Chart_Dettaglio.Name = "Pesgo1"
        Me.Chart_Dettaglio.Size = New System.Drawing.Size(796, 620)
        Me.Chart_Dettaglio.TabIndex = 87
        Me.Chart_Dettaglio.Text = "Pesgo1"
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
        'Panel_Onglet_Lista
        Me.Panel_Onglet_Lista.Controls.Add(Me.DataGridMeta_SelectedRows)
        Me.Panel_Onglet_Lista.Controls.Add(Me.Chart_Lista)
        Me.Panel_Onglet_Lista.Controls.Add(Me.Chart_Contesto)
        Me.Panel_Onglet_Lista.Controls.Add(Me.Chart_Dettaglio)
        Me.Panel_Onglet_Lista.Controls.Add(Me.TextBox_Lista_Extended)
        Me.Panel_Onglet_Lista.Location = New System.Drawing.Point(248, 33)
        Me.Panel_Onglet_Lista.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_Onglet_Lista.Name = "Panel_Onglet_Lista"
        Me.Panel_Onglet_Lista.Size = New System.Drawing.Size(819, 634)
        Me.Panel_Onglet_Lista.TabIndex = 92
        'TextBox_Lista_Extended
        Me.TextBox_Lista_Extended.BackColor = System.Drawing.Color.White
        Me.TextBox_Lista_Extended.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Lista_Extended.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Lista_Extended.Location = New System.Drawing.Point(11, 7)
        Me.TextBox_Lista_Extended.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_Lista_Extended.Name = "TextBox_Lista_Extended"
        Me.TextBox_Lista_Extended.ReadOnly = True
        Me.TextBox_Lista_Extended.Size = New System.Drawing.Size(799, 619)
        Me.TextBox_Lista_Extended.TabIndex = 90
        Me.TextBox_Lista_Extended.Text = ""
        Me.TextBox_Lista_Extended.Visible = False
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
        'ToolStripContainer_TABLES
        Me.ToolStripContainer_TABLES.BackColor = System.Drawing.Color.White
        Me.ToolStripContainer_TABLES.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStripContainer_TABLES.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ButtonSaveTable, Me.ToolStripSeparator1, Me.TextBoxContext})
        Me.ToolStripContainer_TABLES.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer_TABLES.Name = "ToolStripContainer_TABLES"
        Me.ToolStripContainer_TABLES.Size = New System.Drawing.Size(1615, 63)
        Me.ToolStripContainer_TABLES.TabIndex = 122
        Me.ToolStripContainer_TABLES.Text = "ToolStripContainer_TABLES"
        'ToolStripButton2
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(60, 60)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        'ButtonSaveTable
        Me.ButtonSaveTable.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonSaveTable.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ButtonSaveTable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonSaveTable.Name = "ButtonSaveTable"
        Me.ButtonSaveTable.Size = New System.Drawing.Size(29, 60)
        Me.ButtonSaveTable.Text = "ButtonSaveTable"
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
        'TextBoxContext
        Me.TextBoxContext.BackColor = System.Drawing.Color.White
        Me.TextBoxContext.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxContext.Font = New System.Drawing.Font("Times New Roman", 7.2!, System.Drawing.FontStyle.Bold)
        Me.TextBoxContext.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxContext.Name = "TextBoxContext"
        Me.TextBoxContext.ReadOnly = True
        Me.TextBoxContext.Size = New System.Drawing.Size(1200, 63)
        Me.TextBoxContext.Text = "Send an email nll description of the error"
        'TitleLabel
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TitleLabel.Location = New System.Drawing.Point(1256, 299)
        Me.TitleLabel.Name = "lblPercentuali"
        Me.TitleLabel.Size = New System.Drawing.Size(99, 16)
        Me.TitleLabel.TabIndex = 128
        Me.TitleLabel.Text = "non so cosa fare"
        Me.TitleLabel.Visible = False
        'StatusLabel
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(1256, 318)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(0, 16)
        Me.StatusLabel.TabIndex = 324
        Me.StatusLabel.Visible = False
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
        'Panel_Tools_Onglet
        Me.Panel_Tools_Onglet.Location = New System.Drawing.Point(0, 63)
        Me.Panel_Tools_Onglet.Name = "Panel_Tools_Onglet"
        Me.Panel_Tools_Onglet.Size = New System.Drawing.Size(1600, 232)
        Me.Panel_Tools_Onglet.TabIndex = 200
        Me.Panel_Tools_Onglet.Controls.Add(Me.TextBox1)
        Me.Panel_Tools_Onglet.Controls.Add(Me.TextBox2)
        Me.Panel_Tools_Onglet.Controls.Add(Me.RowTextBox)
        Me.Panel_Tools_Onglet.Controls.Add(Me.ColumnTextBox)
        Me.Panel_Tools_Onglet.Controls.Add(Me.FirstVariableBox)
        Me.Panel_Tools_Onglet.Controls.Add(Me.SecondVariableBox)
        Me.Panel_Tools_Onglet.Controls.Add(Me.ValueTextBox1)
        Me.Panel_Tools_Onglet.Controls.Add(Me.ValueTextBox2)
        Me.Panel_Tools_Onglet.Controls.Add(Me.TitleTextBox)
        Me.Panel_Tools_Onglet.Controls.Add(Me.FirstWordTextBox)
        Me.Panel_Tools_Onglet.Controls.Add(Me.SecondWordTextBox)
        Me.Panel_Tools_Onglet.Controls.Add(Me.SearchTextBox)
        Me.Panel_Tools_Onglet.Controls.Add(Me.ThresholdBox)
        Me.Panel_Tools_Onglet.Controls.Add(Me.F_Vocabulary_A)
        Me.Panel_Tools_Onglet.Controls.Add(Me.F_Vocabulary_B)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Combo_Recs)
        Me.Panel_Tools_Onglet.Controls.Add(Me.type_segmentation)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Combo_Top_Lista)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Combo_Uce_Context)
        Me.Panel_Tools_Onglet.Controls.Add(Me.combo_Uce_Contesto_Liste)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Combo_Modalita)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Combo_Pagina)
        Me.Panel_Tools_Onglet.Controls.Add(Me.AnalysisComboBox)
        Me.Panel_Tools_Onglet.Controls.Add(Me.ModeComboBox)
        Me.Panel_Tools_Onglet.Controls.Add(Me.ComboBoxActions)
        Me.Panel_Tools_Onglet.Controls.Add(Me.ModeBox)
        Me.Panel_Tools_Onglet.Controls.Add(Me.ComputeButton)
        Me.Panel_Tools_Onglet.Controls.Add(Me.RunButton)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Button1)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Button2)
        Me.Panel_Tools_Onglet.Controls.Add(Me.DrawButton)
        Me.Panel_Tools_Onglet.Controls.Add(Me.BUTTON_ELIMINA_UCE_VOC)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Button_Contesto_Definito_2)
        Me.Panel_Tools_Onglet.Controls.Add(Me.BUTTON_SEGME_ANALISI)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Button_Excel_File)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Button_File_Excel)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Button_View_Binary)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Button_View_Interno)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Button_Excel_View)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Button_SUGG_NEW_WORD)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Button_NEXT_CONTESTO)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Button_SELEZIONA)
        Me.Panel_Tools_Onglet.Controls.Add(Me.ButtonSegmentationRecord)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Button_Cerca)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Button_SEGME_METODO)
        Me.Panel_Tools_Onglet.Controls.Add(Me.BUTTON_LIST_VOCI_APP)
        Me.Panel_Tools_Onglet.Controls.Add(Me.SettingToggle)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Kg)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Kh2)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Kg4)
        Me.Panel_Tools_Onglet.Controls.Add(Me.PF3B)
        Me.Panel_Tools_Onglet.Controls.Add(Me.FormViewLibrary)
        Me.Panel_Tools_Onglet.Controls.Add(Me.F_Docs_thumb_nails)
        Me.Panel_Tools_Onglet.Controls.Add(Me.GraphTitles)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Labely)
        Me.Panel_Tools_Onglet.Controls.Add(Me.segme_Metodo)
        Me.Panel_Tools_Onglet.Controls.Add(Me.DOMAIN)
        Me.Panel_Tools_Onglet.Controls.Add(Me.LABEL_CONTESTO)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Label_Segmento_Analisi)
        Me.Panel_Tools_Onglet.Controls.Add(Me.F_Status)
        Me.Panel_Tools_Onglet.Controls.Add(Me.F_WaitBox)
        Me.Panel_Tools_Onglet.Controls.Add(Me.F_Explain)
        Me.Panel_Tools_Onglet.Controls.Add(Me.Sc)
        Me.Panel_Tools_Onglet.Controls.Add(Me.InfoControl1)
        Me.Panel_Tools_Onglet.Controls.Add(Me.InfoControl2)
        Me.Panel_Tools_Onglet.Controls.Add(Me.PictureBox7)
        Me.Panel_Tools_Onglet.Controls.Add(Me.PlaceholderBox1)
        Me.Panel_Tools_Onglet.Controls.Add(Me.PlaceholderBox2)
        Me.Panel_Tools_Onglet.Controls.Add(Me.PrimaryPanel)
        Me.Panel_Tools_Onglet.Controls.Add(Me.SecondaryPanel)
        Me.Panel_Tools_Onglet.Controls.Add(Me.TablePanel)
        Me.Panel_Tools_Onglet.Controls.Add(Me.SelectionPanel)
        Me.Panel_Tools_Onglet.Controls.Add(Me.OptionsPanel)
        Me.Panel_Tools_Onglet.Controls.Add(Me.SplitPanel)
        Me.Panel_Tools_Onglet.Controls.Add(Me.InfoPanel)
        Me.Panel_Tools_Onglet.Controls.Add(Me.ToolsPanel)
        Me.Panel_Tools_Onglet.Controls.Add(Me.ParametersControl)
        'Panel_Adv
        Me.Panel_Adv.Location = New System.Drawing.Point(1240, 305)
        Me.Panel_Adv.Name = "Panel_Adv"
        Me.Panel_Adv.Size = New System.Drawing.Size(360, 40)
        Me.Panel_Adv.TabIndex = 201
        'Panel_Tools_Immissione_CTX
        Me.Panel_Tools_Immissione_CTX.Location = New System.Drawing.Point(0, 780)
        Me.Panel_Tools_Immissione_CTX.Name = "Panel_Tools_Immissione_CTX"
        Me.Panel_Tools_Immissione_CTX.Size = New System.Drawing.Size(1000, 36)
        Me.Panel_Tools_Immissione_CTX.TabIndex = 202
        'TextBox1
        Me.TextBox1.Location = New System.Drawing.Point(4, 4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(150, 24)
        Me.TextBox1.TabIndex = 203
        'TextBox2
        Me.TextBox2.Location = New System.Drawing.Point(164, 4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(150, 24)
        Me.TextBox2.TabIndex = 204
        'RowTextBox
        Me.RowTextBox.Location = New System.Drawing.Point(324, 4)
        Me.RowTextBox.Name = "RowTextBox"
        Me.RowTextBox.Size = New System.Drawing.Size(150, 24)
        Me.RowTextBox.TabIndex = 205
        'ColumnTextBox
        Me.ColumnTextBox.Location = New System.Drawing.Point(484, 4)
        Me.ColumnTextBox.Name = "ColumnTextBox"
        Me.ColumnTextBox.Size = New System.Drawing.Size(150, 24)
        Me.ColumnTextBox.TabIndex = 206
        'FirstVariableBox
        Me.FirstVariableBox.Location = New System.Drawing.Point(644, 4)
        Me.FirstVariableBox.Name = "FirstVariableBox"
        Me.FirstVariableBox.Size = New System.Drawing.Size(150, 24)
        Me.FirstVariableBox.TabIndex = 207
        'SecondVariableBox
        Me.SecondVariableBox.Location = New System.Drawing.Point(804, 4)
        Me.SecondVariableBox.Name = "SecondVariableBox"
        Me.SecondVariableBox.Size = New System.Drawing.Size(150, 24)
        Me.SecondVariableBox.TabIndex = 208
        'ValueTextBox1
        Me.ValueTextBox1.Location = New System.Drawing.Point(964, 4)
        Me.ValueTextBox1.Name = "ValueTextBox1"
        Me.ValueTextBox1.Size = New System.Drawing.Size(150, 24)
        Me.ValueTextBox1.TabIndex = 209
        'ValueTextBox2
        Me.ValueTextBox2.Location = New System.Drawing.Point(1124, 4)
        Me.ValueTextBox2.Name = "ValueTextBox2"
        Me.ValueTextBox2.Size = New System.Drawing.Size(150, 24)
        Me.ValueTextBox2.TabIndex = 210
        'TitleTextBox
        Me.TitleTextBox.Location = New System.Drawing.Point(1284, 4)
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(150, 24)
        Me.TitleTextBox.TabIndex = 211
        'FirstWordTextBox
        Me.FirstWordTextBox.Location = New System.Drawing.Point(1444, 4)
        Me.FirstWordTextBox.Name = "FirstWordTextBox"
        Me.FirstWordTextBox.Size = New System.Drawing.Size(150, 24)
        Me.FirstWordTextBox.TabIndex = 212
        'SecondWordTextBox
        Me.SecondWordTextBox.Location = New System.Drawing.Point(4, 32)
        Me.SecondWordTextBox.Name = "SecondWordTextBox"
        Me.SecondWordTextBox.Size = New System.Drawing.Size(150, 24)
        Me.SecondWordTextBox.TabIndex = 213
        'SearchTextBox
        Me.SearchTextBox.Location = New System.Drawing.Point(164, 32)
        Me.SearchTextBox.Name = "SearchTextBox"
        Me.SearchTextBox.Size = New System.Drawing.Size(150, 24)
        Me.SearchTextBox.TabIndex = 214
        'ThresholdBox
        Me.ThresholdBox.Location = New System.Drawing.Point(324, 32)
        Me.ThresholdBox.Name = "ThresholdBox"
        Me.ThresholdBox.Size = New System.Drawing.Size(150, 24)
        Me.ThresholdBox.TabIndex = 215
        'F_Vocabulary_A
        Me.F_Vocabulary_A.Location = New System.Drawing.Point(484, 32)
        Me.F_Vocabulary_A.Name = "F_Vocabulary_A"
        Me.F_Vocabulary_A.Size = New System.Drawing.Size(150, 24)
        Me.F_Vocabulary_A.TabIndex = 216
        'F_Vocabulary_B
        Me.F_Vocabulary_B.Location = New System.Drawing.Point(644, 32)
        Me.F_Vocabulary_B.Name = "F_Vocabulary_B"
        Me.F_Vocabulary_B.Size = New System.Drawing.Size(150, 24)
        Me.F_Vocabulary_B.TabIndex = 217
        'Combo_Recs
        Me.Combo_Recs.Location = New System.Drawing.Point(804, 32)
        Me.Combo_Recs.Name = "Combo_Recs"
        Me.Combo_Recs.Size = New System.Drawing.Size(150, 24)
        Me.Combo_Recs.TabIndex = 218
        'type_segmentation
        Me.type_segmentation.Location = New System.Drawing.Point(964, 32)
        Me.type_segmentation.Name = "type_segmentation"
        Me.type_segmentation.Size = New System.Drawing.Size(150, 24)
        Me.type_segmentation.TabIndex = 219
        'Combo_Top_Lista
        Me.Combo_Top_Lista.Location = New System.Drawing.Point(1124, 32)
        Me.Combo_Top_Lista.Name = "Combo_Top_Lista"
        Me.Combo_Top_Lista.Size = New System.Drawing.Size(150, 24)
        Me.Combo_Top_Lista.TabIndex = 220
        'Combo_Uce_Context
        Me.Combo_Uce_Context.Location = New System.Drawing.Point(1284, 32)
        Me.Combo_Uce_Context.Name = "Combo_Uce_Context"
        Me.Combo_Uce_Context.Size = New System.Drawing.Size(150, 24)
        Me.Combo_Uce_Context.TabIndex = 221
        'combo_Uce_Contesto_Liste
        Me.combo_Uce_Contesto_Liste.Location = New System.Drawing.Point(1444, 32)
        Me.combo_Uce_Contesto_Liste.Name = "combo_Uce_Contesto_Liste"
        Me.combo_Uce_Contesto_Liste.Size = New System.Drawing.Size(150, 24)
        Me.combo_Uce_Contesto_Liste.TabIndex = 222
        'Combo_Modalita
        Me.Combo_Modalita.Location = New System.Drawing.Point(4, 60)
        Me.Combo_Modalita.Name = "Combo_Modalita"
        Me.Combo_Modalita.Size = New System.Drawing.Size(150, 24)
        Me.Combo_Modalita.TabIndex = 223
        'Combo_Pagina
        Me.Combo_Pagina.Location = New System.Drawing.Point(164, 60)
        Me.Combo_Pagina.Name = "Combo_Pagina"
        Me.Combo_Pagina.Size = New System.Drawing.Size(150, 24)
        Me.Combo_Pagina.TabIndex = 224
        'AnalysisComboBox
        Me.AnalysisComboBox.Location = New System.Drawing.Point(324, 60)
        Me.AnalysisComboBox.Name = "AnalysisComboBox"
        Me.AnalysisComboBox.Size = New System.Drawing.Size(150, 24)
        Me.AnalysisComboBox.TabIndex = 225
        'ModeComboBox
        Me.ModeComboBox.Location = New System.Drawing.Point(484, 60)
        Me.ModeComboBox.Name = "ModeComboBox"
        Me.ModeComboBox.Size = New System.Drawing.Size(150, 24)
        Me.ModeComboBox.TabIndex = 226
        'ComboBoxActions
        Me.ComboBoxActions.Location = New System.Drawing.Point(644, 60)
        Me.ComboBoxActions.Name = "ComboBoxActions"
        Me.ComboBoxActions.Size = New System.Drawing.Size(150, 24)
        Me.ComboBoxActions.TabIndex = 227
        'ModeBox
        Me.ModeBox.Location = New System.Drawing.Point(804, 60)
        Me.ModeBox.Name = "ModeBox"
        Me.ModeBox.Size = New System.Drawing.Size(150, 24)
        Me.ModeBox.TabIndex = 228
        'ComputeButton
        Me.ComputeButton.Location = New System.Drawing.Point(964, 60)
        Me.ComputeButton.Name = "ComputeButton"
        Me.ComputeButton.Size = New System.Drawing.Size(150, 24)
        Me.ComputeButton.TabIndex = 229
        Me.ComputeButton.Text = "ComputeButton"
        'RunButton
        Me.RunButton.Location = New System.Drawing.Point(1124, 60)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(150, 24)
        Me.RunButton.TabIndex = 230
        Me.RunButton.Text = "RunButton"
        'Button1
        Me.Button1.Location = New System.Drawing.Point(1284, 60)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 24)
        Me.Button1.TabIndex = 231
        Me.Button1.Text = "Button1"
        'Button2
        Me.Button2.Location = New System.Drawing.Point(1444, 60)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(150, 24)
        Me.Button2.TabIndex = 232
        Me.Button2.Text = "Button2"
        'DrawButton
        Me.DrawButton.Location = New System.Drawing.Point(4, 88)
        Me.DrawButton.Name = "DrawButton"
        Me.DrawButton.Size = New System.Drawing.Size(150, 24)
        Me.DrawButton.TabIndex = 233
        Me.DrawButton.Text = "DrawButton"
        'BUTTON_ELIMINA_UCE_VOC
        Me.BUTTON_ELIMINA_UCE_VOC.Location = New System.Drawing.Point(164, 88)
        Me.BUTTON_ELIMINA_UCE_VOC.Name = "BUTTON_ELIMINA_UCE_VOC"
        Me.BUTTON_ELIMINA_UCE_VOC.Size = New System.Drawing.Size(150, 24)
        Me.BUTTON_ELIMINA_UCE_VOC.TabIndex = 234
        'Button_Contesto_Definito_2
        Me.Button_Contesto_Definito_2.Location = New System.Drawing.Point(324, 88)
        Me.Button_Contesto_Definito_2.Name = "Button_Contesto_Definito_2"
        Me.Button_Contesto_Definito_2.Size = New System.Drawing.Size(150, 24)
        Me.Button_Contesto_Definito_2.TabIndex = 235
        'BUTTON_SEGME_ANALISI
        Me.BUTTON_SEGME_ANALISI.Location = New System.Drawing.Point(484, 88)
        Me.BUTTON_SEGME_ANALISI.Name = "BUTTON_SEGME_ANALISI"
        Me.BUTTON_SEGME_ANALISI.Size = New System.Drawing.Size(150, 24)
        Me.BUTTON_SEGME_ANALISI.TabIndex = 236
        Me.BUTTON_SEGME_ANALISI.Text = "BUTTON_SEGME_ANALISI"
        'Button_Excel_File
        Me.Button_Excel_File.Location = New System.Drawing.Point(644, 88)
        Me.Button_Excel_File.Name = "Button_Excel_File"
        Me.Button_Excel_File.Size = New System.Drawing.Size(150, 24)
        Me.Button_Excel_File.TabIndex = 237
        'Button_File_Excel
        Me.Button_File_Excel.Location = New System.Drawing.Point(804, 88)
        Me.Button_File_Excel.Name = "Button_File_Excel"
        Me.Button_File_Excel.Size = New System.Drawing.Size(150, 24)
        Me.Button_File_Excel.TabIndex = 238
        Me.Button_File_Excel.Text = "Button_File_Excel"
        'Button_View_Binary
        Me.Button_View_Binary.Location = New System.Drawing.Point(964, 88)
        Me.Button_View_Binary.Name = "Button_View_Binary"
        Me.Button_View_Binary.Size = New System.Drawing.Size(150, 24)
        Me.Button_View_Binary.TabIndex = 239
        'Button_View_Interno
        Me.Button_View_Interno.Location = New System.Drawing.Point(1124, 88)
        Me.Button_View_Interno.Name = "Button_View_Interno"
        Me.Button_View_Interno.Size = New System.Drawing.Size(150, 24)
        Me.Button_View_Interno.TabIndex = 240
        'Button_Excel_View
        Me.Button_Excel_View.Location = New System.Drawing.Point(1284, 88)
        Me.Button_Excel_View.Name = "Button_Excel_View"
        Me.Button_Excel_View.Size = New System.Drawing.Size(150, 24)
        Me.Button_Excel_View.TabIndex = 241
        'Button_SUGG_NEW_WORD
        Me.Button_SUGG_NEW_WORD.Location = New System.Drawing.Point(1444, 88)
        Me.Button_SUGG_NEW_WORD.Name = "Button_SUGG_NEW_WORD"
        Me.Button_SUGG_NEW_WORD.Size = New System.Drawing.Size(150, 24)
        Me.Button_SUGG_NEW_WORD.TabIndex = 242
        'Button_NEXT_CONTESTO
        Me.Button_NEXT_CONTESTO.Location = New System.Drawing.Point(4, 116)
        Me.Button_NEXT_CONTESTO.Name = "Button_NEXT_CONTESTO"
        Me.Button_NEXT_CONTESTO.Size = New System.Drawing.Size(150, 24)
        Me.Button_NEXT_CONTESTO.TabIndex = 243
        Me.Button_NEXT_CONTESTO.Text = "Button_NEXT_CONTESTO"
        'Button_SELEZIONA
        Me.Button_SELEZIONA.Location = New System.Drawing.Point(164, 116)
        Me.Button_SELEZIONA.Name = "Button_SELEZIONA"
        Me.Button_SELEZIONA.Size = New System.Drawing.Size(150, 24)
        Me.Button_SELEZIONA.TabIndex = 244
        Me.Button_SELEZIONA.Text = "Button_SELEZIONA"
        'ButtonSegmentationRecord
        Me.ButtonSegmentationRecord.Location = New System.Drawing.Point(324, 116)
        Me.ButtonSegmentationRecord.Name = "ButtonSegmentationRecord"
        Me.ButtonSegmentationRecord.Size = New System.Drawing.Size(150, 24)
        Me.ButtonSegmentationRecord.TabIndex = 245
        'Button_Cerca
        Me.Button_Cerca.Location = New System.Drawing.Point(484, 116)
        Me.Button_Cerca.Name = "Button_Cerca"
        Me.Button_Cerca.Size = New System.Drawing.Size(150, 24)
        Me.Button_Cerca.TabIndex = 246
        'Button_SEGME_METODO
        Me.Button_SEGME_METODO.Location = New System.Drawing.Point(644, 116)
        Me.Button_SEGME_METODO.Name = "Button_SEGME_METODO"
        Me.Button_SEGME_METODO.Size = New System.Drawing.Size(150, 24)
        Me.Button_SEGME_METODO.TabIndex = 247
        'BUTTON_LIST_VOCI_APP
        Me.BUTTON_LIST_VOCI_APP.Location = New System.Drawing.Point(804, 116)
        Me.BUTTON_LIST_VOCI_APP.Name = "BUTTON_LIST_VOCI_APP"
        Me.BUTTON_LIST_VOCI_APP.Size = New System.Drawing.Size(150, 24)
        Me.BUTTON_LIST_VOCI_APP.TabIndex = 248
        Me.BUTTON_LIST_VOCI_APP.Text = "BUTTON_LIST_VOCI_APP"
        'SettingToggle
        Me.SettingToggle.Location = New System.Drawing.Point(964, 116)
        Me.SettingToggle.Name = "SettingToggle"
        Me.SettingToggle.Size = New System.Drawing.Size(150, 24)
        Me.SettingToggle.TabIndex = 249
        'Kg
        Me.Kg.Location = New System.Drawing.Point(1124, 116)
        Me.Kg.Name = "Kg"
        Me.Kg.Size = New System.Drawing.Size(150, 24)
        Me.Kg.TabIndex = 250
        Me.Kg.Text = "Kg"
        'Kh2
        Me.Kh2.Location = New System.Drawing.Point(1284, 116)
        Me.Kh2.Name = "Kh2"
        Me.Kh2.Size = New System.Drawing.Size(150, 24)
        Me.Kh2.TabIndex = 251
        Me.Kh2.Text = "Kh2"
        'Kg4
        Me.Kg4.Location = New System.Drawing.Point(1444, 116)
        Me.Kg4.Name = "Kg4"
        Me.Kg4.Size = New System.Drawing.Size(150, 24)
        Me.Kg4.TabIndex = 252
        Me.Kg4.Text = "Kg4"
        'PF3B
        Me.PF3B.Location = New System.Drawing.Point(4, 144)
        Me.PF3B.Name = "PF3B"
        Me.PF3B.Size = New System.Drawing.Size(150, 24)
        Me.PF3B.TabIndex = 253
        Me.PF3B.Text = "PF3B"
        'FormViewLibrary
        Me.FormViewLibrary.Location = New System.Drawing.Point(164, 144)
        Me.FormViewLibrary.Name = "FormViewLibrary"
        Me.FormViewLibrary.Size = New System.Drawing.Size(150, 24)
        Me.FormViewLibrary.TabIndex = 254
        Me.FormViewLibrary.Text = "FormViewLibrary"
        'F_Docs_thumb_nails
        Me.F_Docs_thumb_nails.Location = New System.Drawing.Point(324, 144)
        Me.F_Docs_thumb_nails.Name = "F_Docs_thumb_nails"
        Me.F_Docs_thumb_nails.Size = New System.Drawing.Size(150, 24)
        Me.F_Docs_thumb_nails.TabIndex = 255
        Me.F_Docs_thumb_nails.Text = "F_Docs_thumb_nails"
        'GraphTitles
        Me.GraphTitles.Location = New System.Drawing.Point(484, 144)
        Me.GraphTitles.Name = "GraphTitles"
        Me.GraphTitles.Size = New System.Drawing.Size(150, 24)
        Me.GraphTitles.TabIndex = 256
        'Labely
        Me.Labely.Location = New System.Drawing.Point(644, 144)
        Me.Labely.Name = "Labely"
        Me.Labely.Size = New System.Drawing.Size(150, 24)
        Me.Labely.TabIndex = 257
        'segme_Metodo
        Me.segme_Metodo.Location = New System.Drawing.Point(804, 144)
        Me.segme_Metodo.Name = "segme_Metodo"
        Me.segme_Metodo.Size = New System.Drawing.Size(150, 24)
        Me.segme_Metodo.TabIndex = 258
        'DOMAIN
        Me.DOMAIN.Location = New System.Drawing.Point(964, 144)
        Me.DOMAIN.Name = "DOMAIN"
        Me.DOMAIN.Size = New System.Drawing.Size(150, 24)
        Me.DOMAIN.TabIndex = 259
        'LABEL_CONTESTO
        Me.LABEL_CONTESTO.Location = New System.Drawing.Point(1124, 144)
        Me.LABEL_CONTESTO.Name = "LABEL_CONTESTO"
        Me.LABEL_CONTESTO.Size = New System.Drawing.Size(150, 24)
        Me.LABEL_CONTESTO.TabIndex = 260
        'Label_Segmento_Analisi
        Me.Label_Segmento_Analisi.Location = New System.Drawing.Point(1284, 144)
        Me.Label_Segmento_Analisi.Name = "Label_Segmento_Analisi"
        Me.Label_Segmento_Analisi.Size = New System.Drawing.Size(150, 24)
        Me.Label_Segmento_Analisi.TabIndex = 261
        'F_Status
        Me.F_Status.Location = New System.Drawing.Point(1444, 144)
        Me.F_Status.Name = "F_Status"
        Me.F_Status.Size = New System.Drawing.Size(150, 24)
        Me.F_Status.TabIndex = 262
        'F_WaitBox
        Me.F_WaitBox.Location = New System.Drawing.Point(4, 172)
        Me.F_WaitBox.Name = "F_WaitBox"
        Me.F_WaitBox.Size = New System.Drawing.Size(150, 24)
        Me.F_WaitBox.TabIndex = 263
        'F_Explain
        Me.F_Explain.Location = New System.Drawing.Point(164, 172)
        Me.F_Explain.Name = "F_Explain"
        Me.F_Explain.Size = New System.Drawing.Size(150, 24)
        Me.F_Explain.TabIndex = 264
        Me.F_Explain.Text = "F_Explain"
        'Sc
        Me.Sc.Location = New System.Drawing.Point(324, 172)
        Me.Sc.Name = "Sc"
        Me.Sc.Size = New System.Drawing.Size(150, 24)
        Me.Sc.TabIndex = 265
        Me.Sc.Text = "Sc"
        'InfoControl1
        Me.InfoControl1.Location = New System.Drawing.Point(484, 172)
        Me.InfoControl1.Name = "InfoControl1"
        Me.InfoControl1.Size = New System.Drawing.Size(150, 24)
        Me.InfoControl1.TabIndex = 266
        Me.InfoControl1.Text = "InfoControl1"
        'InfoControl2
        Me.InfoControl2.Location = New System.Drawing.Point(644, 172)
        Me.InfoControl2.Name = "InfoControl2"
        Me.InfoControl2.Size = New System.Drawing.Size(150, 24)
        Me.InfoControl2.TabIndex = 267
        Me.InfoControl2.Text = "InfoControl2"
        'PictureBox7
        Me.PictureBox7.Location = New System.Drawing.Point(804, 172)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(150, 24)
        Me.PictureBox7.TabIndex = 268
        'PlaceholderBox1
        Me.PlaceholderBox1.Location = New System.Drawing.Point(964, 172)
        Me.PlaceholderBox1.Name = "PlaceholderBox1"
        Me.PlaceholderBox1.Size = New System.Drawing.Size(150, 24)
        Me.PlaceholderBox1.TabIndex = 269
        'PlaceholderBox2
        Me.PlaceholderBox2.Location = New System.Drawing.Point(1124, 172)
        Me.PlaceholderBox2.Name = "PlaceholderBox2"
        Me.PlaceholderBox2.Size = New System.Drawing.Size(150, 24)
        Me.PlaceholderBox2.TabIndex = 270
        'PrimaryPanel
        Me.PrimaryPanel.Location = New System.Drawing.Point(1284, 172)
        Me.PrimaryPanel.Name = "PrimaryPanel"
        Me.PrimaryPanel.Size = New System.Drawing.Size(150, 24)
        Me.PrimaryPanel.TabIndex = 271
        'SecondaryPanel
        Me.SecondaryPanel.Location = New System.Drawing.Point(1444, 172)
        Me.SecondaryPanel.Name = "SecondaryPanel"
        Me.SecondaryPanel.Size = New System.Drawing.Size(150, 24)
        Me.SecondaryPanel.TabIndex = 272
        'TablePanel
        Me.TablePanel.Location = New System.Drawing.Point(4, 200)
        Me.TablePanel.Name = "TablePanel"
        Me.TablePanel.Size = New System.Drawing.Size(150, 24)
        Me.TablePanel.TabIndex = 273
        'SelectionPanel
        Me.SelectionPanel.Location = New System.Drawing.Point(164, 200)
        Me.SelectionPanel.Name = "SelectionPanel"
        Me.SelectionPanel.Size = New System.Drawing.Size(150, 24)
        Me.SelectionPanel.TabIndex = 274
        'OptionsPanel
        Me.OptionsPanel.Location = New System.Drawing.Point(324, 200)
        Me.OptionsPanel.Name = "OptionsPanel"
        Me.OptionsPanel.Size = New System.Drawing.Size(150, 24)
        Me.OptionsPanel.TabIndex = 275
        'SplitPanel
        Me.SplitPanel.Location = New System.Drawing.Point(484, 200)
        Me.SplitPanel.Name = "SplitPanel"
        Me.SplitPanel.Size = New System.Drawing.Size(150, 24)
        Me.SplitPanel.TabIndex = 276
        'InfoPanel
        Me.InfoPanel.Location = New System.Drawing.Point(644, 200)
        Me.InfoPanel.Name = "InfoPanel"
        Me.InfoPanel.Size = New System.Drawing.Size(150, 24)
        Me.InfoPanel.TabIndex = 277
        'ToolsPanel
        Me.ToolsPanel.Location = New System.Drawing.Point(804, 200)
        Me.ToolsPanel.Name = "ToolsPanel"
        Me.ToolsPanel.Size = New System.Drawing.Size(150, 24)
        Me.ToolsPanel.TabIndex = 278
        'ParametersControl
        Me.ParametersControl.Location = New System.Drawing.Point(964, 200)
        Me.ParametersControl.Name = "ParametersControl"
        Me.ParametersControl.Size = New System.Drawing.Size(150, 24)
        Me.ParametersControl.TabIndex = 279
        'AxPEGraph1
        Me.Panel_Onglet_Lista.Controls.Add(Me.AxPEGraph1)
        Me.AxPEGraph1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxPEGraph1.Name = "AxPEGraph1"
        Me.AxPEGraph1.TabIndex = 280
        'ScatterGraph
        Me.Panel_Onglet_Lista.Controls.Add(Me.ScatterGraph)
        Me.ScatterGraph.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScatterGraph.Name = "ScatterGraph"
        Me.ScatterGraph.TabIndex = 281
        'MapChart
        Me.Panel_Onglet_Lista.Controls.Add(Me.MapChart)
        Me.MapChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MapChart.Name = "MapChart"
        Me.MapChart.TabIndex = 282
        'PW
        Me.Panel_Onglet_Lista.Controls.Add(Me.PW)
        Me.PW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PW.Name = "PW"
        Me.PW.TabIndex = 283
        'ChartControl
        Me.Panel_Onglet_Lista.Controls.Add(Me.ChartControl)
        Me.ChartControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl.Name = "ChartControl"
        Me.ChartControl.TabIndex = 284
        'ChartView
        Me.Panel_Onglet_Lista.Controls.Add(Me.ChartView)
        Me.ChartView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartView.Name = "ChartView"
        Me.ChartView.TabIndex = 285
        'AuxChartView
        Me.Panel_Onglet_Lista.Controls.Add(Me.AuxChartView)
        Me.AuxChartView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AuxChartView.Name = "AuxChartView"
        Me.AuxChartView.TabIndex = 286
        'MainChart
        Me.Panel_Onglet_Lista.Controls.Add(Me.MainChart)
        Me.MainChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainChart.Name = "MainChart"
        Me.MainChart.TabIndex = 287
        'CollocatesChart
        Me.Panel_Onglet_Lista.Controls.Add(Me.CollocatesChart)
        Me.CollocatesChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CollocatesChart.Name = "CollocatesChart"
        Me.CollocatesChart.TabIndex = 288
        'F_GPF
        Me.Panel_Onglet_Lista.Controls.Add(Me.F_GPF)
        Me.F_GPF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.F_GPF.Name = "F_GPF"
        Me.F_GPF.TabIndex = 289
        'SecondChart
        Me.Panel_Onglet_Lista.Controls.Add(Me.SecondChart)
        Me.SecondChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SecondChart.Name = "SecondChart"
        Me.SecondChart.TabIndex = 290
        'DataGridMeta_SuperObjects
        Me.Panel_Onglet_Lista.Controls.Add(Me.DataGridMeta_SuperObjects)
        Me.DataGridMeta_SuperObjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridMeta_SuperObjects.Name = "DataGridMeta_SuperObjects"
        Me.DataGridMeta_SuperObjects.TabIndex = 291
        'DataGridMeta_Vocabulary
        Me.Panel_Onglet_Lista.Controls.Add(Me.DataGridMeta_Vocabulary)
        Me.DataGridMeta_Vocabulary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridMeta_Vocabulary.Name = "DataGridMeta_Vocabulary"
        Me.DataGridMeta_Vocabulary.TabIndex = 292
        'Grid_CMI_file
        Me.Panel_Onglet_Lista.Controls.Add(Me.Grid_CMI_file)
        Me.Grid_CMI_file.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid_CMI_file.Name = "Grid_CMI_file"
        Me.Grid_CMI_file.TabIndex = 293
        'TopGrid
        Me.Panel_Onglet_Lista.Controls.Add(Me.TopGrid)
        Me.TopGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopGrid.Name = "TopGrid"
        Me.TopGrid.TabIndex = 294
        'ResultsGrid
        Me.Panel_Onglet_Lista.Controls.Add(Me.ResultsGrid)
        Me.ResultsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsGrid.Name = "ResultsGrid"
        Me.ResultsGrid.TabIndex = 295
        'ResultsTextBox
        Me.Panel_Onglet_Lista.Controls.Add(Me.ResultsTextBox)
        Me.ResultsTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsTextBox.Name = "ResultsTextBox"
        Me.ResultsTextBox.TabIndex = 296
        'SaveButton
        Me.Panel_Tools_Onglet.Controls.Add(Me.SaveButton)
        Me.SaveButton.Location = New System.Drawing.Point(1124, 200)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(150, 24)
        Me.SaveButton.TabIndex = 319
        Me.SaveButton.Text = "SaveButton"
        'RightView
        Me.Panel_Onglet_Lista.Controls.Add(Me.RightView)
        Me.RightView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RightView.Name = "RightView"
        Me.RightView.TabIndex = 320
        'BottomView
        Me.Panel_Onglet_Lista.Controls.Add(Me.BottomView)
        Me.BottomView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BottomView.Name = "BottomView"
        Me.BottomView.TabIndex = 321
        'LeftView
        Me.Panel_Onglet_Lista.Controls.Add(Me.LeftView)
        Me.LeftView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LeftView.Name = "LeftView"
        Me.LeftView.TabIndex = 322
        'SaveChartItem
        Me.ToolStripContainer_TABLES.Items.Add(Me.SaveChartItem)
        Me.SaveChartItem.Name = "SaveChartItem"
        Me.SaveChartItem.Text = "SaveChartItem"
        'ComputeItem
        Me.ToolStripContainer_TABLES.Items.Add(Me.ComputeItem)
        Me.ComputeItem.Name = "ComputeItem"
        Me.ComputeItem.Text = "ComputeItem"
        'OptionItem1
        Me.ToolStripContainer_TABLES.Items.Add(Me.OptionItem1)
        Me.OptionItem1.Name = "OptionItem1"
        Me.OptionItem1.Text = "OptionItem1"
        'OptionItem2
        Me.ToolStripContainer_TABLES.Items.Add(Me.OptionItem2)
        Me.OptionItem2.Name = "OptionItem2"
        Me.OptionItem2.Text = "OptionItem2"
        'ExportMenuItem
        Me.ToolStripContainer_TABLES.Items.Add(Me.ExportMenuItem)
        Me.ExportMenuItem.Name = "ExportMenuItem"
        Me.ExportMenuItem.Text = "ExportMenuItem"
        'RunMenuItem
        Me.ToolStripContainer_TABLES.Items.Add(Me.RunMenuItem)
        Me.RunMenuItem.Name = "RunMenuItem"
        Me.RunMenuItem.Text = "RunMenuItem"
        'AnalysisMenuItem
        Me.ToolStripContainer_TABLES.Items.Add(Me.AnalysisMenuItem)
        Me.AnalysisMenuItem.Name = "AnalysisMenuItem"
        Me.AnalysisMenuItem.Text = "AnalysisMenuItem"
        'YearsMenuItem
        Me.ToolStripContainer_TABLES.Items.Add(Me.YearsMenuItem)
        Me.YearsMenuItem.Name = "YearsMenuItem"
        Me.YearsMenuItem.Text = "YearsMenuItem"
        'GridMenuItem
        Me.ToolStripContainer_TABLES.Items.Add(Me.GridMenuItem)
        Me.GridMenuItem.Name = "GridMenuItem"
        Me.GridMenuItem.Text = "GridMenuItem"
        'ActionItem
        Me.ToolStripContainer_TABLES.Items.Add(Me.ActionItem)
        Me.ActionItem.Name = "ActionItem"
        Me.ActionItem.Text = "ActionItem"
        'WorkflowItem
        Me.ToolStripContainer_TABLES.Items.Add(Me.WorkflowItem)
        Me.WorkflowItem.Name = "WorkflowItem"
        Me.WorkflowItem.Text = "WorkflowItem"
        'SettingsItem
        Me.ToolStripContainer_TABLES.Items.Add(Me.SettingsItem)
        Me.SettingsItem.Name = "SettingsItem"
        Me.SettingsItem.Text = "SettingsItem"
        'ChartOptionsItem
        Me.ToolStripContainer_TABLES.Items.Add(Me.ChartOptionsItem)
        Me.ChartOptionsItem.Name = "ChartOptionsItem"
        Me.ChartOptionsItem.Text = "ChartOptionsItem"
        'SortItem
        Me.ToolStripContainer_TABLES.Items.Add(Me.SortItem)
        Me.SortItem.Name = "SortItem"
        Me.SortItem.Text = "SortItem"
        'SummaryItem
        Me.ToolStripContainer_TABLES.Items.Add(Me.SummaryItem)
        Me.SummaryItem.Name = "SummaryItem"
        Me.SummaryItem.Text = "SummaryItem"
        'ChartForm4
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1615, 902)
        Me.Controls.Add(Me.Panel_Tools_Onglet)
        Me.Controls.Add(Me.Panel_Adv)
        Me.Controls.Add(Me.Panel_Tools_Immissione_CTX)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.ThumbnailBox)
        Me.Controls.Add(Me.PreviewBox)
        Me.Controls.Add(Me.Shape_Grafico)
        Me.Controls.Add(Me.ToolStripContainer_TABLES)
        Me.Controls.Add(Me.btnMapsDiagnosi)
        Me.Controls.Add(Me.LblMessage)
        Me.Controls.Add(Me.PctbLogosuper)
        Me.Controls.Add(Me.TextBox_Help)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.PnlLeft)
        Me.Controls.Add(Me.Panel_Onglet_Lista)
        Me.Controls.Add(Me.LblStatus)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmMain"
        Me.Text = "GalleFen 9.3 Corporate"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Shape_Grafico.ResumeLayout(False)
        CType(Me.ItemPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThumbnailBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PreviewBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridMeta_SelectedRows, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LANGUAGE_type_segmentation.ResumeLayout(False)
        Me.PnlDesktop.ResumeLayout(False)
        Me.Panel_Onglet_Lista.ResumeLayout(False)
        Me.PnlLeft.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.PnlResize.ResumeLayout(False)
        CType(Me.PctbCompany, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVarieAnalisi.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        CType(Me.btnMapsDiagnosi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripContainer_TABLES.ResumeLayout(False)
        Me.ToolStripContainer_TABLES.PerformLayout()
        Me.Panel_Tools_Onglet.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox_Help As System.Windows.Forms.TextBox
    Friend WithEvents ToolTipt As System.Windows.Forms.ToolTip
    Friend WithEvents btnAnalysis As System.Windows.Forms.Button
    Friend WithEvents btnLibrary As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnHome As System.Windows.Forms.Button
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents Shape_Grafico As System.Windows.Forms.Panel
    Friend WithEvents VocabularyItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents EditingItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents TextSelectionItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents TextPartItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents TextFilteringItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents PunctuationItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents MergerItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents ThesaurusItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents RemoveDashItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents SubdividePagesItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents DataGridMeta_SelectedRows As System.Windows.Forms.DataGridView
    Friend WithEvents LANGUAGE_type_segmentation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chart_Lista As Gigasoft.ProEssentials.Pego
    Friend WithEvents Chart_Contesto As Gigasoft.ProEssentials.Pe3do
    Friend WithEvents Chart_Dettaglio As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents ilsToolStrip As System.Windows.Forms.ImageList
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents Printd1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Colord1 As System.Windows.Forms.ColorDialog
    Friend WithEvents MainTimer As System.Windows.Forms.Timer
    Friend WithEvents CmbFontFamily As System.Windows.Forms.ComboBox
    Friend WithEvents Opend1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Saved1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FontDiaog1 As System.Windows.Forms.FontDialog
    Friend WithEvents CmbFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents PnlDesktop As System.Windows.Forms.GroupBox
    Friend WithEvents btnFindWeb As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnWord As System.Windows.Forms.Button
    Friend WithEvents cmbMapSigni As System.Windows.Forms.ComboBox
    Friend WithEvents CmbMapsDimension As System.Windows.Forms.GroupBox
    Friend WithEvents CmbTimeSlices As System.Windows.Forms.ComboBox
    Friend WithEvents GrpTimeSlices As System.Windows.Forms.GroupBox
    Friend WithEvents Panel_Onglet_Lista As System.Windows.Forms.Panel
    Friend WithEvents TextBox_Lista_Extended As System.Windows.Forms.RichTextBox
    Friend WithEvents PnlLeft As System.Windows.Forms.Panel
    Friend WithEvents PnlResize As System.Windows.Forms.GroupBox
    Friend WithEvents btnMapsUp As System.Windows.Forms.Button
    Friend WithEvents btnMapsDown As System.Windows.Forms.ComboBox
    Friend WithEvents btnReset As System.Windows.Forms.Label
    Friend WithEvents PctbCompany As System.Windows.Forms.PictureBox
    Friend WithEvents grpVarieAnalisi As System.Windows.Forms.GroupBox
    Friend WithEvents btnVariabili As System.Windows.Forms.Button
    Friend WithEvents btnPrimiAbbinarni As System.Windows.Forms.Button
    Friend WithEvents btnSecondiAbbinamenti As System.Windows.Forms.Button
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents PctbLogosuper As System.Windows.Forms.Label
    Friend WithEvents LblMessage As System.Windows.Forms.Label
    Friend WithEvents btnMapsDiagnosi As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripContainer_TABLES As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonSaveTable As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Link_word As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HtmlDocuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBoxContext As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents AxPEGraph1 As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents ScatterGraph As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents MapChart As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents PW As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents ChartControl As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents ChartView As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents AuxChartView As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents MainChart As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents CollocatesChart As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents F_GPF As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents SecondChart As Gigasoft.ProEssentials.Pego
    Friend WithEvents DataGridMeta_SuperObjects As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridMeta_Vocabulary As System.Windows.Forms.DataGridView
    Friend WithEvents Grid_CMI_file As System.Windows.Forms.DataGridView
    Friend WithEvents TopGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ResultsTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents RightView As System.Windows.Forms.DataGridView
    Friend WithEvents BottomView As System.Windows.Forms.DataGridView
    Friend WithEvents LeftView As System.Windows.Forms.DataGridView
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents RowTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ColumnTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstVariableBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondVariableBox As System.Windows.Forms.TextBox
    Friend WithEvents ValueTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ValueTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstWordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondWordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ThresholdBox As System.Windows.Forms.TextBox
    Friend WithEvents F_Vocabulary_A As System.Windows.Forms.TextBox
    Friend WithEvents F_Vocabulary_B As System.Windows.Forms.TextBox
    Friend WithEvents Combo_Recs As System.Windows.Forms.ComboBox
    Friend WithEvents type_segmentation As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_Top_Lista As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_Uce_Context As System.Windows.Forms.ComboBox
    Friend WithEvents combo_Uce_Contesto_Liste As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_Modalita As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_Pagina As System.Windows.Forms.ComboBox
    Friend WithEvents AnalysisComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxActions As System.Windows.Forms.ComboBox
    Friend WithEvents ModeBox As System.Windows.Forms.ComboBox
    Friend WithEvents ComputeButton As System.Windows.Forms.Button
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DrawButton As System.Windows.Forms.Button
    Friend WithEvents BUTTON_ELIMINA_UCE_VOC As System.Windows.Forms.Button
    Friend WithEvents Button_Contesto_Definito_2 As System.Windows.Forms.Button
    Friend WithEvents BUTTON_SEGME_ANALISI As System.Windows.Forms.Button
    Friend WithEvents Button_Excel_File As System.Windows.Forms.Button
    Friend WithEvents Button_File_Excel As System.Windows.Forms.Button
    Friend WithEvents Button_View_Binary As System.Windows.Forms.Button
    Friend WithEvents Button_View_Interno As System.Windows.Forms.Button
    Friend WithEvents Button_Excel_View As System.Windows.Forms.Button
    Friend WithEvents Button_SUGG_NEW_WORD As System.Windows.Forms.Button
    Friend WithEvents Button_NEXT_CONTESTO As System.Windows.Forms.Button
    Friend WithEvents Button_SELEZIONA As System.Windows.Forms.Button
    Friend WithEvents ButtonSegmentationRecord As System.Windows.Forms.Button
    Friend WithEvents Button_Cerca As System.Windows.Forms.Button
    Friend WithEvents Button_SEGME_METODO As System.Windows.Forms.Button
    Friend WithEvents BUTTON_LIST_VOCI_APP As System.Windows.Forms.Button
    Friend WithEvents SettingToggle As System.Windows.Forms.Button
    Friend WithEvents Kg As System.Windows.Forms.Button
    Friend WithEvents Kh2 As System.Windows.Forms.Button
    Friend WithEvents Kg4 As System.Windows.Forms.Button
    Friend WithEvents PF3B As System.Windows.Forms.Button
    Friend WithEvents FormViewLibrary As System.Windows.Forms.Button
    Friend WithEvents F_Docs_thumb_nails As System.Windows.Forms.Button
    Friend WithEvents GraphTitles As System.Windows.Forms.Label
    Friend WithEvents Labely As System.Windows.Forms.Label
    Friend WithEvents segme_Metodo As System.Windows.Forms.Label
    Friend WithEvents DOMAIN As System.Windows.Forms.Label
    Friend WithEvents LABEL_CONTESTO As System.Windows.Forms.Label
    Friend WithEvents Label_Segmento_Analisi As System.Windows.Forms.Label
    Friend WithEvents F_Status As System.Windows.Forms.Label
    Friend WithEvents F_WaitBox As System.Windows.Forms.Label
    Friend WithEvents F_Explain As System.Windows.Forms.Label
    Friend WithEvents Sc As System.Windows.Forms.Label
    Friend WithEvents InfoControl1 As System.Windows.Forms.Label
    Friend WithEvents InfoControl2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PlaceholderBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PlaceholderBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PrimaryPanel As System.Windows.Forms.Panel
    Friend WithEvents SecondaryPanel As System.Windows.Forms.Panel
    Friend WithEvents TablePanel As System.Windows.Forms.Panel
    Friend WithEvents SelectionPanel As System.Windows.Forms.Panel
    Friend WithEvents OptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents SplitPanel As System.Windows.Forms.Panel
    Friend WithEvents InfoPanel As System.Windows.Forms.Panel
    Friend WithEvents ToolsPanel As System.Windows.Forms.Panel
    Friend WithEvents ParametersControl As System.Windows.Forms.Panel
    Friend WithEvents SaveChartItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComputeItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnalysisMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YearsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActionItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkflowItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartOptionsItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SortItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_Tools_Onglet As System.Windows.Forms.Panel
    Friend WithEvents Panel_Adv As System.Windows.Forms.Panel
    Friend WithEvents Panel_Tools_Immissione_CTX As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class

Partial Friend NotInheritable Class MainForm12
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.BottomBar = New System.Windows.Forms.ToolStrip()
        Me._toolStripTextBoxSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.SearchToolStripTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.Ctree = New System.Windows.Forms.ToolStripTextBox()
        Me.espandi = New System.Windows.Forms.ToolStripButton()
        Me._toolStripButtonNew = New System.Windows.Forms.ToolStripButton()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ModePanel = New System.Windows.Forms.Panel()
        Me.SearchPanel = New System.Windows.Forms.Panel()
        Me.TopPanel = New System.Windows.Forms.Panel()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.LeftPanel = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.SidePanel = New System.Windows.Forms.Panel()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.ActionPanel = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me._closeButton = New System.Windows.Forms.Button()
        Me.BusyIndicator = New System.Windows.Forms.ProgressBar()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.TextBox = New System.Windows.Forms.TextBox()
        Me.MainTabControl = New Nevron.UI.WinForm.Controls.NTabControl()
        Me._tabPageFirst = New Nevron.UI.WinForm.Controls.NTabPage()
        Me._dataGridViewFirst = New System.Windows.Forms.DataGridView()
        Me._tabPageSecond = New Nevron.UI.WinForm.Controls.NTabPage()
        Me._dataGridViewSecond = New System.Windows.Forms.DataGridView()
        Me._tabPageThird = New Nevron.UI.WinForm.Controls.NTabPage()
        Me._dataGridViewThird = New System.Windows.Forms.DataGridView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.ResultsGridView = New System.Windows.Forms.DataGridView()
        Me.select_DGV = New System.Windows.Forms.DataGridView()
        Me.DetailsGridView = New System.Windows.Forms.DataGridView()
        Me.SummaryGridView = New System.Windows.Forms.DataGridView()
        Me.SM_2_DGV_COOCCURRENCES_RELATIONAL = New System.Windows.Forms.DataGridView()
        Me.SM_2_DGV_COOCCURRENCES_BINARY = New System.Windows.Forms.DataGridView()
        Me.SM_2_DGV_ASSOCIATION_MEASURES = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ModeLabel2 = New System.Windows.Forms.Label()
        Me.ModeLabel3 = New System.Windows.Forms.Label()
        Me.DocumentsLabel = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.StructuresLabel = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.ModeOptionA = New System.Windows.Forms.RadioButton()
        Me.ModeOptionB = New System.Windows.Forms.RadioButton()
        Me.UnitsLabel = New System.Windows.Forms.Label()
        Me.SequenceCountLabel = New System.Windows.Forms.Label()
        Me.ResultsLabel = New System.Windows.Forms.Label()
        Me.TotalsLabel = New System.Windows.Forms.Label()
        Me.MatrixLabel = New System.Windows.Forms.Label()
        Me.EtaLabel = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DetailLabel = New System.Windows.Forms.Label()
        Me.ColumnTitleLabel = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.SelectionOption = New System.Windows.Forms.RadioButton()
        Me.AlternateOption = New System.Windows.Forms.RadioButton()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.CategoryOption = New System.Windows.Forms.RadioButton()
        Me.ModeOption = New System.Windows.Forms.RadioButton()
        Me.CBrilascia = New System.Windows.Forms.CheckBox()
        Me.ModelComboBox = New System.Windows.Forms.ComboBox()
        Me.CMB_IDWORDS_2 = New System.Windows.Forms.ComboBox()
        Me.SM_2_ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.SummaryBox = New System.Windows.Forms.TextBox()
        Me.T_cotab = New System.Windows.Forms.ListBox()
        Me.ResultList = New System.Windows.Forms.ListBox()
        Me.SummaryTextBox = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button_ListaText = New System.Windows.Forms.Button()
        Me.Button_SCIVIAlClick = New System.Windows.Forms.Button()
        Me.AnalysisButton = New System.Windows.Forms.Button()
        Me.ExtraButton = New System.Windows.Forms.Button()
        Me.OptionsButton = New System.Windows.Forms.Button()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.ReportButton = New System.Windows.Forms.Button()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.CorpusButton = New System.Windows.Forms.Button()
        Me.T_filtro = New System.Windows.Forms.TextBox()
        Me.T_cont = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox_Key_WORDS = New System.Windows.Forms.TextBox()
        Me.TextBox_Tree_WORDS = New System.Windows.Forms.TextBox()
        Me.TEXT_BOX_WORKING_COMMENT_COOC = New System.Windows.Forms.TextBox()
        Me.TEXT_BOX_WORKING_VAR_11 = New System.Windows.Forms.TextBox()
        Me.InputTextBox = New System.Windows.Forms.TextBox()
        Me.InputControl = New System.Windows.Forms.TextBox()
        Me.SelectionControl = New System.Windows.Forms.TextBox()
        Me.ModeSettingControl = New System.Windows.Forms.TextBox()
        Me.DocumentTextBox = New System.Windows.Forms.TextBox()
        Me._submitButton = New System.Windows.Forms.Button()
        Me._toolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me._contextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me._menuItemCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuItemPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuItemDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me._menuItemRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.BottomBar.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.ModePanel.SuspendLayout()
        Me.SearchPanel.SuspendLayout()
        Me.TopPanel.SuspendLayout()
        Me.LeftPanel.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SidePanel.SuspendLayout()
        Me.InfoPanel.SuspendLayout()
        Me.ActionPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me._tabPageFirst.SuspendLayout()
        Me._tabPageSecond.SuspendLayout()
        Me._tabPageThird.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me._contextMenuStrip.SuspendLayout()
        CType(Me._dataGridViewFirst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dataGridViewSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dataGridViewThird, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.select_DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DetailsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummaryGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SM_2_DGV_COOCCURRENCES_RELATIONAL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SM_2_DGV_COOCCURRENCES_BINARY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SM_2_DGV_ASSOCIATION_MEASURES, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BottomBar
        '
        Me.BottomBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._toolStripTextBoxSearch, Me.SearchToolStripTextBox, Me.Ctree, Me.espandi, Me._toolStripButtonNew})
        Me.BottomBar.Location = New System.Drawing.Point(0, 0)
        Me.BottomBar.Name = "BottomBar"
        Me.BottomBar.Size = New System.Drawing.Size(1400, 25)
        '
        '_toolStripTextBoxSearch
        '
        Me._toolStripTextBoxSearch.Name = "_toolStripTextBoxSearch"
        Me._toolStripTextBoxSearch.Size = New System.Drawing.Size(300, 25)
        '
        'SearchToolStripTextBox
        '
        Me.SearchToolStripTextBox.Name = "SearchToolStripTextBox"
        Me.SearchToolStripTextBox.Size = New System.Drawing.Size(200, 25)
        '
        'Ctree
        '
        Me.Ctree.Name = "Ctree"
        Me.Ctree.Size = New System.Drawing.Size(200, 25)
        '
        'espandi
        '
        Me.espandi.Name = "espandi"
        Me.espandi.Text = "espandi"
        '
        '_toolStripButtonNew
        '
        Me._toolStripButtonNew.Name = "_toolStripButtonNew"
        Me._toolStripButtonNew.Text = "_toolStripButtonNew"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.Label12)
        Me.Panel6.Controls.Add(Me.ModeLabel2)
        Me.Panel6.Controls.Add(Me.ModeLabel3)
        Me.Panel6.Controls.Add(Me.DocumentsLabel)
        Me.Panel6.Location = New System.Drawing.Point(0, 30)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1150, 40)
        Me.Panel6.TabIndex = 1
        Me.Panel6.AutoScroll = True
        '
        'ModePanel
        '
        Me.ModePanel.Controls.Add(Me.ComboBox1)
        Me.ModePanel.Controls.Add(Me.ComboBox2)
        Me.ModePanel.Controls.Add(Me.Label13)
        Me.ModePanel.Controls.Add(Me.Label14)
        Me.ModePanel.Controls.Add(Me.Label15)
        Me.ModePanel.Controls.Add(Me.HeaderLabel)
        Me.ModePanel.Controls.Add(Me.StructuresLabel)
        Me.ModePanel.Controls.Add(Me.Button7)
        Me.ModePanel.Controls.Add(Me.Button8)
        Me.ModePanel.Controls.Add(Me.Button9)
        Me.ModePanel.Controls.Add(Me.GroupBox1)
        Me.ModePanel.Controls.Add(Me.GroupBox2)
        Me.ModePanel.Location = New System.Drawing.Point(10, 30)
        Me.ModePanel.Name = "ModePanel"
        Me.ModePanel.Size = New System.Drawing.Size(1140, 70)
        Me.ModePanel.TabIndex = 2
        Me.ModePanel.AutoScroll = True
        '
        'SearchPanel
        '
        Me.SearchPanel.Location = New System.Drawing.Point(1160, 30)
        Me.SearchPanel.Name = "SearchPanel"
        Me.SearchPanel.Size = New System.Drawing.Size(230, 60)
        Me.SearchPanel.TabIndex = 3
        '
        'TopPanel
        '
        Me.TopPanel.Controls.Add(Me.UnitsLabel)
        Me.TopPanel.Controls.Add(Me.SequenceCountLabel)
        Me.TopPanel.Controls.Add(Me.ResultsLabel)
        Me.TopPanel.Controls.Add(Me.TotalsLabel)
        Me.TopPanel.Controls.Add(Me.MatrixLabel)
        Me.TopPanel.Controls.Add(Me.EtaLabel)
        Me.TopPanel.Controls.Add(Me.Label3)
        Me.TopPanel.Controls.Add(Me.Label1)
        Me.TopPanel.Controls.Add(Me.Label4)
        Me.TopPanel.Controls.Add(Me.Label6)
        Me.TopPanel.Controls.Add(Me.DetailLabel)
        Me.TopPanel.Controls.Add(Me.ColumnTitleLabel)
        Me.TopPanel.Location = New System.Drawing.Point(250, 75)
        Me.TopPanel.Name = "TopPanel"
        Me.TopPanel.Size = New System.Drawing.Size(900, 25)
        Me.TopPanel.TabIndex = 4
        Me.TopPanel.AutoScroll = True
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New System.Drawing.Point(5, 75)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(230, 24)
        Me.ComboBox4.TabIndex = 5
        '
        'LeftPanel
        '
        Me.LeftPanel.Controls.Add(Me.ListView1)
        Me.LeftPanel.Location = New System.Drawing.Point(5, 100)
        Me.LeftPanel.Name = "LeftPanel"
        Me.LeftPanel.Size = New System.Drawing.Size(230, 450)
        Me.LeftPanel.TabIndex = 6
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(230, 450)
        Me.ListView1.TabIndex = 7
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.MainTabControl)
        Me.Panel4.Controls.Add(Me.DataGridView1)
        Me.Panel4.Controls.Add(Me.ResultsGrid)
        Me.Panel4.Controls.Add(Me.ResultsGridView)
        Me.Panel4.Controls.Add(Me.select_DGV)
        Me.Panel4.Controls.Add(Me.DetailsGridView)
        Me.Panel4.Controls.Add(Me.SummaryGridView)
        Me.Panel4.Controls.Add(Me.SM_2_DGV_COOCCURRENCES_RELATIONAL)
        Me.Panel4.Controls.Add(Me.SM_2_DGV_COOCCURRENCES_BINARY)
        Me.Panel4.Controls.Add(Me.SM_2_DGV_ASSOCIATION_MEASURES)
        Me.Panel4.Location = New System.Drawing.Point(250, 100)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(900, 470)
        Me.Panel4.TabIndex = 8
        Me.Panel4.AutoScroll = True
        '
        'SidePanel
        '
        Me.SidePanel.Location = New System.Drawing.Point(1160, 100)
        Me.SidePanel.Name = "SidePanel"
        Me.SidePanel.Size = New System.Drawing.Size(230, 470)
        Me.SidePanel.TabIndex = 9
        '
        'InfoPanel
        '
        Me.InfoPanel.Controls.Add(Me.GroupBox3)
        Me.InfoPanel.Controls.Add(Me.GroupBox4)
        Me.InfoPanel.Controls.Add(Me.GroupBox14)
        Me.InfoPanel.Controls.Add(Me.ModeOption)
        Me.InfoPanel.Controls.Add(Me.CBrilascia)
        Me.InfoPanel.Controls.Add(Me.ModelComboBox)
        Me.InfoPanel.Controls.Add(Me.CMB_IDWORDS_2)
        Me.InfoPanel.Controls.Add(Me.SM_2_ComboBox1)
        Me.InfoPanel.Controls.Add(Me.SummaryBox)
        Me.InfoPanel.Controls.Add(Me.T_cotab)
        Me.InfoPanel.Controls.Add(Me.ResultList)
        Me.InfoPanel.Controls.Add(Me.SummaryTextBox)
        Me.InfoPanel.Location = New System.Drawing.Point(1160, 100)
        Me.InfoPanel.Name = "InfoPanel"
        Me.InfoPanel.Size = New System.Drawing.Size(230, 470)
        Me.InfoPanel.TabIndex = 10
        Me.InfoPanel.AutoScroll = True
        '
        'ActionPanel
        '
        Me.ActionPanel.Controls.Add(Me.Button1)
        Me.ActionPanel.Controls.Add(Me.Button3)
        Me.ActionPanel.Controls.Add(Me.Button6)
        Me.ActionPanel.Controls.Add(Me.Button10)
        Me.ActionPanel.Controls.Add(Me.Button11)
        Me.ActionPanel.Controls.Add(Me.Button12)
        Me.ActionPanel.Controls.Add(Me.Button13)
        Me.ActionPanel.Controls.Add(Me.Button14)
        Me.ActionPanel.Controls.Add(Me.Button15)
        Me.ActionPanel.Controls.Add(Me.Button16)
        Me.ActionPanel.Controls.Add(Me.Button17)
        Me.ActionPanel.Controls.Add(Me.Button18)
        Me.ActionPanel.Controls.Add(Me.Button19)
        Me.ActionPanel.Controls.Add(Me.Button20)
        Me.ActionPanel.Controls.Add(Me.Button21)
        Me.ActionPanel.Controls.Add(Me.Button22)
        Me.ActionPanel.Controls.Add(Me.Button23)
        Me.ActionPanel.Controls.Add(Me.Button25)
        Me.ActionPanel.Controls.Add(Me.Button_ListaText)
        Me.ActionPanel.Controls.Add(Me.Button_SCIVIAlClick)
        Me.ActionPanel.Controls.Add(Me.AnalysisButton)
        Me.ActionPanel.Controls.Add(Me.ExtraButton)
        Me.ActionPanel.Controls.Add(Me.OptionsButton)
        Me.ActionPanel.Controls.Add(Me.RefreshButton)
        Me.ActionPanel.Controls.Add(Me.ReportButton)
        Me.ActionPanel.Controls.Add(Me.RunButton)
        Me.ActionPanel.Controls.Add(Me.CorpusButton)
        Me.ActionPanel.Location = New System.Drawing.Point(5, 555)
        Me.ActionPanel.Name = "ActionPanel"
        Me.ActionPanel.Size = New System.Drawing.Size(230, 110)
        Me.ActionPanel.TabIndex = 11
        Me.ActionPanel.AutoScroll = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.T_filtro)
        Me.Panel1.Controls.Add(Me.T_cont)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.TextBox_Key_WORDS)
        Me.Panel1.Controls.Add(Me.TextBox_Tree_WORDS)
        Me.Panel1.Controls.Add(Me.TEXT_BOX_WORKING_COMMENT_COOC)
        Me.Panel1.Controls.Add(Me.TEXT_BOX_WORKING_VAR_11)
        Me.Panel1.Controls.Add(Me.InputTextBox)
        Me.Panel1.Controls.Add(Me.InputControl)
        Me.Panel1.Controls.Add(Me.SelectionControl)
        Me.Panel1.Controls.Add(Me.ModeSettingControl)
        Me.Panel1.Controls.Add(Me.DocumentTextBox)
        Me.Panel1.Controls.Add(Me._submitButton)
        Me.Panel1.Location = New System.Drawing.Point(250, 575)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(900, 90)
        Me.Panel1.TabIndex = 12
        Me.Panel1.AutoScroll = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(5, 670)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(230, 25)
        Me.Button5.TabIndex = 13
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(250, 670)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(200, 25)
        Me.Button26.TabIndex = 14
        Me.Button26.UseVisualStyleBackColor = True
        '
        '_closeButton
        '
        Me._closeButton.Location = New System.Drawing.Point(460, 670)
        Me._closeButton.Name = "_closeButton"
        Me._closeButton.Size = New System.Drawing.Size(200, 25)
        Me._closeButton.TabIndex = 130
        Me._closeButton.Text = "_closeButton"
        Me._closeButton.UseVisualStyleBackColor = True
        '
        'BusyIndicator
        '
        Me.BusyIndicator.Location = New System.Drawing.Point(1160, 575)
        Me.BusyIndicator.Name = "BusyIndicator"
        Me.BusyIndicator.Size = New System.Drawing.Size(230, 20)
        Me.BusyIndicator.TabIndex = 15
        Me.BusyIndicator.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(1160, 600)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 16
        '
        'PictureBox12
        '
        Me.PictureBox12.Location = New System.Drawing.Point(1200, 600)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox12.TabIndex = 17
        '
        'TextBox
        '
        Me.TextBox.Location = New System.Drawing.Point(0, 730)
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Size = New System.Drawing.Size(1400, 20)
        Me.TextBox.TabIndex = 18
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me._tabPageFirst)
        Me.MainTabControl.Controls.Add(Me._tabPageSecond)
        Me.MainTabControl.Controls.Add(Me._tabPageThird)
        Me.MainTabControl.Location = New System.Drawing.Point(0, 0)
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.Size = New System.Drawing.Size(880, 300)
        Me.MainTabControl.TabIndex = 19
        '
        '_tabPageFirst
        '
        Me._tabPageFirst.Controls.Add(Me._dataGridViewFirst)
        Me._tabPageFirst.Location = New System.Drawing.Point(4, 25)
        Me._tabPageFirst.Name = "_tabPageFirst"
        Me._tabPageFirst.Size = New System.Drawing.Size(872, 271)
        Me._tabPageFirst.TabIndex = 20
        Me._tabPageFirst.Text = "_tabPageFirst"
        Me._tabPageFirst.UseVisualStyleBackColor = True
        '
        '_dataGridViewFirst
        '
        Me._dataGridViewFirst.Dock = System.Windows.Forms.DockStyle.Fill
        Me._dataGridViewFirst.ContextMenuStrip = Me._contextMenuStrip
        Me._dataGridViewFirst.Name = "_dataGridViewFirst"
        Me._dataGridViewFirst.TabIndex = 21
        '
        '_tabPageSecond
        '
        Me._tabPageSecond.Controls.Add(Me._dataGridViewSecond)
        Me._tabPageSecond.Location = New System.Drawing.Point(4, 25)
        Me._tabPageSecond.Name = "_tabPageSecond"
        Me._tabPageSecond.Size = New System.Drawing.Size(872, 271)
        Me._tabPageSecond.TabIndex = 22
        Me._tabPageSecond.Text = "_tabPageSecond"
        Me._tabPageSecond.UseVisualStyleBackColor = True
        '
        '_dataGridViewSecond
        '
        Me._dataGridViewSecond.Dock = System.Windows.Forms.DockStyle.Fill
        Me._dataGridViewSecond.ContextMenuStrip = Me._contextMenuStrip
        Me._dataGridViewSecond.Name = "_dataGridViewSecond"
        Me._dataGridViewSecond.TabIndex = 23
        '
        '_tabPageThird
        '
        Me._tabPageThird.Controls.Add(Me._dataGridViewThird)
        Me._tabPageThird.Location = New System.Drawing.Point(4, 25)
        Me._tabPageThird.Name = "_tabPageThird"
        Me._tabPageThird.Size = New System.Drawing.Size(872, 271)
        Me._tabPageThird.TabIndex = 24
        Me._tabPageThird.Text = "_tabPageThird"
        Me._tabPageThird.UseVisualStyleBackColor = True
        '
        '_dataGridViewThird
        '
        Me._dataGridViewThird.Dock = System.Windows.Forms.DockStyle.Fill
        Me._dataGridViewThird.ContextMenuStrip = Me._contextMenuStrip
        Me._dataGridViewThird.Name = "_dataGridViewThird"
        Me._dataGridViewThird.TabIndex = 25
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(0, 305)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(880, 300)
        Me.DataGridView1.TabIndex = 26
        '
        'ResultsGrid
        '
        Me.ResultsGrid.Location = New System.Drawing.Point(0, 610)
        Me.ResultsGrid.Name = "ResultsGrid"
        Me.ResultsGrid.Size = New System.Drawing.Size(880, 300)
        Me.ResultsGrid.TabIndex = 27
        '
        'ResultsGridView
        '
        Me.ResultsGridView.Location = New System.Drawing.Point(0, 915)
        Me.ResultsGridView.Name = "ResultsGridView"
        Me.ResultsGridView.Size = New System.Drawing.Size(880, 300)
        Me.ResultsGridView.TabIndex = 28
        '
        'select_DGV
        '
        Me.select_DGV.Location = New System.Drawing.Point(0, 1220)
        Me.select_DGV.Name = "select_DGV"
        Me.select_DGV.Size = New System.Drawing.Size(880, 300)
        Me.select_DGV.TabIndex = 29
        '
        'DetailsGridView
        '
        Me.DetailsGridView.Location = New System.Drawing.Point(0, 1525)
        Me.DetailsGridView.Name = "DetailsGridView"
        Me.DetailsGridView.Size = New System.Drawing.Size(880, 300)
        Me.DetailsGridView.TabIndex = 30
        '
        'SummaryGridView
        '
        Me.SummaryGridView.Location = New System.Drawing.Point(0, 1830)
        Me.SummaryGridView.Name = "SummaryGridView"
        Me.SummaryGridView.Size = New System.Drawing.Size(880, 300)
        Me.SummaryGridView.TabIndex = 31
        '
        'SM_2_DGV_COOCCURRENCES_RELATIONAL
        '
        Me.SM_2_DGV_COOCCURRENCES_RELATIONAL.Location = New System.Drawing.Point(0, 2135)
        Me.SM_2_DGV_COOCCURRENCES_RELATIONAL.Name = "SM_2_DGV_COOCCURRENCES_RELATIONAL"
        Me.SM_2_DGV_COOCCURRENCES_RELATIONAL.Size = New System.Drawing.Size(880, 300)
        Me.SM_2_DGV_COOCCURRENCES_RELATIONAL.TabIndex = 32
        '
        'SM_2_DGV_COOCCURRENCES_BINARY
        '
        Me.SM_2_DGV_COOCCURRENCES_BINARY.Location = New System.Drawing.Point(0, 2440)
        Me.SM_2_DGV_COOCCURRENCES_BINARY.Name = "SM_2_DGV_COOCCURRENCES_BINARY"
        Me.SM_2_DGV_COOCCURRENCES_BINARY.Size = New System.Drawing.Size(880, 300)
        Me.SM_2_DGV_COOCCURRENCES_BINARY.TabIndex = 33
        '
        'SM_2_DGV_ASSOCIATION_MEASURES
        '
        Me.SM_2_DGV_ASSOCIATION_MEASURES.Location = New System.Drawing.Point(0, 2745)
        Me.SM_2_DGV_ASSOCIATION_MEASURES.Name = "SM_2_DGV_ASSOCIATION_MEASURES"
        Me.SM_2_DGV_ASSOCIATION_MEASURES.Size = New System.Drawing.Size(880, 300)
        Me.SM_2_DGV_ASSOCIATION_MEASURES.TabIndex = 34
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 30)
        Me.Label5.TabIndex = 35
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(128, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 30)
        Me.Label7.TabIndex = 36
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(253, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 30)
        Me.Label8.TabIndex = 37
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(378, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 30)
        Me.Label9.TabIndex = 38
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(503, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 30)
        Me.Label10.TabIndex = 39
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(628, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 30)
        Me.Label12.TabIndex = 40
        '
        'ModeLabel2
        '
        Me.ModeLabel2.Location = New System.Drawing.Point(753, 3)
        Me.ModeLabel2.Name = "ModeLabel2"
        Me.ModeLabel2.Size = New System.Drawing.Size(120, 30)
        Me.ModeLabel2.TabIndex = 41
        '
        'ModeLabel3
        '
        Me.ModeLabel3.Location = New System.Drawing.Point(878, 3)
        Me.ModeLabel3.Name = "ModeLabel3"
        Me.ModeLabel3.Size = New System.Drawing.Size(120, 30)
        Me.ModeLabel3.TabIndex = 42
        '
        'DocumentsLabel
        '
        Me.DocumentsLabel.Location = New System.Drawing.Point(1003, 3)
        Me.DocumentsLabel.Name = "DocumentsLabel"
        Me.DocumentsLabel.Size = New System.Drawing.Size(120, 30)
        Me.DocumentsLabel.TabIndex = 43
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(3, 3)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(100, 25)
        Me.ComboBox1.TabIndex = 44
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(107, 3)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(100, 25)
        Me.ComboBox2.TabIndex = 45
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(211, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 25)
        Me.Label13.TabIndex = 46
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(315, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 25)
        Me.Label14.TabIndex = 47
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(419, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 25)
        Me.Label15.TabIndex = 48
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(523, 3)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.Size = New System.Drawing.Size(100, 25)
        Me.HeaderLabel.TabIndex = 49
        '
        'StructuresLabel
        '
        Me.StructuresLabel.Location = New System.Drawing.Point(627, 3)
        Me.StructuresLabel.Name = "StructuresLabel"
        Me.StructuresLabel.Size = New System.Drawing.Size(100, 25)
        Me.StructuresLabel.TabIndex = 50
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(731, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(100, 25)
        Me.Button7.TabIndex = 51
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(835, 3)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(100, 25)
        Me.Button8.TabIndex = 52
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(939, 3)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(100, 25)
        Me.Button9.TabIndex = 53
        Me.Button9.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 36)
        Me.GroupBox1.TabIndex = 54
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ModeOptionA)
        Me.GroupBox2.Controls.Add(Me.ModeOptionB)
        Me.GroupBox2.Location = New System.Drawing.Point(260, 30)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(250, 36)
        Me.GroupBox2.TabIndex = 55
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(5, 14)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(115, 20)
        Me.RadioButton1.TabIndex = 56
        Me.RadioButton1.Text = "RadioButton1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(125, 14)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(115, 20)
        Me.RadioButton2.TabIndex = 57
        Me.RadioButton2.Text = "RadioButton2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'ModeOptionA
        '
        Me.ModeOptionA.Location = New System.Drawing.Point(5, 14)
        Me.ModeOptionA.Name = "ModeOptionA"
        Me.ModeOptionA.Size = New System.Drawing.Size(115, 20)
        Me.ModeOptionA.TabIndex = 58
        Me.ModeOptionA.Text = "ModeOptionA"
        Me.ModeOptionA.UseVisualStyleBackColor = True
        '
        'ModeOptionB
        '
        Me.ModeOptionB.Location = New System.Drawing.Point(125, 14)
        Me.ModeOptionB.Name = "ModeOptionB"
        Me.ModeOptionB.Size = New System.Drawing.Size(115, 20)
        Me.ModeOptionB.TabIndex = 59
        Me.ModeOptionB.Text = "ModeOptionB"
        Me.ModeOptionB.UseVisualStyleBackColor = True
        '
        'UnitsLabel
        '
        Me.UnitsLabel.Location = New System.Drawing.Point(3, 3)
        Me.UnitsLabel.Name = "UnitsLabel"
        Me.UnitsLabel.Size = New System.Drawing.Size(110, 20)
        Me.UnitsLabel.TabIndex = 60
        '
        'SequenceCountLabel
        '
        Me.SequenceCountLabel.Location = New System.Drawing.Point(117, 3)
        Me.SequenceCountLabel.Name = "SequenceCountLabel"
        Me.SequenceCountLabel.Size = New System.Drawing.Size(110, 20)
        Me.SequenceCountLabel.TabIndex = 61
        '
        'ResultsLabel
        '
        Me.ResultsLabel.Location = New System.Drawing.Point(231, 3)
        Me.ResultsLabel.Name = "ResultsLabel"
        Me.ResultsLabel.Size = New System.Drawing.Size(110, 20)
        Me.ResultsLabel.TabIndex = 62
        '
        'TotalsLabel
        '
        Me.TotalsLabel.Location = New System.Drawing.Point(345, 3)
        Me.TotalsLabel.Name = "TotalsLabel"
        Me.TotalsLabel.Size = New System.Drawing.Size(110, 20)
        Me.TotalsLabel.TabIndex = 63
        '
        'MatrixLabel
        '
        Me.MatrixLabel.Location = New System.Drawing.Point(459, 3)
        Me.MatrixLabel.Name = "MatrixLabel"
        Me.MatrixLabel.Size = New System.Drawing.Size(110, 20)
        Me.MatrixLabel.TabIndex = 64
        '
        'EtaLabel
        '
        Me.EtaLabel.Location = New System.Drawing.Point(573, 3)
        Me.EtaLabel.Name = "EtaLabel"
        Me.EtaLabel.Size = New System.Drawing.Size(110, 20)
        Me.EtaLabel.TabIndex = 65
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(687, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.TabIndex = 66
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(801, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.TabIndex = 67
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(915, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.TabIndex = 68
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(1029, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.TabIndex = 69
        '
        'DetailLabel
        '
        Me.DetailLabel.Location = New System.Drawing.Point(1143, 3)
        Me.DetailLabel.Name = "DetailLabel"
        Me.DetailLabel.Size = New System.Drawing.Size(110, 20)
        Me.DetailLabel.TabIndex = 70
        Me.DetailLabel.Text = "DetailLabel"
        '
        'ColumnTitleLabel
        '
        Me.ColumnTitleLabel.Location = New System.Drawing.Point(1257, 3)
        Me.ColumnTitleLabel.Name = "ColumnTitleLabel"
        Me.ColumnTitleLabel.Size = New System.Drawing.Size(110, 20)
        Me.ColumnTitleLabel.TabIndex = 71
        Me.ColumnTitleLabel.Text = "ColumnTitleLabel"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton3)
        Me.GroupBox3.Controls.Add(Me.RadioButton4)
        Me.GroupBox3.Controls.Add(Me.RadioButton5)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(205, 90)
        Me.GroupBox3.TabIndex = 72
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(5, 16)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(190, 22)
        Me.RadioButton3.TabIndex = 73
        Me.RadioButton3.Text = "RadioButton3"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(5, 41)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(190, 22)
        Me.RadioButton4.TabIndex = 74
        Me.RadioButton4.Text = "RadioButton4"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(5, 66)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(190, 22)
        Me.RadioButton5.TabIndex = 75
        Me.RadioButton5.Text = "RadioButton5"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.SelectionOption)
        Me.GroupBox4.Controls.Add(Me.AlternateOption)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 96)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(205, 66)
        Me.GroupBox4.TabIndex = 76
        '
        'SelectionOption
        '
        Me.SelectionOption.Location = New System.Drawing.Point(5, 16)
        Me.SelectionOption.Name = "SelectionOption"
        Me.SelectionOption.Size = New System.Drawing.Size(190, 22)
        Me.SelectionOption.TabIndex = 77
        Me.SelectionOption.Text = "SelectionOption"
        Me.SelectionOption.UseVisualStyleBackColor = True
        '
        'AlternateOption
        '
        Me.AlternateOption.Location = New System.Drawing.Point(5, 41)
        Me.AlternateOption.Name = "AlternateOption"
        Me.AlternateOption.Size = New System.Drawing.Size(190, 22)
        Me.AlternateOption.TabIndex = 78
        Me.AlternateOption.Text = "AlternateOption"
        Me.AlternateOption.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.CategoryOption)
        Me.GroupBox14.Location = New System.Drawing.Point(3, 165)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(205, 44)
        Me.GroupBox14.TabIndex = 79
        '
        'CategoryOption
        '
        Me.CategoryOption.Location = New System.Drawing.Point(5, 16)
        Me.CategoryOption.Name = "CategoryOption"
        Me.CategoryOption.Size = New System.Drawing.Size(190, 22)
        Me.CategoryOption.TabIndex = 80
        Me.CategoryOption.Text = "CategoryOption"
        Me.CategoryOption.UseVisualStyleBackColor = True
        '
        'ModeOption
        '
        Me.ModeOption.Location = New System.Drawing.Point(3, 212)
        Me.ModeOption.Name = "ModeOption"
        Me.ModeOption.Size = New System.Drawing.Size(205, 24)
        Me.ModeOption.TabIndex = 81
        Me.ModeOption.Text = "ModeOption"
        Me.ModeOption.UseVisualStyleBackColor = True
        '
        'CBrilascia
        '
        Me.CBrilascia.Location = New System.Drawing.Point(3, 239)
        Me.CBrilascia.Name = "CBrilascia"
        Me.CBrilascia.Size = New System.Drawing.Size(205, 24)
        Me.CBrilascia.TabIndex = 82
        Me.CBrilascia.Text = "CBrilascia"
        Me.CBrilascia.UseVisualStyleBackColor = True
        '
        'ModelComboBox
        '
        Me.ModelComboBox.Location = New System.Drawing.Point(3, 266)
        Me.ModelComboBox.Name = "ModelComboBox"
        Me.ModelComboBox.Size = New System.Drawing.Size(205, 24)
        Me.ModelComboBox.TabIndex = 83
        '
        'CMB_IDWORDS_2
        '
        Me.CMB_IDWORDS_2.Location = New System.Drawing.Point(3, 293)
        Me.CMB_IDWORDS_2.Name = "CMB_IDWORDS_2"
        Me.CMB_IDWORDS_2.Size = New System.Drawing.Size(205, 24)
        Me.CMB_IDWORDS_2.TabIndex = 84
        '
        'SM_2_ComboBox1
        '
        Me.SM_2_ComboBox1.Location = New System.Drawing.Point(3, 320)
        Me.SM_2_ComboBox1.Name = "SM_2_ComboBox1"
        Me.SM_2_ComboBox1.Size = New System.Drawing.Size(205, 24)
        Me.SM_2_ComboBox1.TabIndex = 85
        '
        'SummaryBox
        '
        Me.SummaryBox.Location = New System.Drawing.Point(3, 347)
        Me.SummaryBox.Name = "SummaryBox"
        Me.SummaryBox.Size = New System.Drawing.Size(205, 24)
        Me.SummaryBox.TabIndex = 86
        '
        'T_cotab
        '
        Me.T_cotab.Location = New System.Drawing.Point(3, 374)
        Me.T_cotab.Name = "T_cotab"
        Me.T_cotab.Size = New System.Drawing.Size(205, 80)
        Me.T_cotab.TabIndex = 87
        '
        'ResultList
        '
        Me.ResultList.Location = New System.Drawing.Point(3, 457)
        Me.ResultList.Name = "ResultList"
        Me.ResultList.Size = New System.Drawing.Size(205, 80)
        Me.ResultList.TabIndex = 88
        '
        'SummaryTextBox
        '
        Me.SummaryTextBox.Location = New System.Drawing.Point(3, 540)
        Me.SummaryTextBox.Name = "SummaryTextBox"
        Me.SummaryTextBox.Size = New System.Drawing.Size(205, 100)
        Me.SummaryTextBox.TabIndex = 89
        Me.SummaryTextBox.Multiline = True
        Me.SummaryTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(105, 25)
        Me.Button1.TabIndex = 90
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(111, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(105, 25)
        Me.Button3.TabIndex = 91
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(3, 31)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(105, 25)
        Me.Button6.TabIndex = 92
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(111, 31)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(105, 25)
        Me.Button10.TabIndex = 93
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(3, 59)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(105, 25)
        Me.Button11.TabIndex = 94
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(111, 59)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(105, 25)
        Me.Button12.TabIndex = 95
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(3, 87)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(105, 25)
        Me.Button13.TabIndex = 96
        Me.Button13.Text = "Button13"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(111, 87)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(105, 25)
        Me.Button14.TabIndex = 97
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(3, 115)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(105, 25)
        Me.Button15.TabIndex = 98
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(111, 115)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(105, 25)
        Me.Button16.TabIndex = 99
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(3, 143)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(105, 25)
        Me.Button17.TabIndex = 100
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(111, 143)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(105, 25)
        Me.Button18.TabIndex = 101
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(3, 171)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(105, 25)
        Me.Button19.TabIndex = 102
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(111, 171)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(105, 25)
        Me.Button20.TabIndex = 103
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(3, 199)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(105, 25)
        Me.Button21.TabIndex = 104
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(111, 199)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(105, 25)
        Me.Button22.TabIndex = 105
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(3, 227)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(105, 25)
        Me.Button23.TabIndex = 106
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(111, 227)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(105, 25)
        Me.Button25.TabIndex = 107
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button_ListaText
        '
        Me.Button_ListaText.Location = New System.Drawing.Point(3, 255)
        Me.Button_ListaText.Name = "Button_ListaText"
        Me.Button_ListaText.Size = New System.Drawing.Size(105, 25)
        Me.Button_ListaText.TabIndex = 108
        Me.Button_ListaText.Text = "Button_ListaText"
        Me.Button_ListaText.UseVisualStyleBackColor = True
        '
        'Button_SCIVIAlClick
        '
        Me.Button_SCIVIAlClick.Location = New System.Drawing.Point(111, 255)
        Me.Button_SCIVIAlClick.Name = "Button_SCIVIAlClick"
        Me.Button_SCIVIAlClick.Size = New System.Drawing.Size(105, 25)
        Me.Button_SCIVIAlClick.TabIndex = 109
        Me.Button_SCIVIAlClick.Text = "Button_SCIVIAlClick"
        Me.Button_SCIVIAlClick.UseVisualStyleBackColor = True
        '
        'AnalysisButton
        '
        Me.AnalysisButton.Location = New System.Drawing.Point(3, 283)
        Me.AnalysisButton.Name = "AnalysisButton"
        Me.AnalysisButton.Size = New System.Drawing.Size(105, 25)
        Me.AnalysisButton.TabIndex = 110
        Me.AnalysisButton.Text = "AnalysisButton"
        Me.AnalysisButton.UseVisualStyleBackColor = True
        '
        'ExtraButton
        '
        Me.ExtraButton.Location = New System.Drawing.Point(111, 283)
        Me.ExtraButton.Name = "ExtraButton"
        Me.ExtraButton.Size = New System.Drawing.Size(105, 25)
        Me.ExtraButton.TabIndex = 111
        Me.ExtraButton.Text = "ExtraButton"
        Me.ExtraButton.UseVisualStyleBackColor = True
        '
        'OptionsButton
        '
        Me.OptionsButton.Location = New System.Drawing.Point(3, 311)
        Me.OptionsButton.Name = "OptionsButton"
        Me.OptionsButton.Size = New System.Drawing.Size(105, 25)
        Me.OptionsButton.TabIndex = 112
        Me.OptionsButton.Text = "OptionsButton"
        Me.OptionsButton.UseVisualStyleBackColor = True
        '
        'RefreshButton
        '
        Me.RefreshButton.Location = New System.Drawing.Point(111, 311)
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Size = New System.Drawing.Size(105, 25)
        Me.RefreshButton.TabIndex = 113
        Me.RefreshButton.Text = "RefreshButton"
        Me.RefreshButton.UseVisualStyleBackColor = True
        '
        'ReportButton
        '
        Me.ReportButton.Location = New System.Drawing.Point(3, 339)
        Me.ReportButton.Name = "ReportButton"
        Me.ReportButton.Size = New System.Drawing.Size(105, 25)
        Me.ReportButton.TabIndex = 114
        Me.ReportButton.Text = "ReportButton"
        Me.ReportButton.UseVisualStyleBackColor = True
        '
        'RunButton
        '
        Me.RunButton.Location = New System.Drawing.Point(111, 339)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(105, 25)
        Me.RunButton.TabIndex = 115
        Me.RunButton.Text = "RunButton"
        Me.RunButton.UseVisualStyleBackColor = True
        '
        'CorpusButton
        '
        Me.CorpusButton.Location = New System.Drawing.Point(3, 367)
        Me.CorpusButton.Name = "CorpusButton"
        Me.CorpusButton.Size = New System.Drawing.Size(105, 25)
        Me.CorpusButton.TabIndex = 116
        Me.CorpusButton.Text = "CorpusButton"
        Me.CorpusButton.UseVisualStyleBackColor = True
        '
        'T_filtro
        '
        Me.T_filtro.Location = New System.Drawing.Point(3, 3)
        Me.T_filtro.Name = "T_filtro"
        Me.T_filtro.Size = New System.Drawing.Size(210, 23)
        Me.T_filtro.TabIndex = 117
        '
        'T_cont
        '
        Me.T_cont.Location = New System.Drawing.Point(218, 3)
        Me.T_cont.Name = "T_cont"
        Me.T_cont.Size = New System.Drawing.Size(210, 23)
        Me.T_cont.TabIndex = 118
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(433, 3)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(210, 23)
        Me.TextBox1.TabIndex = 119
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(648, 3)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(210, 23)
        Me.TextBox2.TabIndex = 120
        '
        'TextBox_Key_WORDS
        '
        Me.TextBox_Key_WORDS.Location = New System.Drawing.Point(3, 30)
        Me.TextBox_Key_WORDS.Name = "TextBox_Key_WORDS"
        Me.TextBox_Key_WORDS.Size = New System.Drawing.Size(210, 23)
        Me.TextBox_Key_WORDS.TabIndex = 121
        '
        'TextBox_Tree_WORDS
        '
        Me.TextBox_Tree_WORDS.Location = New System.Drawing.Point(218, 30)
        Me.TextBox_Tree_WORDS.Name = "TextBox_Tree_WORDS"
        Me.TextBox_Tree_WORDS.Size = New System.Drawing.Size(210, 23)
        Me.TextBox_Tree_WORDS.TabIndex = 122
        '
        'TEXT_BOX_WORKING_COMMENT_COOC
        '
        Me.TEXT_BOX_WORKING_COMMENT_COOC.Location = New System.Drawing.Point(433, 30)
        Me.TEXT_BOX_WORKING_COMMENT_COOC.Name = "TEXT_BOX_WORKING_COMMENT_COOC"
        Me.TEXT_BOX_WORKING_COMMENT_COOC.Size = New System.Drawing.Size(210, 23)
        Me.TEXT_BOX_WORKING_COMMENT_COOC.TabIndex = 123
        '
        'TEXT_BOX_WORKING_VAR_11
        '
        Me.TEXT_BOX_WORKING_VAR_11.Location = New System.Drawing.Point(648, 30)
        Me.TEXT_BOX_WORKING_VAR_11.Name = "TEXT_BOX_WORKING_VAR_11"
        Me.TEXT_BOX_WORKING_VAR_11.Size = New System.Drawing.Size(210, 23)
        Me.TEXT_BOX_WORKING_VAR_11.TabIndex = 124
        '
        'InputTextBox
        '
        Me.InputTextBox.Location = New System.Drawing.Point(3, 57)
        Me.InputTextBox.Name = "InputTextBox"
        Me.InputTextBox.Size = New System.Drawing.Size(210, 23)
        Me.InputTextBox.TabIndex = 125
        '
        'InputControl
        '
        Me.InputControl.Location = New System.Drawing.Point(218, 57)
        Me.InputControl.Name = "InputControl"
        Me.InputControl.Size = New System.Drawing.Size(210, 23)
        Me.InputControl.TabIndex = 126
        '
        'SelectionControl
        '
        Me.SelectionControl.Location = New System.Drawing.Point(433, 57)
        Me.SelectionControl.Name = "SelectionControl"
        Me.SelectionControl.Size = New System.Drawing.Size(210, 23)
        Me.SelectionControl.TabIndex = 127
        '
        'ModeSettingControl
        '
        Me.ModeSettingControl.Location = New System.Drawing.Point(648, 57)
        Me.ModeSettingControl.Name = "ModeSettingControl"
        Me.ModeSettingControl.Size = New System.Drawing.Size(210, 23)
        Me.ModeSettingControl.TabIndex = 128
        '
        'DocumentTextBox
        '
        Me.DocumentTextBox.Location = New System.Drawing.Point(3, 84)
        Me.DocumentTextBox.Name = "DocumentTextBox"
        Me.DocumentTextBox.Size = New System.Drawing.Size(210, 23)
        Me.DocumentTextBox.TabIndex = 129
        '
        '_submitButton
        '
        Me._submitButton.Location = New System.Drawing.Point(433, 84)
        Me._submitButton.Name = "_submitButton"
        Me._submitButton.Size = New System.Drawing.Size(210, 23)
        Me._submitButton.TabIndex = 131
        Me._submitButton.Text = "_submitButton"
        Me._submitButton.UseVisualStyleBackColor = True
        '
        '_contextMenuStrip
        '
        Me._contextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menuItemCopy, Me._menuItemPaste, Me._menuItemDelete, Me._menuItemRename})
        Me._contextMenuStrip.Name = "_contextMenuStrip"
        Me._contextMenuStrip.Size = New System.Drawing.Size(181, 92)
        '
        '_menuItemCopy
        '
        Me._menuItemCopy.Name = "_menuItemCopy"
        Me._menuItemCopy.Size = New System.Drawing.Size(180, 22)
        Me._menuItemCopy.Text = "_menuItemCopy"
        '
        '_menuItemPaste
        '
        Me._menuItemPaste.Name = "_menuItemPaste"
        Me._menuItemPaste.Size = New System.Drawing.Size(180, 22)
        Me._menuItemPaste.Text = "_menuItemPaste"
        '
        '_menuItemDelete
        '
        Me._menuItemDelete.Name = "_menuItemDelete"
        Me._menuItemDelete.Size = New System.Drawing.Size(180, 22)
        Me._menuItemDelete.Text = "_menuItemDelete"
        '
        '_menuItemRename
        '
        Me._menuItemRename.Name = "_menuItemRename"
        Me._menuItemRename.Size = New System.Drawing.Size(180, 22)
        Me._menuItemRename.Text = "_menuItemRename"
        '
        'MainForm12
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1400, 760)
        Me.Controls.Add(Me.BottomBar)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.ModePanel)
        Me.Controls.Add(Me.SearchPanel)
        Me.Controls.Add(Me.TopPanel)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.LeftPanel)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.SidePanel)
        Me.Controls.Add(Me.InfoPanel)
        Me.Controls.Add(Me.ActionPanel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button26)
        Me.Controls.Add(Me._closeButton)
        Me.Controls.Add(Me.BusyIndicator)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.TextBox)
        Me.Name = "MainForm12"
        Me.Text = "MainForm12"
        CType(Me.SM_2_DGV_ASSOCIATION_MEASURES, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SM_2_DGV_COOCCURRENCES_BINARY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SM_2_DGV_COOCCURRENCES_RELATIONAL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummaryGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DetailsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.select_DGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dataGridViewThird, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dataGridViewSecond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dataGridViewFirst, System.ComponentModel.ISupportInitialize).EndInit()
        Me._contextMenuStrip.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me._tabPageThird.ResumeLayout(False)
        Me._tabPageSecond.ResumeLayout(False)
        Me._tabPageFirst.ResumeLayout(False)
        Me.MainTabControl.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ActionPanel.ResumeLayout(False)
        Me.InfoPanel.ResumeLayout(False)
        Me.SidePanel.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.LeftPanel.ResumeLayout(False)
        Me.TopPanel.ResumeLayout(False)
        Me.SearchPanel.ResumeLayout(False)
        Me.ModePanel.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.BottomBar.ResumeLayout(False)
        Me.BottomBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BottomBar As System.Windows.Forms.ToolStrip
    Friend WithEvents SearchToolStripTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Ctree As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents espandi As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents ModePanel As System.Windows.Forms.Panel
    Friend WithEvents SearchPanel As System.Windows.Forms.Panel
    Friend WithEvents TopPanel As System.Windows.Forms.Panel
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents LeftPanel As System.Windows.Forms.Panel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents SidePanel As System.Windows.Forms.Panel
    Friend WithEvents InfoPanel As System.Windows.Forms.Panel
    Friend WithEvents ActionPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents BusyIndicator As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox As System.Windows.Forms.TextBox
    Friend WithEvents MainTabControl As Nevron.UI.WinForm.Controls.NTabControl
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ResultsGridView As System.Windows.Forms.DataGridView
    Friend WithEvents select_DGV As System.Windows.Forms.DataGridView
    Friend WithEvents DetailsGridView As System.Windows.Forms.DataGridView
    Friend WithEvents SummaryGridView As System.Windows.Forms.DataGridView
    Friend WithEvents SM_2_DGV_COOCCURRENCES_RELATIONAL As System.Windows.Forms.DataGridView
    Friend WithEvents SM_2_DGV_COOCCURRENCES_BINARY As System.Windows.Forms.DataGridView
    Friend WithEvents SM_2_DGV_ASSOCIATION_MEASURES As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ModeLabel2 As System.Windows.Forms.Label
    Friend WithEvents ModeLabel3 As System.Windows.Forms.Label
    Friend WithEvents DocumentsLabel As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents StructuresLabel As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents ModeOptionA As System.Windows.Forms.RadioButton
    Friend WithEvents ModeOptionB As System.Windows.Forms.RadioButton
    Friend WithEvents UnitsLabel As System.Windows.Forms.Label
    Friend WithEvents SequenceCountLabel As System.Windows.Forms.Label
    Friend WithEvents ResultsLabel As System.Windows.Forms.Label
    Friend WithEvents TotalsLabel As System.Windows.Forms.Label
    Friend WithEvents MatrixLabel As System.Windows.Forms.Label
    Friend WithEvents EtaLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DetailLabel As System.Windows.Forms.Label
    Friend WithEvents ColumnTitleLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents SelectionOption As System.Windows.Forms.RadioButton
    Friend WithEvents AlternateOption As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents CategoryOption As System.Windows.Forms.RadioButton
    Friend WithEvents ModeOption As System.Windows.Forms.RadioButton
    Friend WithEvents CBrilascia As System.Windows.Forms.CheckBox
    Friend WithEvents ModelComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_IDWORDS_2 As System.Windows.Forms.ComboBox
    Friend WithEvents SM_2_ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents SummaryBox As System.Windows.Forms.TextBox
    Friend WithEvents T_cotab As System.Windows.Forms.ListBox
    Friend WithEvents ResultList As System.Windows.Forms.ListBox
    Friend WithEvents SummaryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button_ListaText As System.Windows.Forms.Button
    Friend WithEvents Button_SCIVIAlClick As System.Windows.Forms.Button
    Friend WithEvents AnalysisButton As System.Windows.Forms.Button
    Friend ExtraButton As System.Windows.Forms.Button
    Friend WithEvents OptionsButton As System.Windows.Forms.Button
    Friend RefreshButton As System.Windows.Forms.Button
    Friend WithEvents ReportButton As System.Windows.Forms.Button
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents CorpusButton As System.Windows.Forms.Button
    Friend WithEvents T_filtro As System.Windows.Forms.TextBox
    Friend WithEvents T_cont As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Key_WORDS As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Tree_WORDS As System.Windows.Forms.TextBox
    Friend WithEvents TEXT_BOX_WORKING_COMMENT_COOC As System.Windows.Forms.TextBox
    Friend WithEvents TEXT_BOX_WORKING_VAR_11 As System.Windows.Forms.TextBox
    Friend WithEvents InputTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InputControl As System.Windows.Forms.TextBox
    Friend WithEvents SelectionControl As System.Windows.Forms.TextBox
    Friend WithEvents ModeSettingControl As System.Windows.Forms.TextBox
    Friend WithEvents DocumentTextBox As System.Windows.Forms.TextBox

    Friend Function GetBusyIndicator() As System.Windows.Forms.ProgressBar
        Return BusyIndicator
    End Function

    Friend Function GetButton1() As System.Windows.Forms.Button
        Return Button1
    End Function

    Friend Function GetButton3() As System.Windows.Forms.Button
        Return Button3
    End Function

    Friend Function GetButton5() As System.Windows.Forms.Button
        Return Button5
    End Function

    Friend Function GetButton7() As System.Windows.Forms.Button
        Return Button7
    End Function

    Friend Function GetButton8() As System.Windows.Forms.Button
        Return Button8
    End Function

    Friend Function GetButton9() As System.Windows.Forms.Button
        Return Button9
    End Function

    Friend Function GetButton11() As System.Windows.Forms.Button
        Return Button11
    End Function

    Friend Function GetButton15() As System.Windows.Forms.Button
        Return Button15
    End Function

    Friend Function GetButton16() As System.Windows.Forms.Button
        Return Button16
    End Function

    Friend Function GetButton17() As System.Windows.Forms.Button
        Return Button17
    End Function

    Friend Function GetButton18() As System.Windows.Forms.Button
        Return Button18
    End Function

    Friend Function GetButton19() As System.Windows.Forms.Button
        Return Button19
    End Function

    Friend Function GetButton20() As System.Windows.Forms.Button
        Return Button20
    End Function

    Friend Function GetButton21() As System.Windows.Forms.Button
        Return Button21
    End Function

    Friend Function GetButton22() As System.Windows.Forms.Button
        Return Button22
    End Function

    Friend Function GetButton23() As System.Windows.Forms.Button
        Return Button23
    End Function

    Friend Function GetButton25() As System.Windows.Forms.Button
        Return Button25
    End Function

    Friend Function GetButton26() As System.Windows.Forms.Button
        Return Button26
    End Function

    Friend Function GetCategoryOption() As System.Windows.Forms.RadioButton
        Return CategoryOption
    End Function

    Friend Function GetComboBox1() As System.Windows.Forms.ComboBox
        Return ComboBox1
    End Function

    Friend Function GetComboBox2() As System.Windows.Forms.ComboBox
        Return ComboBox2
    End Function

    Friend Function GetComboBox4() As System.Windows.Forms.ComboBox
        Return ComboBox4
    End Function

    Friend Function GetCorpusButton() As System.Windows.Forms.Button
        Return CorpusButton
    End Function

    Friend Function GetDataGridView1() As System.Windows.Forms.DataGridView
        Return DataGridView1
    End Function

    Friend Function GetDocumentTextBox() As System.Windows.Forms.TextBox
        Return DocumentTextBox
    End Function

    Friend Function GetDocumentsLabel() As System.Windows.Forms.Label
        Return DocumentsLabel
    End Function

    Friend Function GetEtaLabel() As System.Windows.Forms.Label
        Return EtaLabel
    End Function

    Friend Function GetExportMenu() As System.Windows.Forms.ContextMenuStrip
        Return _contextMenuStrip
    End Function

    ' The renderer is built on GetFileListBox() and set on GetTabControl(), and RunStep passes
    ' MainTabControl as the tab control: the three names stand for the one tab control.
    Friend Function GetFileListBox() As Nevron.UI.WinForm.Controls.NTabControl
        Return MainTabControl
    End Function

    Friend Function GetFirstTabPage() As Nevron.UI.WinForm.Controls.NTabPage
        Return _tabPageFirst
    End Function

    Friend Function GetGroupBox1() As System.Windows.Forms.GroupBox
        Return GroupBox1
    End Function

    Friend Function GetGroupBox2() As System.Windows.Forms.GroupBox
        Return GroupBox2
    End Function

    Friend Function GetGroupBox3() As System.Windows.Forms.GroupBox
        Return GroupBox3
    End Function

    Friend Function GetGroupBox4() As System.Windows.Forms.GroupBox
        Return GroupBox4
    End Function

    Friend Function GetGroupBox14() As System.Windows.Forms.GroupBox
        Return GroupBox14
    End Function

    Friend Function GetHeaderLabel() As System.Windows.Forms.Label
        Return HeaderLabel
    End Function

    Friend Function GetLabel3() As System.Windows.Forms.Label
        Return Label3
    End Function

    Friend Function GetLabel5() As System.Windows.Forms.Label
        Return Label5
    End Function

    Friend Function GetLabel6() As System.Windows.Forms.Label
        Return Label6
    End Function

    Friend Function GetLabel7() As System.Windows.Forms.Label
        Return Label7
    End Function

    Friend Function GetLabel8() As System.Windows.Forms.Label
        Return Label8
    End Function

    Friend Function GetLabel9() As System.Windows.Forms.Label
        Return Label9
    End Function

    Friend Function GetLabel10() As System.Windows.Forms.Label
        Return Label10
    End Function

    Friend Function GetLabel12() As System.Windows.Forms.Label
        Return Label12
    End Function

    Friend Function GetLabel13() As System.Windows.Forms.Label
        Return Label13
    End Function

    Friend Function GetLabel14() As System.Windows.Forms.Label
        Return Label14
    End Function

    Friend Function GetLabel15() As System.Windows.Forms.Label
        Return Label15
    End Function

    Friend Function GetListView1() As System.Windows.Forms.ListView
        Return ListView1
    End Function

    Friend Function GetMatrixLabel() As System.Windows.Forms.Label
        Return MatrixLabel
    End Function

    ' The source, result and metrics grids are the grids of tab pages 0, 1 and 2, the order in which
    ' the export handler picks them.
    Friend Function GetMetricsGrid() As System.Windows.Forms.DataGridView
        Return _dataGridViewThird
    End Function

    Friend Function GetModeLabel2() As System.Windows.Forms.Label
        Return ModeLabel2
    End Function

    Friend Function GetModeLabel3() As System.Windows.Forms.Label
        Return ModeLabel3
    End Function

    Friend Function GetModeOption() As System.Windows.Forms.RadioButton
        Return ModeOption
    End Function

    Friend Function GetPictureBox2() As System.Windows.Forms.PictureBox
        Return PictureBox2
    End Function

    Friend Function GetPictureBox12() As System.Windows.Forms.PictureBox
        Return PictureBox12
    End Function

    Friend Function GetRadioButton1() As System.Windows.Forms.RadioButton
        Return RadioButton1
    End Function

    Friend Function GetRadioButton2() As System.Windows.Forms.RadioButton
        Return RadioButton2
    End Function

    Friend Function GetRadioButton3() As System.Windows.Forms.RadioButton
        Return RadioButton3
    End Function

    Friend Function GetRadioButton5() As System.Windows.Forms.RadioButton
        Return RadioButton5
    End Function

    Friend Function GetResultGrid() As System.Windows.Forms.DataGridView
        Return _dataGridViewSecond
    End Function

    Friend Function GetResultList() As System.Windows.Forms.ListBox
        Return ResultList
    End Function

    Friend Function GetResultsLabel() As System.Windows.Forms.Label
        Return ResultsLabel
    End Function

    Friend Function GetSecondTabPage() As Nevron.UI.WinForm.Controls.NTabPage
        Return _tabPageSecond
    End Function

    Friend Function GetSequenceCountLabel() As System.Windows.Forms.Label
        Return SequenceCountLabel
    End Function

    Friend Function GetSourceGrid() As System.Windows.Forms.DataGridView
        Return _dataGridViewFirst
    End Function

    Friend Function GetStructuresLabel() As System.Windows.Forms.Label
        Return StructuresLabel
    End Function

    Friend Function GetSummaryBox() As System.Windows.Forms.TextBox
        Return SummaryBox
    End Function

    Friend Function GetSummaryTextBox() As System.Windows.Forms.TextBox
        Return SummaryTextBox
    End Function

    Friend Function GetTabControl() As Nevron.UI.WinForm.Controls.NTabControl
        Return MainTabControl
    End Function

    Friend Function GetTextBox() As System.Windows.Forms.TextBox
        Return TextBox
    End Function

    ' Load captions items 0 to 3 of this menu, and the export handler reads the same four items
    ' through GetExportMenu().
    Friend Function GetToolStrip() As System.Windows.Forms.ToolStrip
        Return _contextMenuStrip
    End Function

    Friend Function GetToolStripTextBox() As System.Windows.Forms.ToolStripTextBox
        Return _toolStripTextBoxSearch
    End Function

    Friend Function GetToolTip() As System.Windows.Forms.ToolTip
        Return _toolTip
    End Function

    Friend Function GetTotalsLabel() As System.Windows.Forms.Label
        Return TotalsLabel
    End Function

    Friend Function GetUnitsLabel() As System.Windows.Forms.Label
        Return UnitsLabel
    End Function

    Friend Sub SetListView1(ByVal value As System.Windows.Forms.ListView)
        ListView1 = value
    End Sub
End Class

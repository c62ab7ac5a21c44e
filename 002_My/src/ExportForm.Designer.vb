Partial Public NotInheritable Class ExportForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.StripMENU = New System.Windows.Forms.MenuStrip()
        Me.StripBUTTONs = New System.Windows.Forms.ToolStrip()
        Me.InfoButton = New System.Windows.Forms.ToolStripButton()
        Me.ExportButton = New System.Windows.Forms.ToolStripButton()
        Me.OptionsButton = New System.Windows.Forms.ToolStripButton()
        Me.HeadingsButton = New System.Windows.Forms.ToolStripButton()
        Me.BigramsButton = New System.Windows.Forms.ToolStripButton()
        Me.ActionButton = New System.Windows.Forms.ToolStripButton()
        Me.RankingButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.CaptionPanel = New System.Windows.Forms.Panel()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.OptionLabel = New System.Windows.Forms.Label()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.CategoryLabel = New System.Windows.Forms.Label()
        Me.VocabularyLabel = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.lbl_soggetto = New System.Windows.Forms.Label()
        Me.lb_doc_semplici_txt = New System.Windows.Forms.Label()
        Me.CategoryCombo = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.mcb_word1 = New System.Windows.Forms.ComboBox()
        Me.mcb_word2 = New System.Windows.Forms.ComboBox()
        Me.mcb_sort1 = New System.Windows.Forms.ComboBox()
        Me.ValueTextBox = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.pronuncia_group = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.OptionsPanel = New System.Windows.Forms.Panel()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.SummaryView = New System.Windows.Forms.Panel()
        Me.ChartView = New System.Windows.Forms.Panel()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.FirstPage = New System.Windows.Forms.TabPage()
        Me.SecondPage = New System.Windows.Forms.TabPage()
        Me.ThirdPage = New System.Windows.Forms.TabPage()
        Me.dgw = New System.Windows.Forms.DataGridView()
        Me.ResultGrid = New System.Windows.Forms.DataGridView()
        Me.DataGridView10 = New System.Windows.Forms.DataGridView()
        Me.dgv_cont_tabellare = New System.Windows.Forms.DataGridView()
        Me.SummaryGrid = New System.Windows.Forms.DataGridView()
        Me.TlDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TlDataGridView2 = New System.Windows.Forms.DataGridView()
        Me.d_grid_1 = New System.Windows.Forms.DataGridView()
        Me.d_grid_2 = New System.Windows.Forms.DataGridView()
        Me.dgv_contextualizz = New System.Windows.Forms.DataGridView()
        Me.dgv_cont_sintetica = New System.Windows.Forms.DataGridView()
        Me.DetailGrid = New System.Windows.Forms.DataGridView()
        Me.ma_grid = New System.Windows.Forms.DataGridView()
        Me.WordGrid = New System.Windows.Forms.DataGridView()
        Me.ClusterGrid = New System.Windows.Forms.DataGridView()
        Me.TlDataGridView3 = New System.Windows.Forms.DataGridView()
        Me.d_grid_3 = New System.Windows.Forms.DataGridView()
        Me.d_grid_4 = New System.Windows.Forms.DataGridView()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.dgv_cont_xls_semplice = New System.Windows.Forms.DataGridView()
        Me.dgv_cont_lemmi = New System.Windows.Forms.DataGridView()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView8 = New System.Windows.Forms.DataGridView()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.DataGridView7 = New System.Windows.Forms.DataGridView()
        Me.CaptionPanel.SuspendLayout()
        Me.MainPanel.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.FirstPage.SuspendLayout()
        Me.SecondPage.SuspendLayout()
        Me.ThirdPage.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.StripBUTTONs.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_cont_tabellare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SummaryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TlDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TlDataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.d_grid_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.d_grid_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_contextualizz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_cont_sintetica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DetailGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ma_grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WordGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClusterGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TlDataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.d_grid_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.d_grid_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_cont_xls_semplice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_cont_lemmi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StripMENU
        '
        Me.StripMENU.Location = New System.Drawing.Point(0, 0)
        Me.StripMENU.Name = "StripMENU"
        Me.StripMENU.Size = New System.Drawing.Size(1000, 24)
        Me.StripMENU.TabIndex = 0
        Me.StripMENU.Text = "StripMENU"
        '
        'StripBUTTONs
        '
        Me.StripBUTTONs.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StripBUTTONs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfoButton, Me.ExportButton, Me.OptionsButton, Me.HeadingsButton, Me.BigramsButton, Me.ActionButton, Me.RankingButton, Me.ToolStripTextBox1})
        Me.StripBUTTONs.Location = New System.Drawing.Point(0, 637)
        Me.StripBUTTONs.Name = "StripBUTTONs"
        Me.StripBUTTONs.Size = New System.Drawing.Size(1000, 25)
        Me.StripBUTTONs.TabIndex = 1
        Me.StripBUTTONs.Text = "StripBUTTONs"
        '
        'InfoButton
        '
        Me.InfoButton.Name = "InfoButton"
        Me.InfoButton.Size = New System.Drawing.Size(80, 22)
        Me.InfoButton.Text = "InfoButton"
        '
        'ExportButton
        '
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Size = New System.Drawing.Size(94, 22)
        Me.ExportButton.Text = "ExportButton"
        '
        'OptionsButton
        '
        Me.OptionsButton.Name = "OptionsButton"
        Me.OptionsButton.Size = New System.Drawing.Size(101, 22)
        Me.OptionsButton.Text = "OptionsButton"
        '
        'HeadingsButton
        '
        Me.HeadingsButton.Name = "HeadingsButton"
        Me.HeadingsButton.Size = New System.Drawing.Size(108, 22)
        Me.HeadingsButton.Text = "HeadingsButton"
        '
        'BigramsButton
        '
        Me.BigramsButton.Name = "BigramsButton"
        Me.BigramsButton.Size = New System.Drawing.Size(101, 22)
        Me.BigramsButton.Text = "BigramsButton"
        '
        'ActionButton
        '
        Me.ActionButton.Name = "ActionButton"
        Me.ActionButton.Size = New System.Drawing.Size(94, 22)
        Me.ActionButton.Text = "ActionButton"
        '
        'RankingButton
        '
        Me.RankingButton.Name = "RankingButton"
        Me.RankingButton.Size = New System.Drawing.Size(98, 22)
        Me.RankingButton.Text = "RankingButton"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(200, 25)
        '
        'CaptionPanel
        '
        Me.CaptionPanel.Controls.Add(Me.TitleLabel)
        Me.CaptionPanel.Controls.Add(Me.PictureBox9)
        Me.CaptionPanel.Controls.Add(Me.OptionLabel)
        Me.CaptionPanel.Controls.Add(Me.CaptionLabel)
        Me.CaptionPanel.Controls.Add(Me.CategoryLabel)
        Me.CaptionPanel.Controls.Add(Me.VocabularyLabel)
        Me.CaptionPanel.Controls.Add(Me.Label78)
        Me.CaptionPanel.Controls.Add(Me.lbl_soggetto)
        Me.CaptionPanel.Controls.Add(Me.lb_doc_semplici_txt)
        Me.CaptionPanel.Controls.Add(Me.CategoryCombo)
        Me.CaptionPanel.Controls.Add(Me.ComboBox7)
        Me.CaptionPanel.Controls.Add(Me.mcb_word1)
        Me.CaptionPanel.Controls.Add(Me.mcb_word2)
        Me.CaptionPanel.Controls.Add(Me.mcb_sort1)
        Me.CaptionPanel.Controls.Add(Me.ValueTextBox)
        Me.CaptionPanel.Controls.Add(Me.TextBox1)
        Me.CaptionPanel.Controls.Add(Me.TextBox3)
        Me.CaptionPanel.Controls.Add(Me.TextBox9)
        Me.CaptionPanel.Controls.Add(Me.TextBox10)
        Me.CaptionPanel.Controls.Add(Me.TitleTextBox)
        Me.CaptionPanel.Controls.Add(Me.pronuncia_group)
        Me.CaptionPanel.Controls.Add(Me.Button8)
        Me.CaptionPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CaptionPanel.Location = New System.Drawing.Point(645, 24)
        Me.CaptionPanel.Name = "CaptionPanel"
        Me.CaptionPanel.Size = New System.Drawing.Size(350, 300)
        Me.CaptionPanel.TabIndex = 2
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = False
        Me.TitleLabel.Location = New System.Drawing.Point(5, 5)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(160, 20)
        Me.TitleLabel.TabIndex = 3
        Me.TitleLabel.Text = "TitleLabel"
        '
        'PictureBox9
        '
        Me.PictureBox9.Location = New System.Drawing.Point(170, 5)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox9.TabIndex = 4
        '
        'OptionLabel
        '
        Me.OptionLabel.AutoSize = False
        Me.OptionLabel.Location = New System.Drawing.Point(195, 5)
        Me.OptionLabel.Name = "OptionLabel"
        Me.OptionLabel.Size = New System.Drawing.Size(150, 20)
        Me.OptionLabel.TabIndex = 5
        Me.OptionLabel.Text = ""
        '
        'CaptionLabel
        '
        Me.CaptionLabel.AutoSize = False
        Me.CaptionLabel.Location = New System.Drawing.Point(5, 30)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.Size = New System.Drawing.Size(100, 20)
        Me.CaptionLabel.TabIndex = 6
        Me.CaptionLabel.Text = "CaptionLabel"
        '
        'CategoryLabel
        '
        Me.CategoryLabel.AutoSize = False
        Me.CategoryLabel.Location = New System.Drawing.Point(110, 30)
        Me.CategoryLabel.Name = "CategoryLabel"
        Me.CategoryLabel.Size = New System.Drawing.Size(100, 20)
        Me.CategoryLabel.TabIndex = 7
        Me.CategoryLabel.Text = "CategoryLabel"
        '
        'VocabularyLabel
        '
        Me.VocabularyLabel.AutoSize = False
        Me.VocabularyLabel.Location = New System.Drawing.Point(215, 30)
        Me.VocabularyLabel.Name = "VocabularyLabel"
        Me.VocabularyLabel.Size = New System.Drawing.Size(130, 20)
        Me.VocabularyLabel.TabIndex = 8
        Me.VocabularyLabel.Text = "VocabularyLabel"
        '
        'Label78
        '
        Me.Label78.AutoSize = False
        Me.Label78.Location = New System.Drawing.Point(5, 55)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(100, 20)
        Me.Label78.TabIndex = 9
        Me.Label78.Text = "Label78"
        '
        'lbl_soggetto
        '
        Me.lbl_soggetto.AutoSize = False
        Me.lbl_soggetto.Location = New System.Drawing.Point(110, 55)
        Me.lbl_soggetto.Name = "lbl_soggetto"
        Me.lbl_soggetto.Size = New System.Drawing.Size(100, 20)
        Me.lbl_soggetto.TabIndex = 10
        Me.lbl_soggetto.Text = "lbl_soggetto"
        '
        'lb_doc_semplici_txt
        '
        Me.lb_doc_semplici_txt.AutoSize = False
        Me.lb_doc_semplici_txt.Location = New System.Drawing.Point(215, 55)
        Me.lb_doc_semplici_txt.Name = "lb_doc_semplici_txt"
        Me.lb_doc_semplici_txt.Size = New System.Drawing.Size(130, 20)
        Me.lb_doc_semplici_txt.TabIndex = 11
        Me.lb_doc_semplici_txt.Text = "lb_doc_semplici_txt"
        '
        'CategoryCombo
        '
        Me.CategoryCombo.FormattingEnabled = True
        Me.CategoryCombo.Location = New System.Drawing.Point(5, 80)
        Me.CategoryCombo.Name = "CategoryCombo"
        Me.CategoryCombo.Size = New System.Drawing.Size(110, 21)
        Me.CategoryCombo.TabIndex = 12
        '
        'ComboBox7
        '
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(120, 80)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(110, 21)
        Me.ComboBox7.TabIndex = 13
        '
        'mcb_word1
        '
        Me.mcb_word1.FormattingEnabled = True
        Me.mcb_word1.Location = New System.Drawing.Point(235, 80)
        Me.mcb_word1.Name = "mcb_word1"
        Me.mcb_word1.Size = New System.Drawing.Size(110, 21)
        Me.mcb_word1.TabIndex = 14
        '
        'mcb_word2
        '
        Me.mcb_word2.FormattingEnabled = True
        Me.mcb_word2.Location = New System.Drawing.Point(5, 110)
        Me.mcb_word2.Name = "mcb_word2"
        Me.mcb_word2.Size = New System.Drawing.Size(110, 21)
        Me.mcb_word2.TabIndex = 15
        '
        'mcb_sort1
        '
        Me.mcb_sort1.FormattingEnabled = True
        Me.mcb_sort1.Location = New System.Drawing.Point(120, 110)
        Me.mcb_sort1.Name = "mcb_sort1"
        Me.mcb_sort1.Size = New System.Drawing.Size(110, 21)
        Me.mcb_sort1.TabIndex = 16
        '
        'ValueTextBox
        '
        Me.ValueTextBox.Location = New System.Drawing.Point(235, 110)
        Me.ValueTextBox.Name = "ValueTextBox"
        Me.ValueTextBox.Size = New System.Drawing.Size(110, 20)
        Me.ValueTextBox.TabIndex = 17
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(5, 140)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(165, 20)
        Me.TextBox1.TabIndex = 18
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(175, 140)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(170, 20)
        Me.TextBox3.TabIndex = 19
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(5, 165)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(165, 20)
        Me.TextBox9.TabIndex = 20
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(175, 165)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(170, 20)
        Me.TextBox10.TabIndex = 21
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(5, 190)
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(165, 20)
        Me.TitleTextBox.TabIndex = 22
        '
        'pronuncia_group
        '
        Me.pronuncia_group.Location = New System.Drawing.Point(175, 190)
        Me.pronuncia_group.Name = "pronuncia_group"
        Me.pronuncia_group.Size = New System.Drawing.Size(170, 20)
        Me.pronuncia_group.TabIndex = 23
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(5, 220)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(110, 23)
        Me.Button8.TabIndex = 24
        Me.Button8.Text = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.OptionsPanel)
        Me.MainPanel.Controls.Add(Me.ContentPanel)
        Me.MainPanel.Controls.Add(Me.SummaryView)
        Me.MainPanel.Controls.Add(Me.ChartView)
        Me.MainPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MainPanel.Location = New System.Drawing.Point(645, 330)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(350, 305)
        Me.MainPanel.TabIndex = 25
        '
        'OptionsPanel
        '
        Me.OptionsPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OptionsPanel.Location = New System.Drawing.Point(5, 5)
        Me.OptionsPanel.Name = "OptionsPanel"
        Me.OptionsPanel.Size = New System.Drawing.Size(165, 145)
        Me.OptionsPanel.TabIndex = 26
        '
        'ContentPanel
        '
        Me.ContentPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ContentPanel.Location = New System.Drawing.Point(175, 5)
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Size = New System.Drawing.Size(165, 145)
        Me.ContentPanel.TabIndex = 27
        '
        'SummaryView
        '
        Me.SummaryView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SummaryView.Location = New System.Drawing.Point(5, 155)
        Me.SummaryView.Name = "SummaryView"
        Me.SummaryView.Size = New System.Drawing.Size(165, 145)
        Me.SummaryView.TabIndex = 28
        '
        'ChartView
        '
        Me.ChartView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ChartView.Location = New System.Drawing.Point(175, 155)
        Me.ChartView.Name = "ChartView"
        Me.ChartView.Size = New System.Drawing.Size(165, 145)
        Me.ChartView.TabIndex = 29
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.FirstPage)
        Me.MainTabs.Controls.Add(Me.SecondPage)
        Me.MainTabs.Controls.Add(Me.ThirdPage)
        Me.MainTabs.Location = New System.Drawing.Point(0, 24)
        Me.MainTabs.Name = "MainTabs"
        Me.MainTabs.Size = New System.Drawing.Size(640, 610)
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.TabIndex = 30
        '
        'FirstPage
        '
        Me.FirstPage.Controls.Add(Me.dgw)
        Me.FirstPage.Controls.Add(Me.ResultGrid)
        Me.FirstPage.Controls.Add(Me.DataGridView10)
        Me.FirstPage.Controls.Add(Me.dgv_cont_tabellare)
        Me.FirstPage.Controls.Add(Me.SummaryGrid)
        Me.FirstPage.Location = New System.Drawing.Point(4, 22)
        Me.FirstPage.Name = "FirstPage"
        Me.FirstPage.Padding = New System.Windows.Forms.Padding(3)
        Me.FirstPage.Size = New System.Drawing.Size(632, 584)
        Me.FirstPage.TabIndex = 31
        Me.FirstPage.Text = "FirstPage"
        Me.FirstPage.UseVisualStyleBackColor = True
        '
        'SecondPage
        '
        Me.SecondPage.Controls.Add(Me.TlDataGridView1)
        Me.SecondPage.Controls.Add(Me.TlDataGridView2)
        Me.SecondPage.Controls.Add(Me.d_grid_1)
        Me.SecondPage.Controls.Add(Me.d_grid_2)
        Me.SecondPage.Controls.Add(Me.dgv_contextualizz)
        Me.SecondPage.Controls.Add(Me.dgv_cont_sintetica)
        Me.SecondPage.Controls.Add(Me.DetailGrid)
        Me.SecondPage.Controls.Add(Me.ma_grid)
        Me.SecondPage.Controls.Add(Me.WordGrid)
        Me.SecondPage.Controls.Add(Me.ClusterGrid)
        Me.SecondPage.Location = New System.Drawing.Point(4, 22)
        Me.SecondPage.Name = "SecondPage"
        Me.SecondPage.Padding = New System.Windows.Forms.Padding(3)
        Me.SecondPage.Size = New System.Drawing.Size(632, 584)
        Me.SecondPage.TabIndex = 32
        Me.SecondPage.Text = "SecondPage"
        Me.SecondPage.UseVisualStyleBackColor = True
        '
        'ThirdPage
        '
        Me.ThirdPage.Controls.Add(Me.TlDataGridView3)
        Me.ThirdPage.Controls.Add(Me.d_grid_3)
        Me.ThirdPage.Controls.Add(Me.d_grid_4)
        Me.ThirdPage.Controls.Add(Me.ResultsGrid)
        Me.ThirdPage.Controls.Add(Me.dgv_cont_xls_semplice)
        Me.ThirdPage.Controls.Add(Me.dgv_cont_lemmi)
        Me.ThirdPage.Controls.Add(Me.TabControl2)
        Me.ThirdPage.Location = New System.Drawing.Point(4, 22)
        Me.ThirdPage.Name = "ThirdPage"
        Me.ThirdPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ThirdPage.Size = New System.Drawing.Size(632, 584)
        Me.ThirdPage.TabIndex = 33
        Me.ThirdPage.Text = "ThirdPage"
        Me.ThirdPage.UseVisualStyleBackColor = True
        '
        'dgw
        '
        Me.dgw.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgw.Location = New System.Drawing.Point(3, 3)
        Me.dgw.Name = "dgw"
        Me.dgw.Size = New System.Drawing.Size(310, 185)
        Me.dgw.TabIndex = 34
        '
        'ResultGrid
        '
        Me.ResultGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultGrid.Location = New System.Drawing.Point(318, 3)
        Me.ResultGrid.Name = "ResultGrid"
        Me.ResultGrid.Size = New System.Drawing.Size(310, 185)
        Me.ResultGrid.TabIndex = 35
        '
        'DataGridView10
        '
        Me.DataGridView10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView10.Location = New System.Drawing.Point(3, 192)
        Me.DataGridView10.Name = "DataGridView10"
        Me.DataGridView10.Size = New System.Drawing.Size(310, 185)
        Me.DataGridView10.TabIndex = 36
        '
        'dgv_cont_tabellare
        '
        Me.dgv_cont_tabellare.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_cont_tabellare.Location = New System.Drawing.Point(318, 192)
        Me.dgv_cont_tabellare.Name = "dgv_cont_tabellare"
        Me.dgv_cont_tabellare.Size = New System.Drawing.Size(310, 185)
        Me.dgv_cont_tabellare.TabIndex = 37
        '
        'SummaryGrid
        '
        Me.SummaryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SummaryGrid.Location = New System.Drawing.Point(3, 381)
        Me.SummaryGrid.Name = "SummaryGrid"
        Me.SummaryGrid.Size = New System.Drawing.Size(310, 185)
        Me.SummaryGrid.TabIndex = 38
        '
        'TlDataGridView1
        '
        Me.TlDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TlDataGridView1.Location = New System.Drawing.Point(3, 3)
        Me.TlDataGridView1.Name = "TlDataGridView1"
        Me.TlDataGridView1.Size = New System.Drawing.Size(205, 140)
        Me.TlDataGridView1.TabIndex = 39
        '
        'TlDataGridView2
        '
        Me.TlDataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TlDataGridView2.Location = New System.Drawing.Point(213, 3)
        Me.TlDataGridView2.Name = "TlDataGridView2"
        Me.TlDataGridView2.Size = New System.Drawing.Size(205, 140)
        Me.TlDataGridView2.TabIndex = 40
        '
        'd_grid_1
        '
        Me.d_grid_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.d_grid_1.Location = New System.Drawing.Point(423, 3)
        Me.d_grid_1.Name = "d_grid_1"
        Me.d_grid_1.Size = New System.Drawing.Size(205, 140)
        Me.d_grid_1.TabIndex = 41
        '
        'd_grid_2
        '
        Me.d_grid_2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.d_grid_2.Location = New System.Drawing.Point(3, 147)
        Me.d_grid_2.Name = "d_grid_2"
        Me.d_grid_2.Size = New System.Drawing.Size(205, 140)
        Me.d_grid_2.TabIndex = 42
        '
        'dgv_contextualizz
        '
        Me.dgv_contextualizz.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_contextualizz.Location = New System.Drawing.Point(213, 147)
        Me.dgv_contextualizz.Name = "dgv_contextualizz"
        Me.dgv_contextualizz.Size = New System.Drawing.Size(205, 140)
        Me.dgv_contextualizz.TabIndex = 43
        '
        'dgv_cont_sintetica
        '
        Me.dgv_cont_sintetica.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_cont_sintetica.Location = New System.Drawing.Point(423, 147)
        Me.dgv_cont_sintetica.Name = "dgv_cont_sintetica"
        Me.dgv_cont_sintetica.Size = New System.Drawing.Size(205, 140)
        Me.dgv_cont_sintetica.TabIndex = 44
        '
        'DetailGrid
        '
        Me.DetailGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DetailGrid.Location = New System.Drawing.Point(3, 291)
        Me.DetailGrid.Name = "DetailGrid"
        Me.DetailGrid.Size = New System.Drawing.Size(205, 140)
        Me.DetailGrid.TabIndex = 45
        '
        'ma_grid
        '
        Me.ma_grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ma_grid.Location = New System.Drawing.Point(213, 291)
        Me.ma_grid.Name = "ma_grid"
        Me.ma_grid.Size = New System.Drawing.Size(205, 140)
        Me.ma_grid.TabIndex = 46
        '
        'WordGrid
        '
        Me.WordGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.WordGrid.Location = New System.Drawing.Point(423, 291)
        Me.WordGrid.Name = "WordGrid"
        Me.WordGrid.Size = New System.Drawing.Size(205, 140)
        Me.WordGrid.TabIndex = 47
        '
        'ClusterGrid
        '
        Me.ClusterGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ClusterGrid.Location = New System.Drawing.Point(213, 435)
        Me.ClusterGrid.Name = "ClusterGrid"
        Me.ClusterGrid.Size = New System.Drawing.Size(205, 140)
        Me.ClusterGrid.TabIndex = 49
        '
        'TlDataGridView3
        '
        Me.TlDataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TlDataGridView3.Location = New System.Drawing.Point(3, 3)
        Me.TlDataGridView3.Name = "TlDataGridView3"
        Me.TlDataGridView3.Size = New System.Drawing.Size(205, 185)
        Me.TlDataGridView3.TabIndex = 51
        '
        'd_grid_3
        '
        Me.d_grid_3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.d_grid_3.Location = New System.Drawing.Point(213, 3)
        Me.d_grid_3.Name = "d_grid_3"
        Me.d_grid_3.Size = New System.Drawing.Size(205, 185)
        Me.d_grid_3.TabIndex = 52
        '
        'd_grid_4
        '
        Me.d_grid_4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.d_grid_4.Location = New System.Drawing.Point(423, 3)
        Me.d_grid_4.Name = "d_grid_4"
        Me.d_grid_4.Size = New System.Drawing.Size(205, 185)
        Me.d_grid_4.TabIndex = 53
        '
        'ResultsGrid
        '
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Location = New System.Drawing.Point(3, 192)
        Me.ResultsGrid.Name = "ResultsGrid"
        Me.ResultsGrid.Size = New System.Drawing.Size(205, 185)
        Me.ResultsGrid.TabIndex = 54
        '
        'dgv_cont_xls_semplice
        '
        Me.dgv_cont_xls_semplice.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_cont_xls_semplice.Location = New System.Drawing.Point(213, 192)
        Me.dgv_cont_xls_semplice.Name = "dgv_cont_xls_semplice"
        Me.dgv_cont_xls_semplice.Size = New System.Drawing.Size(205, 185)
        Me.dgv_cont_xls_semplice.TabIndex = 55
        '
        'dgv_cont_lemmi
        '
        Me.dgv_cont_lemmi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_cont_lemmi.Location = New System.Drawing.Point(423, 192)
        Me.dgv_cont_lemmi.Name = "dgv_cont_lemmi"
        Me.dgv_cont_lemmi.Size = New System.Drawing.Size(205, 185)
        Me.dgv_cont_lemmi.TabIndex = 56
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Location = New System.Drawing.Point(3, 381)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Size = New System.Drawing.Size(625, 198)
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.TabIndex = 57
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Controls.Add(Me.DataGridView2)
        Me.TabPage1.Controls.Add(Me.DataGridView8)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(617, 172)
        Me.TabPage1.TabIndex = 58
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataGridView4)
        Me.TabPage2.Controls.Add(Me.DataGridView5)
        Me.TabPage2.Controls.Add(Me.DataGridView6)
        Me.TabPage2.Controls.Add(Me.DataGridView7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(617, 172)
        Me.TabPage2.TabIndex = 59
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(200, 160)
        Me.DataGridView1.TabIndex = 60
        '
        'DataGridView2
        '
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(208, 3)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(200, 160)
        Me.DataGridView2.TabIndex = 61
        '
        'DataGridView8
        '
        Me.DataGridView8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView8.Location = New System.Drawing.Point(413, 3)
        Me.DataGridView8.Name = "DataGridView8"
        Me.DataGridView8.Size = New System.Drawing.Size(200, 160)
        Me.DataGridView8.TabIndex = 62
        '
        'DataGridView4
        '
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.Size = New System.Drawing.Size(148, 160)
        Me.DataGridView4.TabIndex = 63
        '
        'DataGridView5
        '
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.Location = New System.Drawing.Point(156, 3)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.Size = New System.Drawing.Size(148, 160)
        Me.DataGridView5.TabIndex = 64
        '
        'DataGridView6
        '
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView6.Location = New System.Drawing.Point(309, 3)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.Size = New System.Drawing.Size(148, 160)
        Me.DataGridView6.TabIndex = 65
        '
        'DataGridView7
        '
        Me.DataGridView7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView7.Location = New System.Drawing.Point(462, 3)
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.Size = New System.Drawing.Size(148, 160)
        Me.DataGridView7.TabIndex = 66
        '
        'ExportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 662)
        Me.Controls.Add(Me.CaptionPanel)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.StripBUTTONs)
        Me.Controls.Add(Me.StripMENU)
        Me.MainMenuStrip = Me.StripMENU
        Me.Name = "ExportForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ExportForm"
        ' The code reaches the one tab control and its pages under these names as well.
        Me.TabControl1 = Me.MainTabs
        Me.ResultTabs = Me.MainTabs
        Me.ViewTabControl = Me.MainTabs
        Me.mtb_main = Me.MainTabs
        Me.tb_contextualizz = Me.MainTabs
        Me.SecondTabPage = Me.SecondPage
        Me.ThirdTabPage = Me.ThirdPage
        ' SizeGridColumns styles the two grids that RefreshGrids binds under these names.
        Me.WordStatsGrid = Me.DataGridView6
        Me.ClusterStatsGrid = Me.DataGridView7
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_cont_tabellare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummaryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TlDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TlDataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.d_grid_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.d_grid_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_contextualizz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_cont_sintetica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DetailGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ma_grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WordGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClusterGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TlDataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.d_grid_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.d_grid_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_cont_xls_semplice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_cont_lemmi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StripBUTTONs.ResumeLayout(False)
        Me.StripBUTTONs.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.ThirdPage.ResumeLayout(False)
        Me.SecondPage.ResumeLayout(False)
        Me.FirstPage.ResumeLayout(False)
        Me.FirstPage.PerformLayout()
        Me.MainTabs.ResumeLayout(False)
        Me.MainPanel.ResumeLayout(False)
        Me.CaptionPanel.ResumeLayout(False)
        Me.CaptionPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StripMENU As System.Windows.Forms.MenuStrip
    Friend WithEvents StripBUTTONs As System.Windows.Forms.ToolStrip
    Friend WithEvents InfoButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OptionsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HeadingsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents BigramsButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ActionButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RankingButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CaptionPanel As System.Windows.Forms.Panel
    ' Declared without WithEvents: ExportForm.vb's field _titleLabel already has the name WithEvents would give it.
    Friend TitleLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents OptionLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryLabel As System.Windows.Forms.Label
    Friend WithEvents VocabularyLabel As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents lbl_soggetto As System.Windows.Forms.Label
    Friend WithEvents lb_doc_semplici_txt As System.Windows.Forms.Label
    Friend WithEvents CategoryCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents mcb_word1 As System.Windows.Forms.ComboBox
    Friend WithEvents mcb_word2 As System.Windows.Forms.ComboBox
    Friend WithEvents mcb_sort1 As System.Windows.Forms.ComboBox
    Friend WithEvents ValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents pronuncia_group As System.Windows.Forms.TextBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents OptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents SummaryView As System.Windows.Forms.Panel
    Friend WithEvents ChartView As System.Windows.Forms.Panel
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents FirstPage As System.Windows.Forms.TabPage
    Friend WithEvents SecondPage As System.Windows.Forms.TabPage
    Friend WithEvents ThirdPage As System.Windows.Forms.TabPage
    Friend WithEvents ResultGrid As System.Windows.Forms.DataGridView
    Friend WithEvents dgv_cont_tabellare As System.Windows.Forms.DataGridView
    Friend WithEvents SummaryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents d_grid_1 As System.Windows.Forms.DataGridView
    Friend WithEvents d_grid_2 As System.Windows.Forms.DataGridView
    Friend WithEvents dgv_contextualizz As System.Windows.Forms.DataGridView
    Friend WithEvents dgv_cont_sintetica As System.Windows.Forms.DataGridView
    Friend WithEvents DetailGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ma_grid As System.Windows.Forms.DataGridView
    Friend WithEvents WordGrid As System.Windows.Forms.DataGridView
    Friend WithEvents WordStatsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ClusterGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ClusterStatsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents d_grid_3 As System.Windows.Forms.DataGridView
    Friend WithEvents d_grid_4 As System.Windows.Forms.DataGridView
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents dgv_cont_xls_semplice As System.Windows.Forms.DataGridView
    Friend WithEvents dgv_cont_lemmi As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView8 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView6 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView7 As System.Windows.Forms.DataGridView
    Friend WithEvents ResultTabs As System.Windows.Forms.TabControl
    Friend WithEvents ViewTabControl As System.Windows.Forms.TabControl
    Friend WithEvents mtb_main As System.Windows.Forms.TabControl
    Friend WithEvents tb_contextualizz As System.Windows.Forms.TabControl
    Friend WithEvents SecondTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ThirdTabPage As System.Windows.Forms.TabPage
End Class

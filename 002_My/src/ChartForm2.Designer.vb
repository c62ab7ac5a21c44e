Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Windows Form Designer
    'può essere modificata in Windows Form Designer.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChartForm2))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SecondaryButton2 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.PrimaryButton = New System.Windows.Forms.Button()
        Me.PrimaryButton2 = New System.Windows.Forms.Button()
        Me.MainContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.GalleryPanel = New Nevron.UI.WinForm.Controls.NGalleryPanel()
        Me.StyleGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.SizeGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.ColorGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.RecentGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.DefaultGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.FontGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.SpacingGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.LayoutGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.ShadingGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.AlignGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.BorderGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.PreviewGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.EffectGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.ThemeGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.TemplateGalleryItem = New Nevron.UI.WinForm.Controls.NGalleryItem()
        Me.PreviewPicture = New System.Windows.Forms.PictureBox()
        Me.GraphControl = New Gigasoft.ProEssentials.Pego()
        Me.ChartControl = New Gigasoft.ProEssentials.Pe3do()
        Me.GraphSheet = New Gigasoft.ProEssentials.Pesgo()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me._components)
        Me.Button14 = New System.Windows.Forms.Button()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.SecondaryButton = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.TertiaryButton = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SelectionCombo = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me._components)
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.NavigateButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.GridViewRadio = New System.Windows.Forms.RadioButton()
        Me.ListViewRadio = New System.Windows.Forms.RadioButton()
        Me.FilterComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.PepcoControl = New Gigasoft.ProEssentials.Pepco()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GalleryContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.IconPicture = New System.Windows.Forms.PictureBox()
        Me.LogoPicture = New System.Windows.Forms.PictureBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SubtitleLabel = New System.Windows.Forms.Label()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.BodyPanel = New System.Windows.Forms.Panel()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.BoldButton = New System.Windows.Forms.ToolStripButton()
        Me.RefreshButton = New System.Windows.Forms.ToolStripButton()
        Me.InsertSplitButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.AlignMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StyleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.ActionButton = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.ChartGeneratorButton = New System.Windows.Forms.Button()
        Me.DataDialogButton = New System.Windows.Forms.Button()
        Me.ExportMatrixButton = New System.Windows.Forms.Button()
        Me.FilteredTextsButton = New System.Windows.Forms.Button()
        Me.hue = New System.Windows.Forms.Button()
        Me.LanguageAnalysisButton = New System.Windows.Forms.Button()
        Me.LanguageButton = New System.Windows.Forms.Button()
        Me.LemmaButton = New System.Windows.Forms.Button()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.ProfileButton = New System.Windows.Forms.Button()
        Me.ReportButton = New System.Windows.Forms.Button()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.SelectButton = New System.Windows.Forms.Button()
        Me.StepButton = New System.Windows.Forms.Button()
        Me.StopButton = New System.Windows.Forms.Button()
        Me.TableButton = New System.Windows.Forms.Button()
        Me.ToolCommandButton = New System.Windows.Forms.Button()
        Me.ViewButton = New System.Windows.Forms.Button()
        Me.CooccurrenceButton = New System.Windows.Forms.Button()
        Me.PositionalButton = New System.Windows.Forms.Button()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.HelpTopicButton = New System.Windows.Forms.Button()
        Me.AnalysisCombo = New System.Windows.Forms.ComboBox()
        Me.AnalysisUnitCombo = New System.Windows.Forms.ComboBox()
        Me.AxisYCombo = New System.Windows.Forms.ComboBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.ExportCombo = New System.Windows.Forms.ComboBox()
        Me.FilterCombo1 = New System.Windows.Forms.ComboBox()
        Me.FilterCombo2 = New System.Windows.Forms.ComboBox()
        Me.GroupCombo = New System.Windows.Forms.ComboBox()
        Me.LevelComboBox = New System.Windows.Forms.ComboBox()
        Me.OutputComboBox = New System.Windows.Forms.ComboBox()
        Me.ViewComboBox = New System.Windows.Forms.ComboBox()
        Me.ViewModeComboBox = New System.Windows.Forms.ComboBox()
        Me.YComboBox = New System.Windows.Forms.ComboBox()
        Me.LimitBox = New System.Windows.Forms.TextBox()
        Me.txtOutVr_Al = New System.Windows.Forms.TextBox()
        Me.ChartViewRadio = New System.Windows.Forms.RadioButton()
        Me.DocumentsRadio = New System.Windows.Forms.RadioButton()
        Me.TableViewRadio = New System.Windows.Forms.RadioButton()
        Me.UnitRadio = New System.Windows.Forms.RadioButton()
        Me.VariablesRadio = New System.Windows.Forms.RadioButton()
        Me.CagesCheckBox = New System.Windows.Forms.CheckBox()
        Me.ColumnNamesCheckBox = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.ViewTitle = New System.Windows.Forms.Label()
        Me.WaitLabel = New System.Windows.Forms.Label()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.OptionsPanel = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pnlParameters = New System.Windows.Forms.Panel()
        Me.ResultsPanel = New System.Windows.Forms.Panel()
        Me.WaitPanel = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.MainContextMenu.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        CType(Me.GalleryPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PreviewPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GalleryContextMenu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        CType(Me.IconPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BodyPanel.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        Me.MainToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(11, 338)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(193, 25)
        Me.Button1.TabIndex = 52
        Me.Button1.Text = "Advanced Stop List"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Location = New System.Drawing.Point(11, 309)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(193, 25)
        Me.Button2.TabIndex = 51
        Me.Button2.Text = "Lancaster Stemming "
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.Control
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Location = New System.Drawing.Point(11, 279)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button3.Size = New System.Drawing.Size(193, 25)
        Me.Button3.TabIndex = 50
        Me.Button3.Text = "Merges Functional Words"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.SystemColors.Control
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button4.Location = New System.Drawing.Point(11, 249)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button4.Size = New System.Drawing.Size(193, 25)
        Me.Button4.TabIndex = 49
        Me.Button4.Text = "Dis-Merges Functional Words"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.SecondaryButton2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.Button9)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(7, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(223, 373)
        Me.GroupBox1.TabIndex = 69
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "W. Analysis"
        '
        'SecondaryButton2
        '
        Me.SecondaryButton2.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryButton2.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondaryButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SecondaryButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SecondaryButton2.Location = New System.Drawing.Point(11, 21)
        Me.SecondaryButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.SecondaryButton2.Name = "SecondaryButton2"
        Me.SecondaryButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryButton2.Size = New System.Drawing.Size(193, 25)
        Me.SecondaryButton2.TabIndex = 99
        Me.SecondaryButton2.Text = ""
        Me.SecondaryButton2.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.SystemColors.Control
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button5.Image = Resources2.ResourceBitmap47
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(11, 161)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button5.Size = New System.Drawing.Size(193, 27)
        Me.Button5.TabIndex = 48
        Me.Button5.Text = ""
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.SystemColors.Control
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button6.Location = New System.Drawing.Point(11, 133)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button6.Size = New System.Drawing.Size(193, 25)
        Me.Button6.TabIndex = 47
        Me.Button6.Text = ""
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.Control
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button7.Location = New System.Drawing.Point(11, 103)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button7.Size = New System.Drawing.Size(193, 25)
        Me.Button7.TabIndex = 46
        Me.Button7.Text = ""
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.Location = New System.Drawing.Point(11, 76)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button8.Size = New System.Drawing.Size(193, 25)
        Me.Button8.TabIndex = 45
        Me.Button8.Text = ""
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.SystemColors.Control
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button9.Location = New System.Drawing.Point(11, 48)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button9.Size = New System.Drawing.Size(193, 25)
        Me.Button9.TabIndex = 44
        Me.Button9.Text = ""
        Me.Button9.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(11, 191)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(192, 50)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = ""
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ComboBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox1.Location = New System.Drawing.Point(9, 17)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox1.Size = New System.Drawing.Size(171, 25)
        Me.ComboBox1.TabIndex = 17
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(5, 806)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(1053, 14)
        Me.TextBox1.TabIndex = 76
        Me.TextBox1.Text = ""
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.SystemColors.Control
        Me.Button10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button10.Location = New System.Drawing.Point(8, 683)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button10.Size = New System.Drawing.Size(223, 25)
        Me.Button10.TabIndex = 82
        Me.Button10.Text = "Document Summarization"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox2.Location = New System.Drawing.Point(248, 11)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox2.Size = New System.Drawing.Size(53, 25)
        Me.ComboBox2.TabIndex = 80
        Me.ToolTip1.SetToolTip(Me.ComboBox2, "")
        Me.ComboBox2.Visible = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.Location = New System.Drawing.Point(179, 1)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button11.Size = New System.Drawing.Size(49, 46)
        Me.Button11.TabIndex = 71
        Me.Button11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button11, "")
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(119, 1)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = "Button12"
        Me.Button12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button12.Size = New System.Drawing.Size(49, 46)
        Me.Button12.TabIndex = 72
        Me.Button12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Button12, "")
        Me.Button12.UseVisualStyleBackColor = False
        '
        'PrimaryButton
        '
        Me.PrimaryButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PrimaryButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrimaryButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryButton.Image = CType(resources.GetObject("PrimaryButton.Image"), System.Drawing.Image)
        Me.PrimaryButton.Location = New System.Drawing.Point(3, 1)
        Me.PrimaryButton.Margin = New System.Windows.Forms.Padding(4)
        Me.PrimaryButton.Name = "PrimaryButton"
        Me.PrimaryButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryButton.Size = New System.Drawing.Size(49, 46)
        Me.PrimaryButton.TabIndex = 73
        Me.PrimaryButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PrimaryButton, "")
        Me.PrimaryButton.UseVisualStyleBackColor = False
        '
        'PrimaryButton2
        '
        Me.PrimaryButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PrimaryButton2.ContextMenuStrip = Me.MainContextMenu
        Me.PrimaryButton2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrimaryButton2.Enabled = False
        Me.PrimaryButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryButton2.Image = CType(resources.GetObject("PrimaryButton2.Image"), System.Drawing.Image)
        Me.PrimaryButton2.Location = New System.Drawing.Point(61, 1)
        Me.PrimaryButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.PrimaryButton2.Name = "PrimaryButton2"
        Me.PrimaryButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryButton2.Size = New System.Drawing.Size(49, 46)
        Me.PrimaryButton2.TabIndex = 76
        Me.PrimaryButton2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PrimaryButton2, "")
        Me.PrimaryButton2.UseVisualStyleBackColor = False
        '
        'MainContextMenu
        '
        Me.MainContextMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMenuItem, Me.SaveMenuItem})
        Me.MainContextMenu.Name = "MainContextMenu"
        Me.MainContextMenu.Size = New System.Drawing.Size(247, 52)
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "OpenMenuItem"
        Me.OpenMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.OpenMenuItem.Text = "Import Keywords"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Name = "SaveMenuItem"
        Me.SaveMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.SaveMenuItem.Text = "Export Selected Cell"
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.GalleryPanel)
        Me.ContentPanel.Location = New System.Drawing.Point(1075, 33)
        Me.ContentPanel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Size = New System.Drawing.Size(163, 711)
        Me.ContentPanel.TabIndex = 123
        Me.ToolTip1.SetToolTip(Me.ContentPanel, "")
        '
        'GalleryPanel
        '
        Me.GalleryPanel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GalleryPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GalleryPanel.ItemLayout = Nevron.UI.WinForm.Controls.GalleryPanelLayout.SingleColumn
        Me.GalleryPanel.Items.AddRange(New Nevron.UI.WinForm.Controls.NGalleryItem() {Me.StyleGalleryItem, Me.SizeGalleryItem, Me.ColorGalleryItem, Me.RecentGalleryItem, Me.DefaultGalleryItem, Me.FontGalleryItem, Me.SpacingGalleryItem, Me.LayoutGalleryItem, Me.ShadingGalleryItem, Me.AlignGalleryItem, Me.BorderGalleryItem, Me.PreviewGalleryItem, Me.EffectGalleryItem, Me.ThemeGalleryItem, Me.TemplateGalleryItem})
        Me.GalleryPanel.ItemSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GalleryPanel.Location = New System.Drawing.Point(0, 0)
        Me.GalleryPanel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GalleryPanel.Name = "GalleryPanel"
        Me.GalleryPanel.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Blue
        Me.GalleryPanel.Size = New System.Drawing.Size(163, 711)
        Me.GalleryPanel.TabIndex = 0
        Me.GalleryPanel.Text = "GalleryPanel"
        Me.GalleryPanel.TooltipInfo.InitialDelay = 10
        Me.GalleryPanel.VScrollVisibility = Nevron.UI.ScrollVisibility.AsNeeded
        '
        'StyleGalleryItem
        '
        Me.StyleGalleryItem.Label.Image = CType(resources.GetObject("StyleGalleryItem.Label.Image"), System.Drawing.Image)
        Me.StyleGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.StyleGalleryItem.Label.ImageTextRelation = Nevron.UI.ImageTextRelation.Inset
        Me.StyleGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        Me.StyleGalleryItem.Label.TooltipText = ""
        '
        'SizeGalleryItem
        '
        Me.SizeGalleryItem.Label.Image = CType(resources.GetObject("SizeGalleryItem.Label.Image"), System.Drawing.Image)
        Me.SizeGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.SizeGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        '
        'ColorGalleryItem
        '
        Me.ColorGalleryItem.Label.Image = CType(resources.GetObject("ColorGalleryItem.Label.Image"), System.Drawing.Image)
        Me.ColorGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.ColorGalleryItem.Label.ImageTextRelation = Nevron.UI.ImageTextRelation.Inset
        Me.ColorGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        '
        'RecentGalleryItem
        '
        Me.RecentGalleryItem.Label.Image = Resources2.ResourceBitmap75
        Me.RecentGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.RecentGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        '
        'DefaultGalleryItem
        '
        Me.DefaultGalleryItem.Label.Image = CType(resources.GetObject("DefaultGalleryItem.Label.Image"), System.Drawing.Image)
        Me.DefaultGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.DefaultGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        '
        'FontGalleryItem
        '
        Me.FontGalleryItem.Label.Image = CType(resources.GetObject("FontGalleryItem.Label.Image"), System.Drawing.Image)
        Me.FontGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.FontGalleryItem.Label.ImageTextRelation = Nevron.UI.ImageTextRelation.Inset
        Me.FontGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        '
        'SpacingGalleryItem
        '
        Me.SpacingGalleryItem.Label.Image = CType(resources.GetObject("SpacingGalleryItem.Label.Image"), System.Drawing.Image)
        Me.SpacingGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.SpacingGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        '
        'LayoutGalleryItem
        '
        Me.LayoutGalleryItem.Label.Image = CType(resources.GetObject("LayoutGalleryItem.Label.Image"), System.Drawing.Image)
        Me.LayoutGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.LayoutGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        '
        'ShadingGalleryItem
        '
        Me.ShadingGalleryItem.Label.Image = CType(resources.GetObject("ShadingGalleryItem.Label.Image"), System.Drawing.Image)
        Me.ShadingGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.ShadingGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        '
        'AlignGalleryItem
        '
        Me.AlignGalleryItem.Label.Image = CType(resources.GetObject("AlignGalleryItem.Label.Image"), System.Drawing.Image)
        Me.AlignGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.AlignGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        '
        'BorderGalleryItem
        '
        Me.BorderGalleryItem.Label.Image = CType(resources.GetObject("BorderGalleryItem.Label.Image"), System.Drawing.Image)
        Me.BorderGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.BorderGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        '
        'PreviewGalleryItem
        '
        Me.PreviewGalleryItem.Label.Image = CType(resources.GetObject("PreviewGalleryItem.Label.Image"), System.Drawing.Image)
        Me.PreviewGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.PreviewGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        '
        'EffectGalleryItem
        '
        Me.EffectGalleryItem.Label.Image = CType(resources.GetObject("EffectGalleryItem.Label.Image"), System.Drawing.Image)
        Me.EffectGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.EffectGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        '
        'ThemeGalleryItem
        '
        Me.ThemeGalleryItem.Label.Image = CType(resources.GetObject("ThemeGalleryItem.Label.Image"), System.Drawing.Image)
        Me.ThemeGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.ThemeGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        '
        'TemplateGalleryItem
        '
        Me.TemplateGalleryItem.Label.Image = CType(resources.GetObject("TemplateGalleryItem.Label.Image"), System.Drawing.Image)
        Me.TemplateGalleryItem.Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.TemplateGalleryItem.Label.Padding = New Nevron.UI.NPadding(4.0!)
        '
        'PreviewPicture
        '
        Me.PreviewPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PreviewPicture.Image = Resources2.ResourceBitmap14
        Me.PreviewPicture.Location = New System.Drawing.Point(1295, 287)
        Me.PreviewPicture.Margin = New System.Windows.Forms.Padding(4)
        Me.PreviewPicture.Name = "PreviewPicture"
        Me.PreviewPicture.Size = New System.Drawing.Size(21, 20)
        Me.PreviewPicture.TabIndex = 127
        Me.PreviewPicture.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PreviewPicture, "")
        '
        'GraphControl
        '
        Me.GraphControl.Location = New System.Drawing.Point(8, 6)
        Me.GraphControl.Margin = New System.Windows.Forms.Padding(4)
        Me.GraphControl.Name = "GraphControl"
        Me.GraphControl.Size = New System.Drawing.Size(796, 620)
        Me.GraphControl.TabIndex = 89
        Me.GraphControl.Text = "GraphControl"
        '
        'ChartControl
        '
        Me.ChartControl.Location = New System.Drawing.Point(8, 6)
        Me.ChartControl.Margin = New System.Windows.Forms.Padding(4)
        Me.ChartControl.Name = "ChartControl"
        Me.ChartControl.Size = New System.Drawing.Size(796, 620)
        Me.ChartControl.TabIndex = 88
        Me.ChartControl.Text = "ChartControl"
        '
        'GraphSheet
        '
        Me.GraphSheet.Location = New System.Drawing.Point(8, 6)
        Me.GraphSheet.Margin = New System.Windows.Forms.Padding(4)
        Me.GraphSheet.Name = "GraphSheet"
        Me.GraphSheet.Size = New System.Drawing.Size(796, 620)
        Me.GraphSheet.TabIndex = 87
        Me.GraphSheet.Text = "GraphSheet"
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.SystemColors.Control
        Me.Button13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button13.Enabled = False
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button13.Location = New System.Drawing.Point(8, 752)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4)
        Me.Button13.Name = "Button13"
        Me.Button13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button13.Size = New System.Drawing.Size(223, 25)
        Me.Button13.TabIndex = 84
        Me.Button13.Text = "Related Themes For Concept"
        Me.Button13.UseVisualStyleBackColor = False
        Me.Button13.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.SystemColors.Control
        Me.Button14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button14.Enabled = False
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button14.Location = New System.Drawing.Point(8, 784)
        Me.Button14.Margin = New System.Windows.Forms.Padding(4)
        Me.Button14.Name = "Button14"
        Me.Button14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button14.Size = New System.Drawing.Size(223, 25)
        Me.Button14.TabIndex = 83
        Me.Button14.Text = "All Related Themes "
        Me.Button14.UseVisualStyleBackColor = False
        Me.Button14.Visible = False
        '
        'SecondaryButton
        '
        Me.SecondaryButton.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondaryButton.Enabled = False
        Me.SecondaryButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryButton.Location = New System.Drawing.Point(117, 114)
        Me.SecondaryButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SecondaryButton.Name = "SecondaryButton"
        Me.SecondaryButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryButton.Size = New System.Drawing.Size(89, 25)
        Me.SecondaryButton.TabIndex = 57
        Me.SecondaryButton.Text = "Apply"
        Me.SecondaryButton.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.SystemColors.Control
        Me.Button15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button15.Enabled = False
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button15.Location = New System.Drawing.Point(13, 114)
        Me.Button15.Margin = New System.Windows.Forms.Padding(4)
        Me.Button15.Name = "Button15"
        Me.Button15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button15.Size = New System.Drawing.Size(89, 25)
        Me.Button15.TabIndex = 56
        Me.Button15.Text = "Unit Conversion"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.SystemColors.Control
        Me.Button16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button16.Image = CType(resources.GetObject("Button16.Image"), System.Drawing.Image)
        Me.Button16.Location = New System.Drawing.Point(13, 74)
        Me.Button16.Margin = New System.Windows.Forms.Padding(4)
        Me.Button16.Name = "Button16"
        Me.Button16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button16.Size = New System.Drawing.Size(37, 34)
        Me.Button16.TabIndex = 39
        Me.Button16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button16.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RadioButton1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.White
        Me.RadioButton1.Location = New System.Drawing.Point(127, 18)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton1.Size = New System.Drawing.Size(93, 20)
        Me.RadioButton1.TabIndex = 38
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Change to Lower"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.White
        Me.RadioButton2.Location = New System.Drawing.Point(13, 18)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButton2.Size = New System.Drawing.Size(112, 20)
        Me.RadioButton2.TabIndex = 37
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Maintain Upper Case"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'TertiaryButton
        '
        Me.TertiaryButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TertiaryButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.TertiaryButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TertiaryButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TertiaryButton.Image = CType(resources.GetObject("TertiaryButton.Image"), System.Drawing.Image)
        Me.TertiaryButton.Location = New System.Drawing.Point(169, 74)
        Me.TertiaryButton.Margin = New System.Windows.Forms.Padding(4)
        Me.TertiaryButton.Name = "TertiaryButton"
        Me.TertiaryButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TertiaryButton.Size = New System.Drawing.Size(37, 34)
        Me.TertiaryButton.TabIndex = 36
        Me.TertiaryButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TertiaryButton.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button17.Enabled = False
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button17.Image = CType(resources.GetObject("Button17.Image"), System.Drawing.Image)
        Me.Button17.Location = New System.Drawing.Point(52, 74)
        Me.Button17.Margin = New System.Windows.Forms.Padding(4)
        Me.Button17.Name = "Button17"
        Me.Button17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button17.Size = New System.Drawing.Size(37, 34)
        Me.Button17.TabIndex = 35
        Me.Button17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button18.Enabled = False
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button18.Image = CType(resources.GetObject("Button18.Image"), System.Drawing.Image)
        Me.Button18.Location = New System.Drawing.Point(131, 74)
        Me.Button18.Margin = New System.Windows.Forms.Padding(4)
        Me.Button18.Name = "Button18"
        Me.Button18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button18.Size = New System.Drawing.Size(37, 34)
        Me.Button18.TabIndex = 34
        Me.Button18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button19.Image = CType(resources.GetObject("Button19.Image"), System.Drawing.Image)
        Me.Button19.Location = New System.Drawing.Point(91, 74)
        Me.Button19.Margin = New System.Windows.Forms.Padding(4)
        Me.Button19.Name = "Button19"
        Me.Button19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button19.Size = New System.Drawing.Size(37, 34)
        Me.Button19.TabIndex = 33
        Me.Button19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button19.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.SecondaryButton)
        Me.GroupBox3.Controls.Add(Me.Button15)
        Me.GroupBox3.Controls.Add(Me.Button16)
        Me.GroupBox3.Controls.Add(Me.RadioButton1)
        Me.GroupBox3.Controls.Add(Me.RadioButton2)
        Me.GroupBox3.Controls.Add(Me.TertiaryButton)
        Me.GroupBox3.Controls.Add(Me.Button17)
        Me.GroupBox3.Controls.Add(Me.Button18)
        Me.GroupBox3.Controls.Add(Me.Button19)
        Me.GroupBox3.Controls.Add(Me.SelectionCombo)
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(8, 841)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(223, 151)
        Me.GroupBox3.TabIndex = 81
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Window Size"
        Me.GroupBox3.Visible = False
        '
        'SelectionCombo
        '
        Me.SelectionCombo.BackColor = System.Drawing.SystemColors.Window
        Me.SelectionCombo.Cursor = System.Windows.Forms.Cursors.Default
        Me.SelectionCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SelectionCombo.Enabled = False
        Me.SelectionCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SelectionCombo.Location = New System.Drawing.Point(13, 42)
        Me.SelectionCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.SelectionCombo.Name = "SelectionCombo"
        Me.SelectionCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SelectionCombo.Size = New System.Drawing.Size(191, 21)
        Me.SelectionCombo.TabIndex = 32
        '
        'ComboBox3
        '
        Me.ComboBox3.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox3.Location = New System.Drawing.Point(15, 260)
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox3.Size = New System.Drawing.Size(192, 25)
        Me.ComboBox3.TabIndex = 29
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Interval = 250
        '
        'ComboBox4
        '
        Me.ComboBox4.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Enabled = False
        Me.ComboBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox4.Location = New System.Drawing.Point(15, 129)
        Me.ComboBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox4.Size = New System.Drawing.Size(192, 25)
        Me.ComboBox4.TabIndex = 30
        '
        'ComboBox5
        '
        Me.ComboBox5.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox5.Location = New System.Drawing.Point(15, 228)
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox5.Size = New System.Drawing.Size(132, 25)
        Me.ComboBox5.TabIndex = 20
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(1, 1)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(799, 619)
        Me.RichTextBox1.TabIndex = 67
        Me.RichTextBox1.Text = ""
        '
        'ComboBox6
        '
        Me.ComboBox6.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox6.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox6.Location = New System.Drawing.Point(15, 161)
        Me.ComboBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox6.Size = New System.Drawing.Size(191, 25)
        Me.ComboBox6.TabIndex = 18
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.NavigateButton)
        Me.GroupBox4.Controls.Add(Me.GridViewRadio)
        Me.GroupBox4.Controls.Add(Me.VariablesRadio)
        Me.GroupBox4.Controls.Add(Me.FilterComboBox)
        Me.GroupBox4.Controls.Add(Me.ComboBox4)
        Me.GroupBox4.Controls.Add(Me.ComboBox3)
        Me.GroupBox4.Controls.Add(Me.ComboBox5)
        Me.GroupBox4.Controls.Add(Me.ComboBox6)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(7, 380)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox4.Size = New System.Drawing.Size(223, 295)
        Me.GroupBox4.TabIndex = 68
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "W. Analysis"
        '
        'NavigateButton
        '
        Me.NavigateButton.Border.BaseColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(23, Byte), Integer))
        Me.NavigateButton.Border.Style = Nevron.UI.BorderStyle3D.Style2Lowered
        Me.NavigateButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Bold)
        Me.NavigateButton.Image = Resources2.ResourceBitmap06
        Me.NavigateButton.Location = New System.Drawing.Point(15, 194)
        Me.NavigateButton.Margin = New System.Windows.Forms.Padding(4)
        Me.NavigateButton.Name = "NavigateButton"
        Me.NavigateButton.Size = New System.Drawing.Size(193, 28)
        Me.NavigateButton.TabIndex = 104
        Me.NavigateButton.Text = "Settings"
        Me.NavigateButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.NavigateButton.UseVisualStyleBackColor = False
        '
        'GridViewRadio
        '
        Me.GridViewRadio.AutoSize = True
        Me.GridViewRadio.Checked = True
        Me.GridViewRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewRadio.Location = New System.Drawing.Point(11, 26)
        Me.GridViewRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.GridViewRadio.Name = "GridViewRadio"
        Me.GridViewRadio.Size = New System.Drawing.Size(171, 18)
        Me.GridViewRadio.TabIndex = 74
        Me.GridViewRadio.TabStop = True
        Me.GridViewRadio.Text = "Reduce Words to Lemmas"
        Me.GridViewRadio.UseVisualStyleBackColor = True
        '
        'ListViewRadio
        '
        Me.ListViewRadio.AutoSize = True
        Me.ListViewRadio.Enabled = False
        Me.ListViewRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold)
        Me.ListViewRadio.Location = New System.Drawing.Point(1365, 536)
        Me.ListViewRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.ListViewRadio.Name = "ListViewRadio"
        Me.ListViewRadio.Size = New System.Drawing.Size(170, 18)
        Me.ListViewRadio.TabIndex = 73
        Me.ListViewRadio.Text = "Reduce Words to Roots "
        Me.ListViewRadio.UseVisualStyleBackColor = True
        '
        'FilterComboBox
        '
        Me.FilterComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.FilterComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.FilterComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterComboBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FilterComboBox.Location = New System.Drawing.Point(152, 228)
        Me.FilterComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.FilterComboBox.Name = "FilterComboBox"
        Me.FilterComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FilterComboBox.Size = New System.Drawing.Size(53, 25)
        Me.FilterComboBox.TabIndex = 71
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox5.Controls.Add(Me.ComboBox7)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Location = New System.Drawing.Point(12, 68)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox5.Size = New System.Drawing.Size(76, 55)
        Me.GroupBox5.TabIndex = 41
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "W. Size By User"
        '
        'ComboBox7
        '
        Me.ComboBox7.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox7.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox7.Location = New System.Drawing.Point(9, 18)
        Me.ComboBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox7.Size = New System.Drawing.Size(53, 25)
        Me.ComboBox7.TabIndex = 40
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox6.Controls.Add(Me.ComboBox8)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        Me.GroupBox6.Location = New System.Drawing.Point(125, 68)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox6.Size = New System.Drawing.Size(76, 55)
        Me.GroupBox6.TabIndex = 43
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Font Color"
        '
        'ComboBox8
        '
        Me.ComboBox8.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox8.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox8.Location = New System.Drawing.Point(9, 18)
        Me.ComboBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox8.Size = New System.Drawing.Size(53, 25)
        Me.ComboBox8.TabIndex = 42
        '
        'PepcoControl
        '
        Me.PepcoControl.Location = New System.Drawing.Point(8, 6)
        Me.PepcoControl.Margin = New System.Windows.Forms.Padding(4)
        Me.PepcoControl.Name = "PepcoControl"
        Me.PepcoControl.Size = New System.Drawing.Size(796, 620)
        Me.PepcoControl.TabIndex = 90
        Me.PepcoControl.Text = "PepcoControl"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ContextMenuStrip = Me.GalleryContextMenu
        Me.DataGridView1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 51
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(819, 634)
        Me.DataGridView1.TabIndex = 91
        '
        'GalleryContextMenu
        '
        Me.GalleryContextMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.GalleryContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PasteMenuItem, Me.CutMenuItem, Me.CopyMenuItem, Me.DeleteMenuItem, Me.ExportMenuItem})
        Me.GalleryContextMenu.Name = "GalleryContextMenu"
        Me.GalleryContextMenu.Size = New System.Drawing.Size(332, 124)
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = "PasteMenuItem"
        Me.PasteMenuItem.Size = New System.Drawing.Size(331, 24)
        Me.PasteMenuItem.Text = "Export Keywords Table"
        '
        'CutMenuItem
        '
        Me.CutMenuItem.Name = "CutMenuItem"
        Me.CutMenuItem.Size = New System.Drawing.Size(331, 24)
        Me.CutMenuItem.Text = "Import Keywords"
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "CopyMenuItem"
        Me.CopyMenuItem.Size = New System.Drawing.Size(331, 24)
        Me.CopyMenuItem.Text = "Export Selected Cell"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = "DeleteMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(331, 24)
        Me.DeleteMenuItem.Text = "Export to Xml"
        '
        'ExportMenuItem
        '
        Me.ExportMenuItem.Name = "ExportMenuItem"
        Me.ExportMenuItem.Size = New System.Drawing.Size(331, 24)
        Me.ExportMenuItem.Text = "Summary Properties"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DataGridView1)
        Me.Panel1.Controls.Add(Me.RichTextBox1)
        Me.Panel1.Controls.Add(Me.PepcoControl)
        Me.Panel1.Controls.Add(Me.GraphControl)
        Me.Panel1.Controls.Add(Me.ChartControl)
        Me.Panel1.Controls.Add(Me.GraphSheet)
        Me.Panel1.Location = New System.Drawing.Point(248, 33)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(819, 634)
        Me.Panel1.TabIndex = 92
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.Add(Me.OptionsGroup)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 710)
        Me.HeaderPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.Size = New System.Drawing.Size(1604, 171)
        Me.HeaderPanel.TabIndex = 93
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Controls.Add(Me.VersionLabel)
        Me.OptionsGroup.Controls.Add(Me.IconPicture)
        Me.OptionsGroup.Controls.Add(Me.LogoPicture)
        Me.OptionsGroup.Controls.Add(Me.TitleLabel)
        Me.OptionsGroup.Controls.Add(Me.SubtitleLabel)
        Me.OptionsGroup.Controls.Add(Me.CaptionLabel)
        Me.OptionsGroup.Controls.Add(Me.HintLabel)
        Me.OptionsGroup.Controls.Add(Me.StatusLabel)
        Me.OptionsGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OptionsGroup.Location = New System.Drawing.Point(0, 0)
        Me.OptionsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup.Name = "OptionsGroup"
        Me.OptionsGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup.Size = New System.Drawing.Size(1604, 171)
        Me.OptionsGroup.TabIndex = 98
        Me.OptionsGroup.TabStop = False
        '
        'VersionLabel
        '
        Me.VersionLabel.BackColor = System.Drawing.Color.Transparent
        Me.VersionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.VersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionLabel.ForeColor = System.Drawing.Color.White
        Me.VersionLabel.Location = New System.Drawing.Point(45, 95)
        Me.VersionLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VersionLabel.Size = New System.Drawing.Size(164, 41)
        Me.VersionLabel.TabIndex = 87
        '
        'IconPicture
        '
        Me.IconPicture.Image = CType(resources.GetObject("IconPicture.Image"), System.Drawing.Image)
        Me.IconPicture.Location = New System.Drawing.Point(260, 23)
        Me.IconPicture.Margin = New System.Windows.Forms.Padding(4)
        Me.IconPicture.Name = "IconPicture"
        Me.IconPicture.Size = New System.Drawing.Size(135, 124)
        Me.IconPicture.TabIndex = 89
        Me.IconPicture.TabStop = False
        '
        'LogoPicture
        '
        Me.LogoPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.LogoPicture.Image = CType(resources.GetObject("LogoPicture.Image"), System.Drawing.Image)
        Me.LogoPicture.Location = New System.Drawing.Point(43, 46)
        Me.LogoPicture.Margin = New System.Windows.Forms.Padding(4)
        Me.LogoPicture.Name = "LogoPicture"
        Me.LogoPicture.Size = New System.Drawing.Size(173, 44)
        Me.LogoPicture.TabIndex = 88
        Me.LogoPicture.TabStop = False
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TitleLabel.Location = New System.Drawing.Point(420, 76)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(215, 21)
        Me.TitleLabel.TabIndex = 93
        Me.TitleLabel.Text = "Maintain Current Language"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.SubtitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SubtitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtitleLabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SubtitleLabel.Location = New System.Drawing.Point(879, 76)
        Me.SubtitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SubtitleLabel.Name = "SubtitleLabel"
        Me.SubtitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SubtitleLabel.Size = New System.Drawing.Size(215, 21)
        Me.SubtitleLabel.TabIndex = 91
        Me.SubtitleLabel.Text = "Correlations And Percentages"
        Me.SubtitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CaptionLabel
        '
        Me.CaptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.CaptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CaptionLabel.Location = New System.Drawing.Point(1101, 76)
        Me.CaptionLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptionLabel.Size = New System.Drawing.Size(215, 21)
        Me.CaptionLabel.TabIndex = 92
        Me.CaptionLabel.Text = "Term Grouping Option"
        Me.CaptionLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'HintLabel
        '
        Me.HintLabel.BackColor = System.Drawing.Color.Transparent
        Me.HintLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HintLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.HintLabel.Location = New System.Drawing.Point(1309, 76)
        Me.HintLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HintLabel.Size = New System.Drawing.Size(215, 21)
        Me.HintLabel.TabIndex = 94
        Me.HintLabel.Text = "Cases Grouping Option"
        Me.HintLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.StatusLabel.Location = New System.Drawing.Point(643, 76)
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(215, 21)
        Me.StatusLabel.TabIndex = 90
        Me.StatusLabel.Text = "Theme Contents"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BodyPanel
        '
        Me.BodyPanel.Controls.Add(Me.GroupBox1)
        Me.BodyPanel.Controls.Add(Me.Button10)
        Me.BodyPanel.Controls.Add(Me.GroupBox4)
        Me.BodyPanel.Location = New System.Drawing.Point(1, 33)
        Me.BodyPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.BodyPanel.Name = "BodyPanel"
        Me.BodyPanel.Size = New System.Drawing.Size(237, 711)
        Me.BodyPanel.TabIndex = 94
        '
        'FooterPanel
        '
        Me.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FooterPanel.Controls.Add(Me.PrimaryButton2)
        Me.FooterPanel.Controls.Add(Me.Button11)
        Me.FooterPanel.Controls.Add(Me.Button12)
        Me.FooterPanel.Controls.Add(Me.PrimaryButton)
        Me.FooterPanel.Location = New System.Drawing.Point(5, 841)
        Me.FooterPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.FooterPanel.Name = "FooterPanel"
        Me.FooterPanel.Size = New System.Drawing.Size(236, 58)
        Me.FooterPanel.TabIndex = 95
        '
        'MainToolStrip
        '
        Me.MainToolStrip.BackColor = System.Drawing.Color.White
        Me.MainToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BoldButton, Me.RefreshButton, Me.InsertSplitButton, Me.SearchTextBox})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "MainToolStrip"
        Me.MainToolStrip.Size = New System.Drawing.Size(1604, 63)
        Me.MainToolStrip.TabIndex = 122
        Me.MainToolStrip.Text = "MainToolStrip"
        '
        'BoldButton
        '
        Me.BoldButton.AutoSize = False
        Me.BoldButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BoldButton.Image = CType(resources.GetObject("BoldButton.Image"), System.Drawing.Image)
        Me.BoldButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BoldButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BoldButton.Name = "BoldButton"
        Me.BoldButton.Size = New System.Drawing.Size(60, 60)
        Me.BoldButton.Text = "Print"
        '
        'RefreshButton
        '
        Me.RefreshButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RefreshButton.Image = Resources2.ResourceBitmap69
        Me.RefreshButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Size = New System.Drawing.Size(29, 60)
        Me.RefreshButton.Text = "Export"
        '
        'InsertSplitButton
        '
        Me.InsertSplitButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlignMenuItem, Me.StyleMenuItem})
        Me.InsertSplitButton.Name = "InsertSplitButton"
        Me.InsertSplitButton.Size = New System.Drawing.Size(19, 60)
        Me.InsertSplitButton.Visible = False
        '
        'AlignMenuItem
        '
        Me.AlignMenuItem.Name = "AlignMenuItem"
        Me.AlignMenuItem.Size = New System.Drawing.Size(142, 26)
        Me.AlignMenuItem.Text = "Preview Email"
        '
        'StyleMenuItem
        '
        Me.StyleMenuItem.Name = "StyleMenuItem"
        Me.StyleMenuItem.Size = New System.Drawing.Size(142, 26)
        Me.StyleMenuItem.Text = "Send it"
        '
        'SearchTextBox
        '
        Me.SearchTextBox.BackColor = System.Drawing.Color.White
        Me.SearchTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SearchTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Bold)
        Me.SearchTextBox.Name = "SearchTextBox"
        Me.SearchTextBox.ReadOnly = True
        Me.SearchTextBox.Size = New System.Drawing.Size(1350, 63)
        Me.SearchTextBox.Text = "Pro2TextBoxRichText1"
        '
        'FooterLabel
        '
        Me.FooterLabel.AutoSize = True
        Me.FooterLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FooterLabel.Location = New System.Drawing.Point(1276, 320)
        Me.FooterLabel.Name = "FooterLabel"
        Me.FooterLabel.Size = New System.Drawing.Size(99, 16)
        Me.FooterLabel.TabIndex = 126
        Me.FooterLabel.Text = ""
        Me.FooterLabel.Visible = False
        '
        'ActionButton
        '
        Me.ActionButton.Location = New System.Drawing.Point(1245, 68)
        Me.ActionButton.Name = "ActionButton"
        Me.ActionButton.Size = New System.Drawing.Size(112, 22)
        Me.ActionButton.TabIndex = 128
        Me.ActionButton.Text = "ActionButton"
        Me.ActionButton.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(1245, 94)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(112, 22)
        Me.Button20.TabIndex = 129
        Me.Button20.Text = ""
        Me.Button20.UseVisualStyleBackColor = True
        '
        'ChartGeneratorButton
        '
        Me.ChartGeneratorButton.Location = New System.Drawing.Point(1245, 120)
        Me.ChartGeneratorButton.Name = "ChartGeneratorButton"
        Me.ChartGeneratorButton.Size = New System.Drawing.Size(112, 22)
        Me.ChartGeneratorButton.TabIndex = 130
        Me.ChartGeneratorButton.Text = "ChartGeneratorButton"
        Me.ChartGeneratorButton.UseVisualStyleBackColor = True
        '
        'DataDialogButton
        '
        Me.DataDialogButton.Location = New System.Drawing.Point(1245, 146)
        Me.DataDialogButton.Name = "DataDialogButton"
        Me.DataDialogButton.Size = New System.Drawing.Size(112, 22)
        Me.DataDialogButton.TabIndex = 131
        Me.DataDialogButton.Text = "DataDialogButton"
        Me.DataDialogButton.UseVisualStyleBackColor = True
        '
        'ExportMatrixButton
        '
        Me.ExportMatrixButton.Location = New System.Drawing.Point(1245, 172)
        Me.ExportMatrixButton.Name = "ExportMatrixButton"
        Me.ExportMatrixButton.Size = New System.Drawing.Size(112, 22)
        Me.ExportMatrixButton.TabIndex = 132
        Me.ExportMatrixButton.Text = "ExportMatrixButton"
        Me.ExportMatrixButton.UseVisualStyleBackColor = True
        '
        'FilteredTextsButton
        '
        Me.FilteredTextsButton.Location = New System.Drawing.Point(1245, 198)
        Me.FilteredTextsButton.Name = "FilteredTextsButton"
        Me.FilteredTextsButton.Size = New System.Drawing.Size(112, 22)
        Me.FilteredTextsButton.TabIndex = 133
        Me.FilteredTextsButton.Text = ""
        Me.FilteredTextsButton.UseVisualStyleBackColor = True
        '
        'hue
        '
        Me.hue.Location = New System.Drawing.Point(1245, 224)
        Me.hue.Name = "hue"
        Me.hue.Size = New System.Drawing.Size(112, 22)
        Me.hue.TabIndex = 134
        Me.hue.Text = "hue"
        Me.hue.UseVisualStyleBackColor = True
        '
        'LanguageAnalysisButton
        '
        Me.LanguageAnalysisButton.Location = New System.Drawing.Point(1245, 250)
        Me.LanguageAnalysisButton.Name = "LanguageAnalysisButton"
        Me.LanguageAnalysisButton.Size = New System.Drawing.Size(112, 22)
        Me.LanguageAnalysisButton.TabIndex = 135
        Me.LanguageAnalysisButton.Text = "LanguageAnalysisButton"
        Me.LanguageAnalysisButton.UseVisualStyleBackColor = True
        '
        'LanguageButton
        '
        Me.LanguageButton.Location = New System.Drawing.Point(1245, 328)
        Me.LanguageButton.Name = "LanguageButton"
        Me.LanguageButton.Size = New System.Drawing.Size(112, 22)
        Me.LanguageButton.TabIndex = 136
        Me.LanguageButton.Text = "LanguageButton"
        Me.LanguageButton.UseVisualStyleBackColor = True
        '
        'LemmaButton
        '
        Me.LemmaButton.Location = New System.Drawing.Point(1245, 354)
        Me.LemmaButton.Name = "LemmaButton"
        Me.LemmaButton.Size = New System.Drawing.Size(112, 22)
        Me.LemmaButton.TabIndex = 137
        Me.LemmaButton.Text = ""
        Me.LemmaButton.UseVisualStyleBackColor = True
        '
        'PrintButton
        '
        Me.PrintButton.Location = New System.Drawing.Point(1245, 380)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(112, 22)
        Me.PrintButton.TabIndex = 138
        Me.PrintButton.Text = "PrintButton"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'ProfileButton
        '
        Me.ProfileButton.Location = New System.Drawing.Point(1245, 406)
        Me.ProfileButton.Name = "ProfileButton"
        Me.ProfileButton.Size = New System.Drawing.Size(112, 22)
        Me.ProfileButton.TabIndex = 139
        Me.ProfileButton.Text = ""
        Me.ProfileButton.UseVisualStyleBackColor = True
        '
        'ReportButton
        '
        Me.ReportButton.Location = New System.Drawing.Point(1245, 432)
        Me.ReportButton.Name = "ReportButton"
        Me.ReportButton.Size = New System.Drawing.Size(112, 22)
        Me.ReportButton.TabIndex = 140
        Me.ReportButton.Text = "ReportButton"
        Me.ReportButton.UseVisualStyleBackColor = True
        '
        'RunButton
        '
        Me.RunButton.Location = New System.Drawing.Point(1245, 458)
        Me.RunButton.Name = "RunButton"
        Me.RunButton.Size = New System.Drawing.Size(112, 22)
        Me.RunButton.TabIndex = 141
        Me.RunButton.Text = "RunButton"
        Me.RunButton.UseVisualStyleBackColor = True
        '
        'SearchButton
        '
        Me.SearchButton.Location = New System.Drawing.Point(1245, 484)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(112, 22)
        Me.SearchButton.TabIndex = 142
        Me.SearchButton.Text = ""
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'SelectButton
        '
        Me.SelectButton.Location = New System.Drawing.Point(1245, 510)
        Me.SelectButton.Name = "SelectButton"
        Me.SelectButton.Size = New System.Drawing.Size(112, 22)
        Me.SelectButton.TabIndex = 143
        Me.SelectButton.Text = "SelectButton"
        Me.SelectButton.UseVisualStyleBackColor = True
        '
        'StepButton
        '
        Me.StepButton.Location = New System.Drawing.Point(1245, 536)
        Me.StepButton.Name = "StepButton"
        Me.StepButton.Size = New System.Drawing.Size(112, 22)
        Me.StepButton.TabIndex = 144
        Me.StepButton.Text = ""
        Me.StepButton.UseVisualStyleBackColor = True
        '
        'StopButton
        '
        Me.StopButton.Location = New System.Drawing.Point(1245, 562)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(112, 22)
        Me.StopButton.TabIndex = 145
        Me.StopButton.Text = "StopButton"
        Me.StopButton.UseVisualStyleBackColor = True
        '
        'TableButton
        '
        Me.TableButton.Location = New System.Drawing.Point(1245, 588)
        Me.TableButton.Name = "TableButton"
        Me.TableButton.Size = New System.Drawing.Size(112, 22)
        Me.TableButton.TabIndex = 146
        Me.TableButton.Text = "TableButton"
        Me.TableButton.UseVisualStyleBackColor = True
        '
        'ToolCommandButton
        '
        Me.ToolCommandButton.Location = New System.Drawing.Point(1245, 614)
        Me.ToolCommandButton.Name = "ToolCommandButton"
        Me.ToolCommandButton.Size = New System.Drawing.Size(112, 22)
        Me.ToolCommandButton.TabIndex = 147
        Me.ToolCommandButton.Text = ""
        Me.ToolCommandButton.UseVisualStyleBackColor = True
        '
        'ViewButton
        '
        Me.ViewButton.Location = New System.Drawing.Point(1245, 640)
        Me.ViewButton.Name = "ViewButton"
        Me.ViewButton.Size = New System.Drawing.Size(112, 22)
        Me.ViewButton.TabIndex = 148
        Me.ViewButton.Text = "ViewButton"
        Me.ViewButton.UseVisualStyleBackColor = True
        '
        'CooccurrenceButton
        '
        Me.CooccurrenceButton.Location = New System.Drawing.Point(1245, 692)
        Me.CooccurrenceButton.Name = "CooccurrenceButton"
        Me.CooccurrenceButton.Size = New System.Drawing.Size(112, 22)
        Me.CooccurrenceButton.TabIndex = 187
        Me.CooccurrenceButton.Text = "CooccurrenceButton"
        Me.CooccurrenceButton.UseVisualStyleBackColor = True
        '
        'PositionalButton
        '
        Me.PositionalButton.Location = New System.Drawing.Point(1245, 718)
        Me.PositionalButton.Name = "PositionalButton"
        Me.PositionalButton.Size = New System.Drawing.Size(112, 22)
        Me.PositionalButton.TabIndex = 188
        Me.PositionalButton.Text = "PositionalButton"
        Me.PositionalButton.UseVisualStyleBackColor = True
        '
        'ExportButton
        '
        Me.ExportButton.Location = New System.Drawing.Point(1245, 744)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Size = New System.Drawing.Size(112, 22)
        Me.ExportButton.TabIndex = 189
        Me.ExportButton.Text = "ExportButton"
        Me.ExportButton.UseVisualStyleBackColor = True
        '
        'HelpTopicButton
        '
        Me.HelpTopicButton.Location = New System.Drawing.Point(1245, 770)
        Me.HelpTopicButton.Name = "HelpTopicButton"
        Me.HelpTopicButton.Size = New System.Drawing.Size(112, 22)
        Me.HelpTopicButton.TabIndex = 190
        Me.HelpTopicButton.Text = "HelpTopicButton"
        Me.HelpTopicButton.UseVisualStyleBackColor = True
        '
        'AnalysisCombo
        '
        Me.AnalysisCombo.Location = New System.Drawing.Point(1245, 666)
        Me.AnalysisCombo.Name = "AnalysisCombo"
        Me.AnalysisCombo.Size = New System.Drawing.Size(112, 22)
        Me.AnalysisCombo.TabIndex = 149
        '
        'AnalysisUnitCombo
        '
        Me.AnalysisUnitCombo.Location = New System.Drawing.Point(1365, 68)
        Me.AnalysisUnitCombo.Name = "AnalysisUnitCombo"
        Me.AnalysisUnitCombo.Size = New System.Drawing.Size(112, 22)
        Me.AnalysisUnitCombo.TabIndex = 150
        '
        'AxisYCombo
        '
        Me.AxisYCombo.Location = New System.Drawing.Point(1365, 94)
        Me.AxisYCombo.Name = "AxisYCombo"
        Me.AxisYCombo.Size = New System.Drawing.Size(112, 22)
        Me.AxisYCombo.TabIndex = 151
        '
        'ComboBox9
        '
        Me.ComboBox9.Location = New System.Drawing.Point(1365, 120)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(112, 22)
        Me.ComboBox9.TabIndex = 152
        '
        'ExportCombo
        '
        Me.ExportCombo.Location = New System.Drawing.Point(1365, 146)
        Me.ExportCombo.Name = "ExportCombo"
        Me.ExportCombo.Size = New System.Drawing.Size(112, 22)
        Me.ExportCombo.TabIndex = 153
        '
        'FilterCombo1
        '
        Me.FilterCombo1.Location = New System.Drawing.Point(1365, 172)
        Me.FilterCombo1.Name = "FilterCombo1"
        Me.FilterCombo1.Size = New System.Drawing.Size(112, 22)
        Me.FilterCombo1.TabIndex = 154
        '
        'FilterCombo2
        '
        Me.FilterCombo2.Location = New System.Drawing.Point(1365, 198)
        Me.FilterCombo2.Name = "FilterCombo2"
        Me.FilterCombo2.Size = New System.Drawing.Size(112, 22)
        Me.FilterCombo2.TabIndex = 155
        '
        'GroupCombo
        '
        Me.GroupCombo.Location = New System.Drawing.Point(1365, 224)
        Me.GroupCombo.Name = "GroupCombo"
        Me.GroupCombo.Size = New System.Drawing.Size(112, 22)
        Me.GroupCombo.TabIndex = 156
        '
        'LevelComboBox
        '
        Me.LevelComboBox.Location = New System.Drawing.Point(1365, 250)
        Me.LevelComboBox.Name = "LevelComboBox"
        Me.LevelComboBox.Size = New System.Drawing.Size(112, 22)
        Me.LevelComboBox.TabIndex = 157
        '
        'OutputComboBox
        '
        Me.OutputComboBox.Location = New System.Drawing.Point(1365, 276)
        Me.OutputComboBox.Name = "OutputComboBox"
        Me.OutputComboBox.Size = New System.Drawing.Size(112, 22)
        Me.OutputComboBox.TabIndex = 158
        '
        'ViewComboBox
        '
        Me.ViewComboBox.Location = New System.Drawing.Point(1365, 302)
        Me.ViewComboBox.Name = "ViewComboBox"
        Me.ViewComboBox.Size = New System.Drawing.Size(112, 22)
        Me.ViewComboBox.TabIndex = 159
        '
        'ViewModeComboBox
        '
        Me.ViewModeComboBox.Location = New System.Drawing.Point(1365, 328)
        Me.ViewModeComboBox.Name = "ViewModeComboBox"
        Me.ViewModeComboBox.Size = New System.Drawing.Size(112, 22)
        Me.ViewModeComboBox.TabIndex = 160
        '
        'YComboBox
        '
        Me.YComboBox.Location = New System.Drawing.Point(1365, 354)
        Me.YComboBox.Name = "YComboBox"
        Me.YComboBox.Size = New System.Drawing.Size(112, 22)
        Me.YComboBox.TabIndex = 161
        '
        'LimitBox
        '
        Me.LimitBox.Location = New System.Drawing.Point(1365, 380)
        Me.LimitBox.Name = "LimitBox"
        Me.LimitBox.Size = New System.Drawing.Size(112, 22)
        Me.LimitBox.TabIndex = 162
        '
        'txtOutVr_Al
        '
        Me.txtOutVr_Al.Location = New System.Drawing.Point(1365, 406)
        Me.txtOutVr_Al.Name = "txtOutVr_Al"
        Me.txtOutVr_Al.Size = New System.Drawing.Size(112, 22)
        Me.txtOutVr_Al.TabIndex = 163
        '
        'ChartViewRadio
        '
        Me.ChartViewRadio.Location = New System.Drawing.Point(1365, 432)
        Me.ChartViewRadio.Name = "ChartViewRadio"
        Me.ChartViewRadio.Size = New System.Drawing.Size(112, 22)
        Me.ChartViewRadio.TabIndex = 164
        Me.ChartViewRadio.Text = "ChartViewRadio"
        '
        'DocumentsRadio
        '
        Me.DocumentsRadio.Location = New System.Drawing.Point(1365, 458)
        Me.DocumentsRadio.Name = "DocumentsRadio"
        Me.DocumentsRadio.Size = New System.Drawing.Size(112, 22)
        Me.DocumentsRadio.TabIndex = 165
        Me.DocumentsRadio.Text = ""
        '
        'TableViewRadio
        '
        Me.TableViewRadio.Location = New System.Drawing.Point(1365, 484)
        Me.TableViewRadio.Name = "TableViewRadio"
        Me.TableViewRadio.Size = New System.Drawing.Size(112, 22)
        Me.TableViewRadio.TabIndex = 166
        Me.TableViewRadio.Text = "TableViewRadio"
        '
        'UnitRadio
        '
        Me.UnitRadio.Location = New System.Drawing.Point(1365, 510)
        Me.UnitRadio.Name = "UnitRadio"
        Me.UnitRadio.Size = New System.Drawing.Size(112, 22)
        Me.UnitRadio.TabIndex = 167
        Me.UnitRadio.Text = ""
        '
        'VariablesRadio
        '
        Me.VariablesRadio.Location = New System.Drawing.Point(11, 47)
        Me.VariablesRadio.Name = "VariablesRadio"
        Me.VariablesRadio.Size = New System.Drawing.Size(112, 22)
        Me.VariablesRadio.TabIndex = 168
        Me.VariablesRadio.Text = "VariablesRadio"
        '
        'CagesCheckBox
        '
        Me.CagesCheckBox.Location = New System.Drawing.Point(1365, 562)
        Me.CagesCheckBox.Name = "CagesCheckBox"
        Me.CagesCheckBox.Size = New System.Drawing.Size(112, 22)
        Me.CagesCheckBox.TabIndex = 169
        Me.CagesCheckBox.Text = "CagesCheckBox"
        '
        'ColumnNamesCheckBox
        '
        Me.ColumnNamesCheckBox.Location = New System.Drawing.Point(1365, 588)
        Me.ColumnNamesCheckBox.Name = "ColumnNamesCheckBox"
        Me.ColumnNamesCheckBox.Size = New System.Drawing.Size(112, 22)
        Me.ColumnNamesCheckBox.TabIndex = 170
        Me.ColumnNamesCheckBox.Text = "ColumnNamesCheckBox"
        '
        'OptionCheckBox
        '
        Me.OptionCheckBox.Location = New System.Drawing.Point(1365, 614)
        Me.OptionCheckBox.Name = "OptionCheckBox"
        Me.OptionCheckBox.Size = New System.Drawing.Size(112, 22)
        Me.OptionCheckBox.TabIndex = 171
        Me.OptionCheckBox.Text = "OptionCheckBox"
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(1365, 640)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(112, 22)
        Me.InfoLabel.TabIndex = 172
        Me.InfoLabel.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(1365, 666)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 22)
        Me.Label1.TabIndex = 173
        Me.Label1.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(1485, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 22)
        Me.Label2.TabIndex = 174
        Me.Label2.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(1485, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 22)
        Me.Label3.TabIndex = 175
        Me.Label3.Text = "Label3"
        '
        'NotesLabel
        '
        Me.NotesLabel.Location = New System.Drawing.Point(1485, 120)
        Me.NotesLabel.Name = "NotesLabel"
        Me.NotesLabel.Size = New System.Drawing.Size(112, 22)
        Me.NotesLabel.TabIndex = 176
        Me.NotesLabel.Text = ""
        '
        'ViewTitle
        '
        Me.ViewTitle.Location = New System.Drawing.Point(1485, 146)
        Me.ViewTitle.Name = "ViewTitle"
        Me.ViewTitle.Size = New System.Drawing.Size(112, 22)
        Me.ViewTitle.TabIndex = 177
        Me.ViewTitle.Text = "ViewTitle"
        '
        'WaitLabel
        '
        Me.WaitLabel.Location = New System.Drawing.Point(1485, 172)
        Me.WaitLabel.Name = "WaitLabel"
        Me.WaitLabel.Size = New System.Drawing.Size(112, 22)
        Me.WaitLabel.TabIndex = 178
        Me.WaitLabel.Text = "WaitLabel"
        '
        'InfoPanel
        '
        Me.InfoPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InfoPanel.Location = New System.Drawing.Point(1485, 198)
        Me.InfoPanel.Name = "InfoPanel"
        Me.InfoPanel.Size = New System.Drawing.Size(112, 22)
        Me.InfoPanel.TabIndex = 179
        '
        'MainPanel
        '
        Me.MainPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MainPanel.Location = New System.Drawing.Point(1485, 224)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(112, 22)
        Me.MainPanel.TabIndex = 180
        '
        'OptionsPanel
        '
        Me.OptionsPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OptionsPanel.Location = New System.Drawing.Point(1485, 250)
        Me.OptionsPanel.Name = "OptionsPanel"
        Me.OptionsPanel.Size = New System.Drawing.Size(112, 22)
        Me.OptionsPanel.TabIndex = 181
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(1485, 276)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(112, 22)
        Me.Panel2.TabIndex = 182
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(1485, 302)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(112, 22)
        Me.Panel3.TabIndex = 183
        '
        'pnlParameters
        '
        Me.pnlParameters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlParameters.Location = New System.Drawing.Point(1485, 328)
        Me.pnlParameters.Name = "pnlParameters"
        Me.pnlParameters.Size = New System.Drawing.Size(112, 22)
        Me.pnlParameters.TabIndex = 184
        '
        'ResultsPanel
        '
        Me.ResultsPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ResultsPanel.Location = New System.Drawing.Point(1485, 354)
        Me.ResultsPanel.Name = "ResultsPanel"
        Me.ResultsPanel.Size = New System.Drawing.Size(112, 22)
        Me.ResultsPanel.TabIndex = 185
        '
        'WaitPanel
        '
        Me.WaitPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WaitPanel.Location = New System.Drawing.Point(1485, 380)
        Me.WaitPanel.Name = "WaitPanel"
        Me.WaitPanel.Size = New System.Drawing.Size(112, 22)
        Me.WaitPanel.TabIndex = 186
        '
        'ChartForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1604, 881)
        Me.Controls.Add(Me.PreviewPicture)
        Me.Controls.Add(Me.FooterLabel)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.BodyPanel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.ActionButton)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.ChartGeneratorButton)
        Me.Controls.Add(Me.DataDialogButton)
        Me.Controls.Add(Me.ExportMatrixButton)
        Me.Controls.Add(Me.FilteredTextsButton)
        Me.Controls.Add(Me.hue)
        Me.Controls.Add(Me.LanguageAnalysisButton)
        Me.Controls.Add(Me.LanguageButton)
        Me.Controls.Add(Me.LemmaButton)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.ProfileButton)
        Me.Controls.Add(Me.ReportButton)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.SelectButton)
        Me.Controls.Add(Me.StepButton)
        Me.Controls.Add(Me.StopButton)
        Me.Controls.Add(Me.TableButton)
        Me.Controls.Add(Me.ToolCommandButton)
        Me.Controls.Add(Me.ViewButton)
        Me.Controls.Add(Me.CooccurrenceButton)
        Me.Controls.Add(Me.PositionalButton)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.HelpTopicButton)
        Me.Controls.Add(Me.AnalysisCombo)
        Me.Controls.Add(Me.AnalysisUnitCombo)
        Me.Controls.Add(Me.AxisYCombo)
        Me.Controls.Add(Me.ComboBox9)
        Me.Controls.Add(Me.ExportCombo)
        Me.Controls.Add(Me.FilterCombo1)
        Me.Controls.Add(Me.FilterCombo2)
        Me.Controls.Add(Me.GroupCombo)
        Me.Controls.Add(Me.LevelComboBox)
        Me.Controls.Add(Me.OutputComboBox)
        Me.Controls.Add(Me.ViewComboBox)
        Me.Controls.Add(Me.ViewModeComboBox)
        Me.Controls.Add(Me.YComboBox)
        Me.Controls.Add(Me.LimitBox)
        Me.Controls.Add(Me.txtOutVr_Al)
        Me.Controls.Add(Me.ChartViewRadio)
        Me.Controls.Add(Me.DocumentsRadio)
        Me.Controls.Add(Me.TableViewRadio)
        Me.Controls.Add(Me.UnitRadio)
        Me.Controls.Add(Me.ListViewRadio)
        Me.Controls.Add(Me.CagesCheckBox)
        Me.Controls.Add(Me.ColumnNamesCheckBox)
        Me.Controls.Add(Me.OptionCheckBox)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NotesLabel)
        Me.Controls.Add(Me.ViewTitle)
        Me.Controls.Add(Me.WaitLabel)
        Me.Controls.Add(Me.InfoPanel)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.OptionsPanel)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.pnlParameters)
        Me.Controls.Add(Me.ResultsPanel)
        Me.Controls.Add(Me.WaitPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ChartForm2"
        Me.Text = "CMS - Corpus Documentation Reader"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.MainContextMenu.ResumeLayout(False)
        Me.ContentPanel.ResumeLayout(False)
        CType(Me.GalleryPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PreviewPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GalleryContextMenu.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        CType(Me.IconPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BodyPanel.ResumeLayout(False)
        Me.FooterPanel.ResumeLayout(False)
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

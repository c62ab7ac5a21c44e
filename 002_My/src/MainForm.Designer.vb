<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: the Windows Form Designer requires the following procedure
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me._toolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ResultGrid = New System.Windows.Forms.DataGridView()
        Me.GridMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportCsvItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportTextItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainGroup = New System.Windows.Forms.GroupBox()
        Me.HelpTopicButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.RightPanel = New System.Windows.Forms.Panel()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.TargetCombo = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.ProgressBar = New Nevron.UI.WinForm.Controls.NProgressBar()
        Me.ListLabel = New System.Windows.Forms.Label()
        Me.ResultList = New System.Windows.Forms.ListView()
        Me.TopLabel = New System.Windows.Forms.Label()
        Me.SourceGroup = New System.Windows.Forms.GroupBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.TextSourceRadio = New System.Windows.Forms.RadioButton()
        Me.PathLabel = New System.Windows.Forms.Label()
        Me.FileSourceRadio = New System.Windows.Forms.RadioButton()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.ScoreTrackBar = New Nevron.UI.WinForm.Controls.NTrackBar()
        Me.StatusBox = New System.Windows.Forms.TextBox()
        Me.ModeGroup = New System.Windows.Forms.GroupBox()
        Me.AlternateRadio = New System.Windows.Forms.RadioButton()
        Me.PrimaryRadio = New System.Windows.Forms.RadioButton()
        Me.DefaultRadio = New System.Windows.Forms.RadioButton()
        Me.CloseButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.StartButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.DictionaryLookup = New Nevron.UI.WinForm.Controls.NFileLookup()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.NoteLabel = New Nevron.UI.WinForm.Controls.NRichTextLabel()
        Me.EditMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResultGroup = New System.Windows.Forms.GroupBox()
        Me.InfoLabel = New Nevron.UI.WinForm.Controls.NRichTextLabel()
        Me.DocumentBox = New System.Windows.Forms.RichTextBox()
        Me.LeftGroup = New System.Windows.Forms.GroupBox()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.ClearButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.OpenButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridMenu.SuspendLayout()
        Me.MainGroup.SuspendLayout()
        Me.RightPanel.SuspendLayout()
        Me.SourceGroup.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        CType(Me.ScoreTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ModeGroup.SuspendLayout()
        CType(Me.NoteLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EditMenu.SuspendLayout()
        Me.ResultGroup.SuspendLayout()
        CType(Me.InfoLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LeftGroup.SuspendLayout()
        Me.BottomPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_toolTip
        '
        Me._toolTip.BackColor = System.Drawing.Color.LightSteelBlue
        '
        'ResultGrid
        '
        Me.ResultGrid.AllowUserToAddRows = False
        Me.ResultGrid.AllowUserToDeleteRows = False
        Me.ResultGrid.AllowUserToResizeRows = False
        Me.ResultGrid.BackgroundColor = System.Drawing.Color.White
        Me.ResultGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultGrid.ContextMenuStrip = Me.GridMenu
        Me.ResultGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.ResultGrid.EnableHeadersVisualStyles = False
        Me.ResultGrid.Location = New System.Drawing.Point(3, 20)
        Me.ResultGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.ResultGrid.MultiSelect = False
        Me.ResultGrid.Name = "DataGridView1"
        Me.ResultGrid.Size = New System.Drawing.Size(943, 181)
        Me.ResultGrid.TabIndex = 142
        '
        'GridMenu
        '
        Me.GridMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportCsvItem, Me.ExportTextItem})
        Me.GridMenu.Name = "ContextMenuStrip1"
        Me.GridMenu.Size = New System.Drawing.Size(247, 52)
        '
        'ExportCsvItem
        '
        Me.ExportCsvItem.Name = "ToolStripMenuItem1"
        Me.ExportCsvItem.Size = New System.Drawing.Size(246, 24)
        Me.ExportCsvItem.Text = "Save to Excel"
        '
        'ExportTextItem
        '
        Me.ExportTextItem.Name = "ToolStripMenuItem2"
        Me.ExportTextItem.Size = New System.Drawing.Size(246, 24)
        Me.ExportTextItem.Text = "Save Document-Terms matrix"
        '
        'MainGroup
        '
        Me.MainGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MainGroup.Controls.Add(Me.HelpTopicButton)
        Me.MainGroup.Controls.Add(Me.RightPanel)
        Me.MainGroup.Controls.Add(Me.SourceGroup)
        Me.MainGroup.Controls.Add(Me.OptionsGroup)
        Me.MainGroup.Controls.Add(Me.ModeGroup)
        Me.MainGroup.Controls.Add(Me.DefaultRadio)
        Me.MainGroup.Controls.Add(Me.CloseButton)
        Me.MainGroup.Controls.Add(Me.StartButton)
        Me.MainGroup.Controls.Add(Me.DictionaryLookup)
        Me.MainGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MainGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.MainGroup.ForeColor = System.Drawing.Color.Black
        Me.MainGroup.Location = New System.Drawing.Point(349, 10)
        Me.MainGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.MainGroup.Name = "GroupBox8"
        Me.MainGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.MainGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MainGroup.Size = New System.Drawing.Size(949, 433)
        Me.MainGroup.TabIndex = 95
        Me.MainGroup.TabStop = False
        Me.MainGroup.Text = "1.    Select the file of corpora "
        '
        'HelpTopicButton
        '
        Me.HelpTopicButton.Image = CType(resources.GetObject("NButton17.Image"), System.Drawing.Image)
        Me.HelpTopicButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpTopicButton.Location = New System.Drawing.Point(227, 392)
        Me.HelpTopicButton.Name = "NButton17"
        Me.HelpTopicButton.Size = New System.Drawing.Size(172, 25)
        Me.HelpTopicButton.TabIndex = 118
        Me.HelpTopicButton.Text = "NButton17"
        '
        'RightPanel
        '
        Me.RightPanel.Controls.Add(Me.HeaderLabel)
        Me.RightPanel.Controls.Add(Me.TargetCombo)
        Me.RightPanel.Controls.Add(Me.ProgressBar)
        Me.RightPanel.Controls.Add(Me.ListLabel)
        Me.RightPanel.Controls.Add(Me.ResultList)
        Me.RightPanel.Controls.Add(Me.TopLabel)
        Me.RightPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightPanel.Location = New System.Drawing.Point(632, 17)
        Me.RightPanel.Name = "Panel13"
        Me.RightPanel.Size = New System.Drawing.Size(317, 416)
        Me.RightPanel.TabIndex = 117
        '
        'HeaderLabel
        '
        Me.HeaderLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.HeaderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.HeaderLabel.Location = New System.Drawing.Point(23, 24)
        Me.HeaderLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HeaderLabel.Name = "Label41"
        Me.HeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLabel.Size = New System.Drawing.Size(274, 21)
        Me.HeaderLabel.TabIndex = 115
        Me.HeaderLabel.Text = "Select the document to be analysed "
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TargetCombo
        '
        Me.TargetCombo.ListProperties.CheckBoxDataMember = String.Empty
        Me.TargetCombo.ListProperties.DataSource = Nothing
        Me.TargetCombo.ListProperties.DisplayMember = String.Empty
        Me.TargetCombo.Location = New System.Drawing.Point(23, 52)
        Me.TargetCombo.Name = "NComboBox2"
        Me.TargetCombo.Size = New System.Drawing.Size(274, 30)
        Me.TargetCombo.TabIndex = 114
        '
        'ProgressBar
        '
        Me.ProgressBar.Border.Style = CType(6, Nevron.UI.BorderStyle3D)
        Me.ProgressBar.Enabled = False
        Me.ProgressBar.Location = New System.Drawing.Point(23, 380)
        Me.ProgressBar.Name = "NProgressBar1"
        Me.ProgressBar.Palette.Border = System.Drawing.SystemColors.ControlDarkDark
        Me.ProgressBar.Palette.Caption = System.Drawing.SystemColors.ControlDarkDark
        Me.ProgressBar.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(187, Byte), Integer))
        Me.ProgressBar.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(187, Byte), Integer))
        Me.ProgressBar.Palette.Control = System.Drawing.SystemColors.Control
        Me.ProgressBar.Palette.ControlBorder = System.Drawing.SystemColors.ControlDarkDark
        Me.ProgressBar.Palette.ControlDark = System.Drawing.SystemColors.Control
        Me.ProgressBar.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.ProgressBar.Palette.Highlight = System.Drawing.SystemColors.Highlight
        Me.ProgressBar.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.ProgressBar.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.ProgressBar.Palette.HighlightText = System.Drawing.SystemColors.HighlightText
        Me.ProgressBar.Palette.PressedDark = System.Drawing.SystemColors.Highlight
        Me.ProgressBar.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(187, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.ProgressBar.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.ProgressBar.Palette.UseThemes = False
        Me.ProgressBar.Palette.Window = System.Drawing.SystemColors.Window
        Me.ProgressBar.PaletteInheritance = Nevron.UI.WinForm.Controls.PaletteInheritance.None
        Me.ProgressBar.Properties.Segments = True
        Me.ProgressBar.Properties.ShowText = True
        Me.ProgressBar.Properties.Text = "Computing activity"
        Me.ProgressBar.Size = New System.Drawing.Size(274, 24)
        Me.ProgressBar.TabIndex = 113
        Me.ProgressBar.Text = "NProgressBar1"
        Me.ProgressBar.Visible = False
        '
        'ListLabel
        '
        Me.ListLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ListLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListLabel.ForeColor = System.Drawing.Color.Black
        Me.ListLabel.Location = New System.Drawing.Point(23, 84)
        Me.ListLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ListLabel.Name = "Label39"
        Me.ListLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListLabel.Size = New System.Drawing.Size(274, 21)
        Me.ListLabel.TabIndex = 111
        Me.ListLabel.Text = "Select the target word " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ListLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ResultList
        '
        Me.ResultList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ResultList.BackColor = System.Drawing.SystemColors.Window
        Me.ResultList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ResultList.FullRowSelect = True
        Me.ResultList.LabelEdit = True
        Me.ResultList.Location = New System.Drawing.Point(23, 110)
        Me.ResultList.Margin = New System.Windows.Forms.Padding(4)
        Me.ResultList.MultiSelect = False
        Me.ResultList.Name = "ListView1"
        Me.ResultList.Size = New System.Drawing.Size(274, 253)
        Me.ResultList.TabIndex = 110
        Me.ResultList.UseCompatibleStateImageBehavior = False
        Me.ResultList.View = System.Windows.Forms.View.List
        '
        'TopLabel
        '
        Me.TopLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TopLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TopLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopLabel.ForeColor = System.Drawing.Color.Black
        Me.TopLabel.Location = New System.Drawing.Point(23, 6)
        Me.TopLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TopLabel.Name = "Label38"
        Me.TopLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TopLabel.Size = New System.Drawing.Size(274, 21)
        Me.TopLabel.TabIndex = 112
        Me.TopLabel.Text = "Select a source of text"
        Me.TopLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SourceGroup
        '
        Me.SourceGroup.Controls.Add(Me.TitleLabel)
        Me.SourceGroup.Controls.Add(Me.TextSourceRadio)
        Me.SourceGroup.Controls.Add(Me.PathLabel)
        Me.SourceGroup.Controls.Add(Me.FileSourceRadio)
        Me.SourceGroup.Location = New System.Drawing.Point(17, 36)
        Me.SourceGroup.Name = "GroupBox9"
        Me.SourceGroup.Size = New System.Drawing.Size(595, 160)
        Me.SourceGroup.TabIndex = 116
        Me.SourceGroup.TabStop = False
        Me.SourceGroup.Text = "Search target"
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Black
        Me.TitleLabel.Location = New System.Drawing.Point(28, 118)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(377, 21)
        Me.TitleLabel.TabIndex = 117
        Me.TitleLabel.Text = EnvironmentProbe.dgh(-354204464)
        '
        'TextSourceRadio
        '
        Me.TextSourceRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TextSourceRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextSourceRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextSourceRadio.Location = New System.Drawing.Point(7, 93)
        Me.TextSourceRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.TextSourceRadio.Name = "RadioButton29"
        Me.TextSourceRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextSourceRadio.Size = New System.Drawing.Size(581, 21)
        Me.TextSourceRadio.TabIndex = 116
        Me.TextSourceRadio.Text = "(4) the enabling of a partnership"
        Me.TextSourceRadio.UseVisualStyleBackColor = False
        '
        'PathLabel
        '
        Me.PathLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PathLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.PathLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PathLabel.ForeColor = System.Drawing.Color.Black
        Me.PathLabel.Location = New System.Drawing.Point(28, 49)
        Me.PathLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PathLabel.Name = "PathLabel"
        Me.PathLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PathLabel.Size = New System.Drawing.Size(377, 21)
        Me.PathLabel.TabIndex = 115
        Me.PathLabel.Text = EnvironmentProbe.dgh(-354204607)
        '
        'FileSourceRadio
        '
        Me.FileSourceRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FileSourceRadio.Checked = True
        Me.FileSourceRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.FileSourceRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FileSourceRadio.Location = New System.Drawing.Point(7, 24)
        Me.FileSourceRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.FileSourceRadio.Name = "FileSourceRadio"
        Me.FileSourceRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FileSourceRadio.Size = New System.Drawing.Size(491, 21)
        Me.FileSourceRadio.TabIndex = 114
        Me.FileSourceRadio.TabStop = True
        Me.FileSourceRadio.Text = EnvironmentProbe.dgh(-354204569)
        Me.FileSourceRadio.UseVisualStyleBackColor = False
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Controls.Add(Me.CountLabel)
        Me.OptionsGroup.Controls.Add(Me.ScoreTrackBar)
        Me.OptionsGroup.Controls.Add(Me.StatusBox)
        Me.OptionsGroup.Location = New System.Drawing.Point(17, 275)
        Me.OptionsGroup.Name = "GroupBox2"
        Me.OptionsGroup.Size = New System.Drawing.Size(595, 100)
        Me.OptionsGroup.TabIndex = 116
        Me.OptionsGroup.TabStop = False
        '
        'CountLabel
        '
        Me.CountLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CountLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CountLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountLabel.ForeColor = System.Drawing.Color.Black
        Me.CountLabel.Location = New System.Drawing.Point(8, 23)
        Me.CountLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CountLabel.Name = "Label32"
        Me.CountLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountLabel.Size = New System.Drawing.Size(206, 21)
        Me.CountLabel.TabIndex = 121
        Me.CountLabel.Text = "Document attribution "
        Me.CountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ScoreTrackBar
        '
        Me.ScoreTrackBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ScoreTrackBar.Location = New System.Drawing.Point(3, 59)
        Me.ScoreTrackBar.Name = "NTrackBar1"
        Me.ScoreTrackBar.Size = New System.Drawing.Size(589, 38)
        Me.ScoreTrackBar.TabIndex = 120
        Me.ScoreTrackBar.TabStop = False
        Me.ScoreTrackBar.Text = "NTrackBar1"
        Me.ScoreTrackBar.TrackBarElement.Maximum = 100
        Me.ScoreTrackBar.TrackBarElement.TickInfo = New Nevron.UI.NTickInfo(3, 10, System.Windows.Forms.TickStyle.TopLeft)
        '
        'StatusBox
        '
        Me.StatusBox.Location = New System.Drawing.Point(221, 20)
        Me.StatusBox.Name = "TextBox7"
        Me.StatusBox.ReadOnly = True
        Me.StatusBox.Size = New System.Drawing.Size(339, 24)
        Me.StatusBox.TabIndex = 0
        '
        'ModeGroup
        '
        Me.ModeGroup.Controls.Add(Me.AlternateRadio)
        Me.ModeGroup.Controls.Add(Me.PrimaryRadio)
        Me.ModeGroup.Location = New System.Drawing.Point(17, 210)
        Me.ModeGroup.Name = "GroupBox6"
        Me.ModeGroup.Size = New System.Drawing.Size(595, 50)
        Me.ModeGroup.TabIndex = 115
        Me.ModeGroup.TabStop = False
        Me.ModeGroup.Text = "Validation of target"
        '
        'AlternateRadio
        '
        Me.AlternateRadio.AutoSize = True
        Me.AlternateRadio.Location = New System.Drawing.Point(164, 23)
        Me.AlternateRadio.Name = "AlternateRadio"
        Me.AlternateRadio.Size = New System.Drawing.Size(172, 21)
        Me.AlternateRadio.TabIndex = 1
        Me.AlternateRadio.Text = EnvironmentProbe.dgh(-354203665)
        Me.AlternateRadio.UseVisualStyleBackColor = True
        '
        'PrimaryRadio
        '
        Me.PrimaryRadio.AutoSize = True
        Me.PrimaryRadio.Checked = True
        Me.PrimaryRadio.Location = New System.Drawing.Point(11, 22)
        Me.PrimaryRadio.Name = "RadioButton2"
        Me.PrimaryRadio.Size = New System.Drawing.Size(122, 21)
        Me.PrimaryRadio.TabIndex = 0
        Me.PrimaryRadio.TabStop = True
        Me.PrimaryRadio.Text = "one word "
        Me.PrimaryRadio.UseVisualStyleBackColor = True
        '
        'DefaultRadio
        '
        Me.DefaultRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DefaultRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.DefaultRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DefaultRadio.Location = New System.Drawing.Point(598, 357)
        Me.DefaultRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.DefaultRadio.Name = "RadioButton4"
        Me.DefaultRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DefaultRadio.Size = New System.Drawing.Size(574, 21)
        Me.DefaultRadio.TabIndex = 114
        Me.DefaultRadio.Text = "URL"
        Me.DefaultRadio.UseVisualStyleBackColor = False
        Me.DefaultRadio.Visible = False
        '
        'CloseButton
        '
        Me.CloseButton.Image = CType(resources.GetObject("NButton16.Image"), System.Drawing.Image)
        Me.CloseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CloseButton.Location = New System.Drawing.Point(17, 392)
        Me.CloseButton.Name = "NButton16"
        Me.CloseButton.Size = New System.Drawing.Size(172, 25)
        Me.CloseButton.TabIndex = 107
        Me.CloseButton.Text = "NButton15"
        '
        'StartButton
        '
        Me.StartButton.Image = CType(resources.GetObject("NButton15.Image"), System.Drawing.Image)
        Me.StartButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.StartButton.Location = New System.Drawing.Point(440, 392)
        Me.StartButton.Name = "NButton15"
        Me.StartButton.Size = New System.Drawing.Size(172, 25)
        Me.StartButton.TabIndex = 106
        Me.StartButton.Text = "CLEAR"
        '
        'DictionaryLookup
        '
        Me.DictionaryLookup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DictionaryLookup.FileFilter = "*.xls"
        Me.DictionaryLookup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DictionaryLookup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DictionaryLookup.Location = New System.Drawing.Point(598, 387)
        Me.DictionaryLookup.Name = "NFileLookup1"
        Me.DictionaryLookup.Size = New System.Drawing.Size(501, 30)
        Me.DictionaryLookup.TabIndex = 37
        Me.DictionaryLookup.Title = "Custom dictionary"
        Me.DictionaryLookup.Visible = False
        '
        'NoteLabel
        '
        Me.NoteLabel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.NoteLabel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.NoteLabel.FillInfo.Gradient1 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.NoteLabel.FillInfo.Gradient2 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.NoteLabel.FillInfo.GradientAngle = 15.0!
        Me.NoteLabel.FillInfo.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.NoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel.Item.Image = CType(resources.GetObject("NRichTextLabel5.Item.Image"), System.Drawing.Image)
        Me.NoteLabel.Item.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NoteLabel.Item.ImageSize = New Nevron.GraphicsCore.NSize(30, 30)
        Me.NoteLabel.Item.Padding = New Nevron.UI.NPadding(5, 5, 5, 5)
        Me.NoteLabel.Location = New System.Drawing.Point(0, 649)
        Me.NoteLabel.Name = "NRichTextLabel5"
        Me.NoteLabel.Size = New System.Drawing.Size(1311, 133)
        Me.NoteLabel.StrokeInfo.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.NoteLabel.StrokeInfo.PenWidth = 2
        Me.NoteLabel.StrokeInfo.Rounding = 10
        Me.NoteLabel.TabIndex = 105
        Me.NoteLabel.Text = "NRichTextLabel5"
        '
        'EditMenu
        '
        Me.EditMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PasteMenuItem, Me.OpenMenuItem, Me.ClearMenuItem})
        Me.EditMenu.Name = "ContextMenuStrip3"
        Me.EditMenu.Size = New System.Drawing.Size(127, 76)
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = "ToolStripMenuItem6"
        Me.PasteMenuItem.Size = New System.Drawing.Size(126, 24)
        Me.PasteMenuItem.Text = "Past"
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "ToolStripMenuItem8"
        Me.OpenMenuItem.Size = New System.Drawing.Size(126, 24)
        Me.OpenMenuItem.Text = "Upload"
        '
        'ClearMenuItem
        '
        Me.ClearMenuItem.Name = "ToolStripMenuItem7"
        Me.ClearMenuItem.Size = New System.Drawing.Size(126, 24)
        Me.ClearMenuItem.Text = "Clear"
        '
        'ResultGroup
        '
        Me.ResultGroup.Controls.Add(Me.ResultGrid)
        Me.ResultGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ResultGroup.Location = New System.Drawing.Point(349, 445)
        Me.ResultGroup.Name = "GroupBox11"
        Me.ResultGroup.Size = New System.Drawing.Size(949, 204)
        Me.ResultGroup.TabIndex = 110
        Me.ResultGroup.TabStop = False
        Me.ResultGroup.Text = "Search Target's features"
        '
        'InfoLabel
        '
        Me.InfoLabel.FillInfo.Gradient1 = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.InfoLabel.FillInfo.Gradient2 = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.InfoLabel.FillInfo.GradientAngle = 15.0!
        Me.InfoLabel.FillInfo.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.InfoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLabel.Item.ContentAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.InfoLabel.Item.Image = CType(resources.GetObject("NRichTextLabel1.Item.Image"), System.Drawing.Image)
        Me.InfoLabel.Item.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.InfoLabel.Item.ImageSize = New Nevron.GraphicsCore.NSize(28, 28)
        Me.InfoLabel.Item.ImageTextRelation = CType(0, Nevron.UI.ImageTextRelation)
        Me.InfoLabel.Item.Padding = New Nevron.UI.NPadding(5, 5, 5, 5)
        Me.InfoLabel.Location = New System.Drawing.Point(12, 12)
        Me.InfoLabel.Name = "NRichTextLabel1"
        Me.InfoLabel.Size = New System.Drawing.Size(330, 540)
        Me.InfoLabel.StrokeInfo.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.InfoLabel.StrokeInfo.PenWidth = 2
        Me.InfoLabel.StrokeInfo.Rounding = 10
        Me.InfoLabel.TabIndex = 102
        Me.InfoLabel.Text = "NRichTextLabel5"
        Me.InfoLabel.Visible = False
        '
        'DocumentBox
        '
        Me.DocumentBox.ContextMenuStrip = Me.EditMenu
        Me.DocumentBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DocumentBox.Location = New System.Drawing.Point(3, 20)
        Me.DocumentBox.Name = "RichTextBox2"
        Me.DocumentBox.Size = New System.Drawing.Size(334, 626)
        Me.DocumentBox.TabIndex = 0
        Me.DocumentBox.Text = ""
        '
        'LeftGroup
        '
        Me.LeftGroup.Controls.Add(Me.BottomPanel)
        Me.LeftGroup.Controls.Add(Me.DocumentBox)
        Me.LeftGroup.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LeftGroup.Location = New System.Drawing.Point(0, 0)
        Me.LeftGroup.Name = "GroupBox12"
        Me.LeftGroup.Size = New System.Drawing.Size(340, 649)
        Me.LeftGroup.TabIndex = 106
        Me.LeftGroup.TabStop = False
        Me.LeftGroup.Text = "Groupbox2"
        '
        'BottomPanel
        '
        Me.BottomPanel.Controls.Add(Me.ClearButton)
        Me.BottomPanel.Controls.Add(Me.OpenButton)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomPanel.Location = New System.Drawing.Point(3, 621)
        Me.BottomPanel.Name = "Panel2"
        Me.BottomPanel.Size = New System.Drawing.Size(334, 25)
        Me.BottomPanel.TabIndex = 110
        '
        'ClearButton
        '
        Me.ClearButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.ClearButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ClearButton.Location = New System.Drawing.Point(169, 0)
        Me.ClearButton.Name = "NButton1"
        Me.ClearButton.Size = New System.Drawing.Size(165, 25)
        Me.ClearButton.TabIndex = 110
        Me.ClearButton.Text = "Clear"
        '
        'OpenButton
        '
        Me.OpenButton.Dock = System.Windows.Forms.DockStyle.Left
        Me.OpenButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OpenButton.Location = New System.Drawing.Point(0, 0)
        Me.OpenButton.Name = "NButton7"
        Me.OpenButton.Size = New System.Drawing.Size(165, 25)
        Me.OpenButton.TabIndex = 109
        Me.OpenButton.Text = "Upload"
        '
        'OpenDialog
        '
        Me.OpenDialog.AddExtension = False
        Me.OpenDialog.FileName = "[none]"
        Me.OpenDialog.Filter = "Trace files | *.trc"
        Me.OpenDialog.Multiselect = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1311, 782)
        Me.Controls.Add(Me.ResultGroup)
        Me.Controls.Add(Me.LeftGroup)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.MainGroup)
        Me.Controls.Add(Me.NoteLabel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Document classification"
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridMenu.ResumeLayout(False)
        Me.MainGroup.ResumeLayout(False)
        Me.RightPanel.ResumeLayout(False)
        Me.SourceGroup.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        CType(Me.ScoreTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ModeGroup.ResumeLayout(False)
        Me.ModeGroup.PerformLayout()
        CType(Me.NoteLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EditMenu.ResumeLayout(False)
        Me.ResultGroup.ResumeLayout(False)
        CType(Me.InfoLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LeftGroup.ResumeLayout(False)
        Me.BottomPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public _toolTip As System.Windows.Forms.ToolTip
    Public WithEvents MainGroup As System.Windows.Forms.GroupBox
    Private WithEvents DictionaryLookup As Nevron.UI.WinForm.Controls.NFileLookup
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    Private WithEvents StartButton As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents CloseButton As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents NoteLabel As Nevron.UI.WinForm.Controls.NRichTextLabel
    Friend WithEvents EditMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DefaultRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ModeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AlternateRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PrimaryRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ResultGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ResultGrid As System.Windows.Forms.DataGridView
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents StatusBox As System.Windows.Forms.TextBox
    Friend WithEvents ScoreTrackBar As Nevron.UI.WinForm.Controls.NTrackBar
    Private WithEvents InfoLabel As Nevron.UI.WinForm.Controls.NRichTextLabel
    Friend WithEvents DocumentBox As System.Windows.Forms.RichTextBox
    Friend WithEvents LeftGroup As System.Windows.Forms.GroupBox
    Friend WithEvents GridMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExportCsvItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportTextItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Private WithEvents ClearButton As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents OpenButton As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents SourceGroup As System.Windows.Forms.GroupBox
    Public WithEvents TitleLabel As System.Windows.Forms.Label
    Public WithEvents TextSourceRadio As System.Windows.Forms.RadioButton
    Public WithEvents PathLabel As System.Windows.Forms.Label
    Public WithEvents FileSourceRadio As System.Windows.Forms.RadioButton
    Friend WithEvents RightPanel As System.Windows.Forms.Panel
    Public WithEvents HeaderLabel As System.Windows.Forms.Label
    Private WithEvents TargetCombo As Nevron.UI.WinForm.Controls.NComboBox
    Public WithEvents ProgressBar As Nevron.UI.WinForm.Controls.NProgressBar
    Public WithEvents ListLabel As System.Windows.Forms.Label
    Public WithEvents ResultList As System.Windows.Forms.ListView
    Public WithEvents TopLabel As System.Windows.Forms.Label
    Public WithEvents CountLabel As System.Windows.Forms.Label
    Private WithEvents HelpTopicButton As Nevron.UI.WinForm.Controls.NButton
End Class

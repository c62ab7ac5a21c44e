Partial Friend NotInheritable Class OptionsForm5
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm5))
        Me.Section01 = New System.Windows.Forms.GroupBox()
        Me.Caption41 = New System.Windows.Forms.Label()
        Me.Caption42 = New System.Windows.Forms.Label()
        Me.InputBox = New System.Windows.Forms.TextBox()
        Me.Caption01 = New System.Windows.Forms.Label()
        Me.Caption02 = New System.Windows.Forms.Label()
        Me.Caption03 = New System.Windows.Forms.Label()
        Me.Caption04 = New System.Windows.Forms.Label()
        Me.Caption45 = New System.Windows.Forms.Label()
        Me.Caption06 = New System.Windows.Forms.Label()
        Me.Caption07 = New System.Windows.Forms.Label()
        Me.FileNameBox = New System.Windows.Forms.Label()
        Me.Caption09 = New System.Windows.Forms.Label()
        Me.Caption10 = New System.Windows.Forms.Label()
        Me.Caption11 = New System.Windows.Forms.Label()
        Me.Caption12 = New System.Windows.Forms.Label()
        Me.Option01 = New System.Windows.Forms.RadioButton()
        Me.Option02 = New System.Windows.Forms.RadioButton()
        Me.Caption13 = New System.Windows.Forms.Label()
        Me.Caption14 = New System.Windows.Forms.Label()
        Me.Preview = New System.Windows.Forms.PictureBox()
        Me.Action01 = New System.Windows.Forms.Button()
        Me.Action02 = New System.Windows.Forms.Button()
        Me.Action03 = New System.Windows.Forms.Button()
        Me.Section02 = New System.Windows.Forms.GroupBox()
        Me.DropOutOption = New System.Windows.Forms.RadioButton()
        Me.Option04 = New System.Windows.Forms.RadioButton()
        Me.Option05 = New System.Windows.Forms.RadioButton()
        Me.Caption15 = New System.Windows.Forms.Label()
        Me.Caption16 = New System.Windows.Forms.Label()
        Me.Caption17 = New System.Windows.Forms.Label()
        Me.Caption18 = New System.Windows.Forms.Label()
        Me.Section03 = New System.Windows.Forms.GroupBox()
        Me.Option06 = New System.Windows.Forms.RadioButton()
        Me.WordsOption = New System.Windows.Forms.RadioButton()
        Me.Option08 = New System.Windows.Forms.RadioButton()
        Me.Caption46 = New System.Windows.Forms.Label()
        Me.Caption20 = New System.Windows.Forms.Label()
        Me.Caption21 = New System.Windows.Forms.Label()
        Me.WordsCaption = New System.Windows.Forms.Label()
        Me.Section04 = New System.Windows.Forms.GroupBox()
        Me.ThirdSizeOption = New System.Windows.Forms.RadioButton()
        Me.SecondSizeOption = New System.Windows.Forms.RadioButton()
        Me.Option11 = New System.Windows.Forms.RadioButton()
        Me.Caption23 = New System.Windows.Forms.Label()
        Me.Caption24 = New System.Windows.Forms.Label()
        Me.SecondSizeCaption = New System.Windows.Forms.Label()
        Me.Caption26 = New System.Windows.Forms.Label()
        Me.Section05 = New System.Windows.Forms.GroupBox()
        Me.Option12 = New System.Windows.Forms.RadioButton()
        Me.Option13 = New System.Windows.Forms.RadioButton()
        Me.Caption27 = New System.Windows.Forms.Label()
        Me.Caption28 = New System.Windows.Forms.Label()
        Me.Caption29 = New System.Windows.Forms.Label()
        Me.Caption30 = New System.Windows.Forms.Label()
        Me.Caption31 = New System.Windows.Forms.Label()
        Me.HintProvider = New System.Windows.Forms.ToolTip(Me._components)
        Me.Section06 = New System.Windows.Forms.GroupBox()
        Me.Caption40 = New System.Windows.Forms.Label()
        Me.Action04 = New System.Windows.Forms.Button()
        Me.Section08 = New System.Windows.Forms.GroupBox()
        Me.Caption39 = New System.Windows.Forms.Label()
        Me.Amount = New System.Windows.Forms.NumericUpDown()
        Me.Caption36 = New System.Windows.Forms.Label()
        Me.Caption37 = New System.Windows.Forms.Label()
        Me.FilterOption = New System.Windows.Forms.RadioButton()
        Me.Option17 = New System.Windows.Forms.RadioButton()
        Me.Caption38 = New System.Windows.Forms.Label()
        Me.Option18 = New System.Windows.Forms.RadioButton()
        Me.Caption35 = New System.Windows.Forms.Label()
        Me.Caption34 = New System.Windows.Forms.Label()
        Me.Section07 = New System.Windows.Forms.GroupBox()
        Me.Action05 = New System.Windows.Forms.Button()
        Me.Action06 = New System.Windows.Forms.Button()
        Me.Option14 = New System.Windows.Forms.RadioButton()
        Me.Option15 = New System.Windows.Forms.RadioButton()
        Me.Caption32 = New System.Windows.Forms.Label()
        Me.Caption33 = New System.Windows.Forms.Label()
        Me.Section01.SuspendLayout()
        CType(Me.Preview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Section02.SuspendLayout()
        Me.Section03.SuspendLayout()
        Me.Section04.SuspendLayout()
        Me.Section05.SuspendLayout()
        Me.Section06.SuspendLayout()
        Me.Section08.SuspendLayout()
        CType(Me.Amount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Section07.SuspendLayout()
        Me.SuspendLayout()
        '
        'Section01
        '
        Me.Section01.Controls.Add(Me.Caption41)
        Me.Section01.Controls.Add(Me.Caption42)
        Me.Section01.Controls.Add(Me.InputBox)
        Me.Section01.Controls.Add(Me.Caption01)
        Me.Section01.Controls.Add(Me.Caption02)
        Me.Section01.Controls.Add(Me.Caption03)
        Me.Section01.Controls.Add(Me.Caption04)
        Me.Section01.Controls.Add(Me.Caption45)
        Me.Section01.Controls.Add(Me.Caption06)
        Me.Section01.Controls.Add(Me.Caption07)
        Me.Section01.Controls.Add(Me.FileNameBox)
        Me.Section01.Controls.Add(Me.Caption09)
        Me.Section01.Controls.Add(Me.Caption10)
        Me.Section01.Controls.Add(Me.Caption11)
        Me.Section01.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Section01.Location = New System.Drawing.Point(19, 10)
        Me.Section01.Margin = New System.Windows.Forms.Padding(4)
        Me.Section01.Name = "GroupBox_4"
        Me.Section01.Padding = New System.Windows.Forms.Padding(4)
        Me.Section01.Size = New System.Drawing.Size(551, 191)
        Me.Section01.TabIndex = 0
        Me.Section01.TabStop = False
        Me.Section01.Text = "Writing modality"
        '
        'Caption41
        '
        Me.Caption41.BackColor = System.Drawing.Color.Transparent
        Me.Caption41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption41.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption41.Location = New System.Drawing.Point(10, 164)
        Me.Caption41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption41.Name = "Label21"
        Me.Caption41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption41.Size = New System.Drawing.Size(148, 16)
        Me.Caption41.TabIndex = 50
        Me.Caption41.Text = "Others:"
        Me.Caption41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption42
        '
        Me.Caption42.BackColor = System.Drawing.Color.Transparent
        Me.Caption42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption42.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Caption42.Location = New System.Drawing.Point(166, 164)
        Me.Caption42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption42.Name = "Label20"
        Me.Caption42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption42.Size = New System.Drawing.Size(188, 16)
        Me.Caption42.TabIndex = 49
        Me.Caption42.Text = "NEW EVALUATION CRITERIA"
        '
        'InputBox
        '
        Me.InputBox.AcceptsReturn = True
        Me.InputBox.BackColor = System.Drawing.Color.LightSteelBlue
        Me.InputBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InputBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.InputBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.InputBox.Location = New System.Drawing.Point(169, 69)
        Me.InputBox.Margin = New System.Windows.Forms.Padding(4)
        Me.InputBox.MaxLength = 0
        Me.InputBox.Multiline = True
        Me.InputBox.Name = "TextBox_4"
        Me.InputBox.ReadOnly = True
        Me.InputBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InputBox.Size = New System.Drawing.Size(378, 16)
        Me.InputBox.TabIndex = 43
        Me.InputBox.Text = "Progress report; Project review; Meeting minutes; Agreement; Memorandum; Conventi" &
    "ons etc."
        '
        'Caption01
        '
        Me.Caption01.BackColor = System.Drawing.Color.Transparent
        Me.Caption01.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption01.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption01.Location = New System.Drawing.Point(11, 140)
        Me.Caption01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption01.Name = "Label19"
        Me.Caption01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption01.Size = New System.Drawing.Size(148, 16)
        Me.Caption01.TabIndex = 48
        Me.Caption01.Text = "Business/professional:"
        Me.Caption01.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption02
        '
        Me.Caption02.BackColor = System.Drawing.Color.Transparent
        Me.Caption02.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption02.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption02.Location = New System.Drawing.Point(166, 140)
        Me.Caption02.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption02.Name = "Label23"
        Me.Caption02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption02.Size = New System.Drawing.Size(141, 16)
        Me.Caption02.TabIndex = 47
        Me.Caption02.Text = "NEW OR OLD TEXTS"
        '
        'Caption03
        '
        Me.Caption03.BackColor = System.Drawing.Color.Transparent
        Me.Caption03.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption03.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption03.Location = New System.Drawing.Point(166, 116)
        Me.Caption03.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption03.Name = "Label24"
        Me.Caption03.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption03.Size = New System.Drawing.Size(191, 16)
        Me.Caption03.TabIndex = 46
        Me.Caption03.Text = "TONE, FUNNY OR SERIOUS"
        '
        'Caption04
        '
        Me.Caption04.BackColor = System.Drawing.Color.Transparent
        Me.Caption04.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption04.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption04.Location = New System.Drawing.Point(11, 116)
        Me.Caption04.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption04.Name = "Label25"
        Me.Caption04.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption04.Size = New System.Drawing.Size(148, 16)
        Me.Caption04.TabIndex = 45
        Me.Caption04.Text = "Done by a computer:"
        Me.Caption04.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption45
        '
        Me.Caption45.BackColor = System.Drawing.Color.Transparent
        Me.Caption45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption45.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption45.Location = New System.Drawing.Point(11, 69)
        Me.Caption45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption45.Name = "Label26"
        Me.Caption45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption45.Size = New System.Drawing.Size(146, 16)
        Me.Caption45.TabIndex = 44
        Me.Caption45.Text = "Daily/personal:"
        Me.Caption45.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption06
        '
        Me.Caption06.BackColor = System.Drawing.Color.Transparent
        Me.Caption06.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption06.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption06.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption06.Location = New System.Drawing.Point(166, 92)
        Me.Caption06.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption06.Name = "Label27"
        Me.Caption06.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption06.Size = New System.Drawing.Size(361, 16)
        Me.Caption06.TabIndex = 42
        Me.Caption06.Text = "NEW OR OLD TEXTS"
        '
        'Caption07
        '
        Me.Caption07.BackColor = System.Drawing.Color.Transparent
        Me.Caption07.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption07.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption07.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption07.Location = New System.Drawing.Point(166, 45)
        Me.Caption07.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption07.Name = "Label28"
        Me.Caption07.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption07.Size = New System.Drawing.Size(351, 16)
        Me.Caption07.TabIndex = 41
        Me.Caption07.Text = "PUBLISHED OR UNPUBLISHED"
        '
        'FileNameBox
        '
        Me.FileNameBox.BackColor = System.Drawing.Color.Transparent
        Me.FileNameBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.FileNameBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileNameBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FileNameBox.Location = New System.Drawing.Point(166, 21)
        Me.FileNameBox.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FileNameBox.Name = "Label29"
        Me.FileNameBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FileNameBox.Size = New System.Drawing.Size(351, 16)
        Me.FileNameBox.TabIndex = 40
        Me.FileNameBox.Text = "TONE, FUNNY OR SERIOUS"
        '
        'Caption09
        '
        Me.Caption09.BackColor = System.Drawing.Color.Transparent
        Me.Caption09.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption09.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption09.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption09.Location = New System.Drawing.Point(11, 92)
        Me.Caption09.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption09.Name = "Label30"
        Me.Caption09.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption09.Size = New System.Drawing.Size(148, 16)
        Me.Caption09.TabIndex = 39
        Me.Caption09.Text = "Suvery/questionnaire:"
        Me.Caption09.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption10
        '
        Me.Caption10.BackColor = System.Drawing.Color.Transparent
        Me.Caption10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption10.Location = New System.Drawing.Point(8, 45)
        Me.Caption10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption10.Name = "RadioButton_P7"
        Me.Caption10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption10.Size = New System.Drawing.Size(151, 16)
        Me.Caption10.TabIndex = 38
        Me.Caption10.Text = "Who-1"
        Me.Caption10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption11
        '
        Me.Caption11.BackColor = System.Drawing.Color.Transparent
        Me.Caption11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption11.Location = New System.Drawing.Point(11, 21)
        Me.Caption11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption11.Name = "RadioButton_P8"
        Me.Caption11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption11.Size = New System.Drawing.Size(149, 16)
        Me.Caption11.TabIndex = 37
        Me.Caption11.Text = "Who-0"
        Me.Caption11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption12
        '
        Me.Caption12.BackColor = System.Drawing.Color.Transparent
        Me.Caption12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Caption12.Location = New System.Drawing.Point(178, 211)
        Me.Caption12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption12.Name = "Label54"
        Me.Caption12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption12.Size = New System.Drawing.Size(234, 21)
        Me.Caption12.TabIndex = 42
        Me.Caption12.Text = "AUTOMATIC PROCEDURES"
        Me.Caption12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Option01
        '
        Me.Option01.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Option01.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option01.Location = New System.Drawing.Point(541, 205)
        Me.Option01.Margin = New System.Windows.Forms.Padding(4)
        Me.Option01.Name = "Label48"
        Me.Option01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option01.Size = New System.Drawing.Size(21, 31)
        Me.Option01.TabIndex = 68
        Me.Option01.TabStop = True
        Me.Option01.UseVisualStyleBackColor = False
        '
        'Option02
        '
        Me.Option02.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Option02.Checked = True
        Me.Option02.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option02.ForeColor = System.Drawing.Color.Red
        Me.Option02.Location = New System.Drawing.Point(486, 205)
        Me.Option02.Margin = New System.Windows.Forms.Padding(4)
        Me.Option02.Name = "Button_lampagine_7"
        Me.Option02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option02.Size = New System.Drawing.Size(21, 31)
        Me.Option02.TabIndex = 67
        Me.Option02.TabStop = True
        Me.Option02.UseVisualStyleBackColor = False
        '
        'Caption13
        '
        Me.Caption13.BackColor = System.Drawing.Color.Transparent
        Me.Caption13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Caption13.Location = New System.Drawing.Point(502, 211)
        Me.Caption13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption13.Name = "Button_scorciatoia_7"
        Me.Caption13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption13.Size = New System.Drawing.Size(35, 19)
        Me.Caption13.TabIndex = 70
        Me.Caption13.Text = "4.4"
        Me.Caption13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Caption14
        '
        Me.Caption14.BackColor = System.Drawing.Color.Transparent
        Me.Caption14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Caption14.Location = New System.Drawing.Point(446, 211)
        Me.Caption14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption14.Name = "Button_5C"
        Me.Caption14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption14.Size = New System.Drawing.Size(36, 19)
        Me.Caption14.TabIndex = 69
        Me.Caption14.Text = "4.3"
        Me.Caption14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Preview
        '
        Me.Preview.Cursor = System.Windows.Forms.Cursors.Default
        Me.Preview.Image = CType(resources.GetObject("Button_5B.Image"), System.Drawing.Image)
        Me.Preview.Location = New System.Drawing.Point(419, 206)
        Me.Preview.Margin = New System.Windows.Forms.Padding(4)
        Me.Preview.Name = "Button_5B"
        Me.Preview.Size = New System.Drawing.Size(30, 30)
        Me.Preview.TabIndex = 75
        Me.Preview.TabStop = False
        '
        'Action01
        '
        Me.Action01.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Action01.Cursor = System.Windows.Forms.Cursors.Default
        Me.Action01.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Action01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Action01.Image = CType(resources.GetObject("GroupBox_5B.Image"), System.Drawing.Image)
        Me.Action01.Location = New System.Drawing.Point(459, 251)
        Me.Action01.Margin = New System.Windows.Forms.Padding(4)
        Me.Action01.Name = "GroupBox_5B"
        Me.Action01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Action01.Size = New System.Drawing.Size(46, 46)
        Me.Action01.TabIndex = 78
        Me.Action01.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Action01.UseVisualStyleBackColor = False
        '
        'Action02
        '
        Me.Action02.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Action02.Cursor = System.Windows.Forms.Cursors.Default
        Me.Action02.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Action02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Action02.Image = CType(resources.GetObject("Action02.Image"), System.Drawing.Image)
        Me.Action02.Location = New System.Drawing.Point(510, 251)
        Me.Action02.Margin = New System.Windows.Forms.Padding(4)
        Me.Action02.Name = "Action02"
        Me.Action02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Action02.Size = New System.Drawing.Size(48, 46)
        Me.Action02.TabIndex = 77
        Me.Action02.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Action02.UseVisualStyleBackColor = False
        '
        'Action03
        '
        Me.Action03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Action03.Cursor = System.Windows.Forms.Cursors.Default
        Me.Action03.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Action03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Action03.Image = CType(resources.GetObject("Button_lampagine_7b.Image"), System.Drawing.Image)
        Me.Action03.Location = New System.Drawing.Point(408, 251)
        Me.Action03.Margin = New System.Windows.Forms.Padding(4)
        Me.Action03.Name = "Button_lampagine_7b"
        Me.Action03.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Action03.Size = New System.Drawing.Size(46, 46)
        Me.Action03.TabIndex = 79
        Me.Action03.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Action03.UseVisualStyleBackColor = False
        '
        'Section02
        '
        Me.Section02.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Section02.Controls.Add(Me.DropOutOption)
        Me.Section02.Controls.Add(Me.Option04)
        Me.Section02.Controls.Add(Me.Option05)
        Me.Section02.Controls.Add(Me.Caption15)
        Me.Section02.Controls.Add(Me.Caption16)
        Me.Section02.Controls.Add(Me.Caption17)
        Me.Section02.Controls.Add(Me.Caption18)
        Me.Section02.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Section02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Section02.Location = New System.Drawing.Point(11, 385)
        Me.Section02.Margin = New System.Windows.Forms.Padding(4)
        Me.Section02.Name = "Section02"
        Me.Section02.Padding = New System.Windows.Forms.Padding(0)
        Me.Section02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Section02.Size = New System.Drawing.Size(261, 108)
        Me.Section02.TabIndex = 83
        Me.Section02.TabStop = False
        Me.Section02.Text = "SETTINGS"
        '
        'DropOutOption
        '
        Me.DropOutOption.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DropOutOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.DropOutOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DropOutOption.Location = New System.Drawing.Point(220, 38)
        Me.DropOutOption.Margin = New System.Windows.Forms.Padding(4)
        Me.DropOutOption.Name = "RadioButton_G3"
        Me.DropOutOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DropOutOption.Size = New System.Drawing.Size(22, 16)
        Me.DropOutOption.TabIndex = 16
        Me.DropOutOption.TabStop = True
        Me.DropOutOption.Text = "b."
        Me.DropOutOption.UseVisualStyleBackColor = False
        '
        'Option04
        '
        Me.Option04.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Option04.Checked = True
        Me.Option04.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option04.Location = New System.Drawing.Point(220, 58)
        Me.Option04.Margin = New System.Windows.Forms.Padding(4)
        Me.Option04.Name = "RadioButton_G2"
        Me.Option04.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option04.Size = New System.Drawing.Size(22, 16)
        Me.Option04.TabIndex = 15
        Me.Option04.TabStop = True
        Me.Option04.Text = "b."
        Me.Option04.UseVisualStyleBackColor = False
        '
        'Option05
        '
        Me.Option05.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Option05.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option05.Location = New System.Drawing.Point(220, 78)
        Me.Option05.Margin = New System.Windows.Forms.Padding(4)
        Me.Option05.Name = "RadioButton_G1"
        Me.Option05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option05.Size = New System.Drawing.Size(22, 16)
        Me.Option05.TabIndex = 14
        Me.Option05.TabStop = True
        Me.Option05.Text = "b."
        Me.Option05.UseVisualStyleBackColor = False
        '
        'Caption15
        '
        Me.Caption15.BackColor = System.Drawing.Color.Transparent
        Me.Caption15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption15.Location = New System.Drawing.Point(10, 18)
        Me.Caption15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption15.Name = "Label62"
        Me.Caption15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption15.Size = New System.Drawing.Size(221, 18)
        Me.Caption15.TabIndex = 32
        Me.Caption15.Text = "COMMENTS AND SUGGESTIONS"
        '
        'Caption16
        '
        Me.Caption16.BackColor = System.Drawing.Color.Transparent
        Me.Caption16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption16.Location = New System.Drawing.Point(80, 58)
        Me.Caption16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption16.Name = "Label63"
        Me.Caption16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption16.Size = New System.Drawing.Size(131, 21)
        Me.Caption16.TabIndex = 19
        Me.Caption16.Text = "HELP BUTTON"
        Me.Caption16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption17
        '
        Me.Caption17.BackColor = System.Drawing.Color.Transparent
        Me.Caption17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption17.Location = New System.Drawing.Point(80, 38)
        Me.Caption17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption17.Name = "Label64"
        Me.Caption17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption17.Size = New System.Drawing.Size(131, 21)
        Me.Caption17.TabIndex = 18
        Me.Caption17.Text = "REQUESTS"
        Me.Caption17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption18
        '
        Me.Caption18.BackColor = System.Drawing.Color.Transparent
        Me.Caption18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption18.Location = New System.Drawing.Point(70, 78)
        Me.Caption18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption18.Name = "Label65"
        Me.Caption18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption18.Size = New System.Drawing.Size(141, 21)
        Me.Caption18.TabIndex = 17
        Me.Caption18.Text = "RECALL FUNCTION"
        Me.Caption18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Section03
        '
        Me.Section03.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Section03.Controls.Add(Me.Option06)
        Me.Section03.Controls.Add(Me.WordsOption)
        Me.Section03.Controls.Add(Me.Option08)
        Me.Section03.Controls.Add(Me.Caption46)
        Me.Section03.Controls.Add(Me.Caption20)
        Me.Section03.Controls.Add(Me.Caption21)
        Me.Section03.Controls.Add(Me.WordsCaption)
        Me.Section03.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Section03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Section03.Location = New System.Drawing.Point(301, 310)
        Me.Section03.Margin = New System.Windows.Forms.Padding(4)
        Me.Section03.Name = "GroupBox_5C"
        Me.Section03.Padding = New System.Windows.Forms.Padding(0)
        Me.Section03.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Section03.Size = New System.Drawing.Size(261, 71)
        Me.Section03.TabIndex = 82
        Me.Section03.TabStop = False
        Me.Section03.Text = "LAN"
        '
        'Option06
        '
        Me.Option06.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Option06.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option06.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option06.Location = New System.Drawing.Point(10, 42)
        Me.Option06.Margin = New System.Windows.Forms.Padding(4)
        Me.Option06.Name = "RadioButton_E3"
        Me.Option06.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option06.Size = New System.Drawing.Size(22, 21)
        Me.Option06.TabIndex = 69
        Me.Option06.TabStop = True
        Me.Option06.Text = "h."
        Me.Option06.UseVisualStyleBackColor = False
        '
        'WordsOption
        '
        Me.WordsOption.BackColor = System.Drawing.Color.LightSteelBlue
        Me.WordsOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.WordsOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WordsOption.Location = New System.Drawing.Point(220, 42)
        Me.WordsOption.Margin = New System.Windows.Forms.Padding(4)
        Me.WordsOption.Name = "RadioButton_E2"
        Me.WordsOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WordsOption.Size = New System.Drawing.Size(22, 21)
        Me.WordsOption.TabIndex = 10
        Me.WordsOption.TabStop = True
        Me.WordsOption.Text = "h."
        Me.WordsOption.UseVisualStyleBackColor = False
        '
        'Option08
        '
        Me.Option08.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Option08.Checked = True
        Me.Option08.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option08.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option08.Location = New System.Drawing.Point(220, 20)
        Me.Option08.Margin = New System.Windows.Forms.Padding(4)
        Me.Option08.Name = "RadioButton_E1"
        Me.Option08.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option08.Size = New System.Drawing.Size(22, 21)
        Me.Option08.TabIndex = 9
        Me.Option08.TabStop = True
        Me.Option08.Text = "b."
        Me.Option08.UseVisualStyleBackColor = False
        '
        'Caption46
        '
        Me.Caption46.BackColor = System.Drawing.Color.Transparent
        Me.Caption46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption46.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption46.Location = New System.Drawing.Point(34, 44)
        Me.Caption46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption46.Name = "Label55"
        Me.Caption46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption46.Size = New System.Drawing.Size(75, 18)
        Me.Caption46.TabIndex = 70
        Me.Caption46.Text = "HELP"
        '
        'Caption20
        '
        Me.Caption20.BackColor = System.Drawing.Color.Transparent
        Me.Caption20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption20.Location = New System.Drawing.Point(10, 18)
        Me.Caption20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption20.Name = "Label56"
        Me.Caption20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption20.Size = New System.Drawing.Size(131, 21)
        Me.Caption20.TabIndex = 37
        Me.Caption20.Text = "IMPLICIT NETWORK"
        '
        'Caption21
        '
        Me.Caption21.BackColor = System.Drawing.Color.Transparent
        Me.Caption21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption21.Location = New System.Drawing.Point(80, 44)
        Me.Caption21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption21.Name = "Label57"
        Me.Caption21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption21.Size = New System.Drawing.Size(131, 18)
        Me.Caption21.TabIndex = 12
        Me.Caption21.Text = "FUNCTIONAL WORDS"
        Me.Caption21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WordsCaption
        '
        Me.WordsCaption.BackColor = System.Drawing.Color.Transparent
        Me.WordsCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.WordsCaption.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WordsCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WordsCaption.Location = New System.Drawing.Point(80, 22)
        Me.WordsCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.WordsCaption.Name = "Label58"
        Me.WordsCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WordsCaption.Size = New System.Drawing.Size(131, 21)
        Me.WordsCaption.TabIndex = 11
        Me.WordsCaption.Text = "CONTENT WORDS"
        Me.WordsCaption.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Section04
        '
        Me.Section04.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Section04.Controls.Add(Me.ThirdSizeOption)
        Me.Section04.Controls.Add(Me.SecondSizeOption)
        Me.Section04.Controls.Add(Me.Option11)
        Me.Section04.Controls.Add(Me.Caption23)
        Me.Section04.Controls.Add(Me.Caption24)
        Me.Section04.Controls.Add(Me.SecondSizeCaption)
        Me.Section04.Controls.Add(Me.Caption26)
        Me.Section04.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Section04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Section04.Location = New System.Drawing.Point(301, 385)
        Me.Section04.Margin = New System.Windows.Forms.Padding(4)
        Me.Section04.Name = "GroupBox_5"
        Me.Section04.Padding = New System.Windows.Forms.Padding(0)
        Me.Section04.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Section04.Size = New System.Drawing.Size(261, 108)
        Me.Section04.TabIndex = 80
        Me.Section04.TabStop = False
        Me.Section04.Text = "SOCIONET"
        '
        'ThirdSizeOption
        '
        Me.ThirdSizeOption.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ThirdSizeOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThirdSizeOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThirdSizeOption.Location = New System.Drawing.Point(220, 39)
        Me.ThirdSizeOption.Margin = New System.Windows.Forms.Padding(4)
        Me.ThirdSizeOption.Name = "RadioButton_D6"
        Me.ThirdSizeOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdSizeOption.Size = New System.Drawing.Size(22, 18)
        Me.ThirdSizeOption.TabIndex = 44
        Me.ThirdSizeOption.TabStop = True
        Me.ThirdSizeOption.Text = "b."
        Me.ThirdSizeOption.UseVisualStyleBackColor = False
        '
        'SecondSizeOption
        '
        Me.SecondSizeOption.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondSizeOption.Checked = True
        Me.SecondSizeOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondSizeOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondSizeOption.Location = New System.Drawing.Point(220, 58)
        Me.SecondSizeOption.Margin = New System.Windows.Forms.Padding(4)
        Me.SecondSizeOption.Name = "RadioButton_D5"
        Me.SecondSizeOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondSizeOption.Size = New System.Drawing.Size(22, 21)
        Me.SecondSizeOption.TabIndex = 2
        Me.SecondSizeOption.TabStop = True
        Me.SecondSizeOption.Text = "b."
        Me.SecondSizeOption.UseVisualStyleBackColor = False
        '
        'Option11
        '
        Me.Option11.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Option11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option11.Location = New System.Drawing.Point(220, 79)
        Me.Option11.Margin = New System.Windows.Forms.Padding(4)
        Me.Option11.Name = "RadioButton_D4"
        Me.Option11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option11.Size = New System.Drawing.Size(22, 21)
        Me.Option11.TabIndex = 1
        Me.Option11.TabStop = True
        Me.Option11.Text = "h."
        Me.Option11.UseVisualStyleBackColor = False
        '
        'Caption23
        '
        Me.Caption23.BackColor = System.Drawing.Color.Transparent
        Me.Caption23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption23.Location = New System.Drawing.Point(80, 39)
        Me.Caption23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption23.Name = "Label40"
        Me.Caption23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption23.Size = New System.Drawing.Size(131, 21)
        Me.Caption23.TabIndex = 43
        Me.Caption23.Text = "HELP"
        Me.Caption23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption24
        '
        Me.Caption24.BackColor = System.Drawing.Color.Transparent
        Me.Caption24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption24.Location = New System.Drawing.Point(10, 18)
        Me.Caption24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption24.Name = "Label42"
        Me.Caption24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption24.Size = New System.Drawing.Size(141, 21)
        Me.Caption24.TabIndex = 38
        Me.Caption24.Text = "QUALITY OF NETWORKS:"
        '
        'SecondSizeCaption
        '
        Me.SecondSizeCaption.BackColor = System.Drawing.Color.Transparent
        Me.SecondSizeCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondSizeCaption.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondSizeCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondSizeCaption.Location = New System.Drawing.Point(80, 60)
        Me.SecondSizeCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SecondSizeCaption.Name = "Label43"
        Me.SecondSizeCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondSizeCaption.Size = New System.Drawing.Size(131, 21)
        Me.SecondSizeCaption.TabIndex = 4
        Me.SecondSizeCaption.Text = "CONTENT WORDS"
        Me.SecondSizeCaption.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption26
        '
        Me.Caption26.BackColor = System.Drawing.Color.Transparent
        Me.Caption26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption26.Location = New System.Drawing.Point(80, 80)
        Me.Caption26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption26.Name = "Label44"
        Me.Caption26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption26.Size = New System.Drawing.Size(131, 21)
        Me.Caption26.TabIndex = 3
        Me.Caption26.Text = "FUNCTIONAL WORDS"
        Me.Caption26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Section05
        '
        Me.Section05.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Section05.Controls.Add(Me.Option12)
        Me.Section05.Controls.Add(Me.Option13)
        Me.Section05.Controls.Add(Me.Caption27)
        Me.Section05.Controls.Add(Me.Caption28)
        Me.Section05.Controls.Add(Me.Caption29)
        Me.Section05.Controls.Add(Me.Caption30)
        Me.Section05.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Section05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Section05.Location = New System.Drawing.Point(11, 310)
        Me.Section05.Margin = New System.Windows.Forms.Padding(4)
        Me.Section05.Name = "Button_lampagine_7c"
        Me.Section05.Padding = New System.Windows.Forms.Padding(0)
        Me.Section05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Section05.Size = New System.Drawing.Size(261, 71)
        Me.Section05.TabIndex = 81
        Me.Section05.TabStop = False
        Me.Section05.Text = "AUTOMATIC PROCEDURES"
        '
        'Option12
        '
        Me.Option12.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Option12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option12.Location = New System.Drawing.Point(222, 40)
        Me.Option12.Margin = New System.Windows.Forms.Padding(4)
        Me.Option12.Name = "Label33"
        Me.Option12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option12.Size = New System.Drawing.Size(21, 21)
        Me.Option12.TabIndex = 68
        Me.Option12.TabStop = True
        Me.Option12.Text = "b."
        Me.Option12.UseVisualStyleBackColor = False
        '
        'Option13
        '
        Me.Option13.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Option13.Checked = True
        Me.Option13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option13.Location = New System.Drawing.Point(222, 20)
        Me.Option13.Margin = New System.Windows.Forms.Padding(4)
        Me.Option13.Name = "TextBox8"
        Me.Option13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option13.Size = New System.Drawing.Size(21, 21)
        Me.Option13.TabIndex = 67
        Me.Option13.TabStop = True
        Me.Option13.Text = "b."
        Me.Option13.UseVisualStyleBackColor = False
        '
        'Caption27
        '
        Me.Caption27.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Caption27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Caption27.Location = New System.Drawing.Point(15, 30)
        Me.Caption27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption27.Name = "TextBox9"
        Me.Caption27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption27.Size = New System.Drawing.Size(30, 21)
        Me.Caption27.TabIndex = 42
        Me.Caption27.Text = "-1/+1"
        '
        'Caption28
        '
        Me.Caption28.BackColor = System.Drawing.Color.Transparent
        Me.Caption28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Caption28.Location = New System.Drawing.Point(50, 30)
        Me.Caption28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption28.Name = "Label34"
        Me.Caption28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption28.Size = New System.Drawing.Size(118, 21)
        Me.Caption28.TabIndex = 40
        Me.Caption28.Text = "NEW EVALUATION CRITERIA"
        '
        'Caption29
        '
        Me.Caption29.BackColor = System.Drawing.Color.Transparent
        Me.Caption29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption29.Location = New System.Drawing.Point(80, 22)
        Me.Caption29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption29.Name = "Label37"
        Me.Caption29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption29.Size = New System.Drawing.Size(131, 21)
        Me.Caption29.TabIndex = 7
        Me.Caption29.Text = "4.3"
        Me.Caption29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption30
        '
        Me.Caption30.BackColor = System.Drawing.Color.Transparent
        Me.Caption30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption30.Location = New System.Drawing.Point(80, 42)
        Me.Caption30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption30.Name = "Label38"
        Me.Caption30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption30.Size = New System.Drawing.Size(131, 21)
        Me.Caption30.TabIndex = 6
        Me.Caption30.Text = "4.4"
        Me.Caption30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption31
        '
        Me.Caption31.BackColor = System.Drawing.Color.Transparent
        Me.Caption31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption31.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Caption31.Location = New System.Drawing.Point(19, 660)
        Me.Caption31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption31.Name = "Label39"
        Me.Caption31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption31.Size = New System.Drawing.Size(541, 16)
        Me.Caption31.TabIndex = 86
        Me.Caption31.Text = "THIS APPLICATION DOES NOT CONSTITUTE A RECORD OF PROCEEDINGS"
        Me.Caption31.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Caption31.Visible = False
        '
        'Section06
        '
        Me.Section06.Controls.Add(Me.Caption40)
        Me.Section06.Controls.Add(Me.Action04)
        Me.Section06.Controls.Add(Me.Section08)
        Me.Section06.Controls.Add(Me.Section07)
        Me.Section06.Controls.Add(Me.Section02)
        Me.Section06.Controls.Add(Me.Section03)
        Me.Section06.Controls.Add(Me.Section04)
        Me.Section06.Controls.Add(Me.Section05)
        Me.Section06.Controls.Add(Me.Action01)
        Me.Section06.Controls.Add(Me.Action02)
        Me.Section06.Controls.Add(Me.Action03)
        Me.Section06.Controls.Add(Me.Preview)
        Me.Section06.Controls.Add(Me.Option01)
        Me.Section06.Controls.Add(Me.Option02)
        Me.Section06.Controls.Add(Me.Caption13)
        Me.Section06.Controls.Add(Me.Caption14)
        Me.Section06.Controls.Add(Me.Caption12)
        Me.Section06.Controls.Add(Me.Section01)
        Me.Section06.Location = New System.Drawing.Point(1, 0)
        Me.Section06.Margin = New System.Windows.Forms.Padding(4)
        Me.Section06.Name = "GroupBox_6"
        Me.Section06.Padding = New System.Windows.Forms.Padding(4)
        Me.Section06.Size = New System.Drawing.Size(581, 730)
        Me.Section06.TabIndex = 90
        Me.Section06.TabStop = False
        '
        'Caption40
        '
        Me.Caption40.BackColor = System.Drawing.Color.Transparent
        Me.Caption40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption40.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption40.Location = New System.Drawing.Point(19, 251)
        Me.Caption40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption40.Name = "Label12"
        Me.Caption40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption40.Size = New System.Drawing.Size(386, 21)
        Me.Caption40.TabIndex = 91
        Me.Caption40.Text = "PARAMETERS (number+[Enter/Return]):"
        '
        'Action04
        '
        Me.Action04.BackColor = System.Drawing.SystemColors.Control
        Me.Action04.Cursor = System.Windows.Forms.Cursors.Default
        Me.Action04.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Action04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Action04.Location = New System.Drawing.Point(20, 272)
        Me.Action04.Margin = New System.Windows.Forms.Padding(4)
        Me.Action04.Name = "TextBox3"
        Me.Action04.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Action04.Size = New System.Drawing.Size(358, 24)
        Me.Action04.TabIndex = 90
        Me.Action04.Text = "Select only one parameter to rescale the context."
        Me.Action04.UseVisualStyleBackColor = False
        Me.Action04.Visible = False
        '
        'Section08
        '
        Me.Section08.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Section08.Controls.Add(Me.Caption39)
        Me.Section08.Controls.Add(Me.Amount)
        Me.Section08.Controls.Add(Me.Caption36)
        Me.Section08.Controls.Add(Me.Caption37)
        Me.Section08.Controls.Add(Me.FilterOption)
        Me.Section08.Controls.Add(Me.Option17)
        Me.Section08.Controls.Add(Me.Caption38)
        Me.Section08.Controls.Add(Me.Option18)
        Me.Section08.Controls.Add(Me.Caption35)
        Me.Section08.Controls.Add(Me.Caption34)
        Me.Section08.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Section08.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Section08.Location = New System.Drawing.Point(11, 500)
        Me.Section08.Margin = New System.Windows.Forms.Padding(4)
        Me.Section08.Name = "GroupBox_1b"
        Me.Section08.Padding = New System.Windows.Forms.Padding(0)
        Me.Section08.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Section08.Size = New System.Drawing.Size(551, 108)
        Me.Section08.TabIndex = 86
        Me.Section08.TabStop = False
        Me.Section08.Text = "CONTEXT"
        '
        'Caption39
        '
        Me.Caption39.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Caption39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption39.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption39.Location = New System.Drawing.Point(256, 78)
        Me.Caption39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption39.Name = "Label46"
        Me.Caption39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption39.Size = New System.Drawing.Size(276, 22)
        Me.Caption39.TabIndex = 78
        Me.Caption39.Text = "to define a THIRD CONTEXT level [+1]"
        Me.Caption39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Amount
        '
        Me.Amount.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Amount.Location = New System.Drawing.Point(256, 50)
        Me.Amount.Margin = New System.Windows.Forms.Padding(4)
        Me.Amount.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.Amount.Minimum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.Amount.Name = "WebBrowser_lampa_3"
        Me.Amount.Size = New System.Drawing.Size(84, 24)
        Me.Amount.TabIndex = 77
        Me.Amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Amount.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'Caption36
        '
        Me.Caption36.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Caption36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption36.Location = New System.Drawing.Point(256, 26)
        Me.Caption36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption36.Name = "PictureBox1"
        Me.Caption36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption36.Size = New System.Drawing.Size(275, 22)
        Me.Caption36.TabIndex = 76
        Me.Caption36.Text = "using hyphen (-) to define a THIRD CONTEXT level [-1]"
        Me.Caption36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Caption37
        '
        Me.Caption37.BackColor = System.Drawing.Color.Transparent
        Me.Caption37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption37.Location = New System.Drawing.Point(122, 77)
        Me.Caption37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption37.Name = "Label4"
        Me.Caption37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption37.Size = New System.Drawing.Size(188, 22)
        Me.Caption37.TabIndex = 57
        Me.Caption37.Text = "NO THIRD CONTEXT level [0]"
        Me.Caption37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FilterOption
        '
        Me.FilterOption.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FilterOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.FilterOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FilterOption.Location = New System.Drawing.Point(98, 79)
        Me.FilterOption.Margin = New System.Windows.Forms.Padding(4)
        Me.FilterOption.Name = "Label13"
        Me.FilterOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FilterOption.Size = New System.Drawing.Size(21, 21)
        Me.FilterOption.TabIndex = 56
        Me.FilterOption.TabStop = True
        Me.FilterOption.Text = "b."
        Me.FilterOption.UseVisualStyleBackColor = False
        '
        'Option17
        '
        Me.Option17.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Option17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option17.Location = New System.Drawing.Point(98, 53)
        Me.Option17.Margin = New System.Windows.Forms.Padding(4)
        Me.Option17.Name = "Label14"
        Me.Option17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option17.Size = New System.Drawing.Size(21, 21)
        Me.Option17.TabIndex = 55
        Me.Option17.TabStop = True
        Me.Option17.Text = "b."
        Me.Option17.UseVisualStyleBackColor = False
        '
        'Caption38
        '
        Me.Caption38.BackColor = System.Drawing.Color.Transparent
        Me.Caption38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption38.Location = New System.Drawing.Point(122, 26)
        Me.Caption38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption38.Name = "Label45"
        Me.Caption38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption38.Size = New System.Drawing.Size(109, 22)
        Me.Caption38.TabIndex = 54
        Me.Caption38.Text = "or definition"
        Me.Caption38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Option18
        '
        Me.Option18.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Option18.Checked = True
        Me.Option18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option18.Location = New System.Drawing.Point(98, 26)
        Me.Option18.Margin = New System.Windows.Forms.Padding(4)
        Me.Option18.Name = "Button_lampagine_4"
        Me.Option18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option18.Size = New System.Drawing.Size(21, 21)
        Me.Option18.TabIndex = 53
        Me.Option18.TabStop = True
        Me.Option18.Text = "b."
        Me.Option18.UseVisualStyleBackColor = False
        '
        'Caption35
        '
        Me.Caption35.BackColor = System.Drawing.Color.Transparent
        Me.Caption35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption35.Location = New System.Drawing.Point(10, 26)
        Me.Caption35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption35.Name = "Button_lampagine_5"
        Me.Caption35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption35.Size = New System.Drawing.Size(85, 21)
        Me.Caption35.TabIndex = 52
        Me.Caption35.Text = "Detection:"
        Me.Caption35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Caption34
        '
        Me.Caption34.BackColor = System.Drawing.Color.Transparent
        Me.Caption34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption34.Location = New System.Drawing.Point(122, 51)
        Me.Caption34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption34.Name = "Caption34"
        Me.Caption34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption34.Size = New System.Drawing.Size(188, 22)
        Me.Caption34.TabIndex = 50
        Me.Caption34.Text = "Option 2"
        Me.Caption34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Section07
        '
        Me.Section07.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Section07.Controls.Add(Me.Action05)
        Me.Section07.Controls.Add(Me.Action06)
        Me.Section07.Controls.Add(Me.Option14)
        Me.Section07.Controls.Add(Me.Option15)
        Me.Section07.Controls.Add(Me.Caption32)
        Me.Section07.Controls.Add(Me.Caption33)
        Me.Section07.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Section07.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Section07.Location = New System.Drawing.Point(11, 615)
        Me.Section07.Margin = New System.Windows.Forms.Padding(4)
        Me.Section07.Name = "GroupBox_2"
        Me.Section07.Padding = New System.Windows.Forms.Padding(0)
        Me.Section07.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Section07.Size = New System.Drawing.Size(551, 107)
        Me.Section07.TabIndex = 85
        Me.Section07.TabStop = False
        Me.Section07.Text = "PROCEDURE"
        '
        'Action05
        '
        Me.Action05.BackColor = System.Drawing.SystemColors.Control
        Me.Action05.Cursor = System.Windows.Forms.Cursors.Default
        Me.Action05.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Action05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Action05.Location = New System.Drawing.Point(275, 71)
        Me.Action05.Margin = New System.Windows.Forms.Padding(4)
        Me.Action05.Name = "Action05"
        Me.Action05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Action05.Size = New System.Drawing.Size(268, 24)
        Me.Action05.TabIndex = 92
        Me.Action05.Text = "Action 2"
        Me.Action05.UseVisualStyleBackColor = False
        '
        'Action06
        '
        Me.Action06.BackColor = System.Drawing.SystemColors.Control
        Me.Action06.Cursor = System.Windows.Forms.Cursors.Default
        Me.Action06.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Action06.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Action06.Location = New System.Drawing.Point(5, 71)
        Me.Action06.Margin = New System.Windows.Forms.Padding(4)
        Me.Action06.Name = "Action06"
        Me.Action06.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Action06.Size = New System.Drawing.Size(268, 24)
        Me.Action06.TabIndex = 91
        Me.Action06.Text = "Action 1"
        Me.Action06.UseVisualStyleBackColor = False
        '
        'Option14
        '
        Me.Option14.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Option14.Checked = True
        Me.Option14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option14.Location = New System.Drawing.Point(509, 28)
        Me.Option14.Margin = New System.Windows.Forms.Padding(4)
        Me.Option14.Name = "Option14"
        Me.Option14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option14.Size = New System.Drawing.Size(21, 21)
        Me.Option14.TabIndex = 48
        Me.Option14.TabStop = True
        Me.Option14.Text = "b."
        Me.Option14.UseVisualStyleBackColor = False
        '
        'Option15
        '
        Me.Option15.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Option15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option15.Location = New System.Drawing.Point(509, 49)
        Me.Option15.Margin = New System.Windows.Forms.Padding(4)
        Me.Option15.Name = "Option15"
        Me.Option15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option15.Size = New System.Drawing.Size(21, 21)
        Me.Option15.TabIndex = 47
        Me.Option15.TabStop = True
        Me.Option15.Text = "b."
        Me.Option15.UseVisualStyleBackColor = False
        '
        'Caption32
        '
        Me.Caption32.BackColor = System.Drawing.Color.Transparent
        Me.Caption32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption32.Location = New System.Drawing.Point(4, 29)
        Me.Caption32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption32.Name = "Caption32"
        Me.Caption32.Size = New System.Drawing.Size(495, 16)
        Me.Caption32.TabIndex = 51
        Me.Caption32.Text = "First option"
        Me.Caption32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Caption33
        '
        Me.Caption33.BackColor = System.Drawing.Color.Transparent
        Me.Caption33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Caption33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Caption33.Location = New System.Drawing.Point(2, 51)
        Me.Caption33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Caption33.Name = "Caption33"
        Me.Caption33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Caption33.Size = New System.Drawing.Size(496, 16)
        Me.Caption33.TabIndex = 50
        Me.Caption33.Text = "Second option"
        Me.Caption33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OptionsForm5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(591, 727)
        Me.ControlBox = False
        Me.Controls.Add(Me.Section06)
        Me.Controls.Add(Me.Caption31)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsForm5"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OptionsForm5"
        Me.Section01.ResumeLayout(False)
        Me.Section01.PerformLayout()
        CType(Me.Preview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Section02.ResumeLayout(False)
        Me.Section03.ResumeLayout(False)
        Me.Section04.ResumeLayout(False)
        Me.Section05.ResumeLayout(False)
        Me.Section06.ResumeLayout(False)
        Me.Section08.ResumeLayout(False)
        CType(Me.Amount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Section07.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsForm2
#Region "Codice generato da Progettazione Windows Form "

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm2))
        Me.Tooltips = New System.Windows.Forms.ToolTip(Me.components)
        Me.OkButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.MessageGroup = New System.Windows.Forms.GroupBox()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.MessageDetailLabel = New System.Windows.Forms.Label()
        Me.NoteGroup = New System.Windows.Forms.GroupBox()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.GroupCaptionLabel = New System.Windows.Forms.Label()
        Me.SecondGroup = New System.Windows.Forms.GroupBox()
        Me.SecondGroupLabel = New System.Windows.Forms.Label()
        Me.FirstGroup = New System.Windows.Forms.GroupBox()
        Me.ModeGroup = New System.Windows.Forms.GroupBox()
        Me.PrimaryRadio = New System.Windows.Forms.RadioButton()
        Me.SecondaryRadio = New System.Windows.Forms.RadioButton()
        Me.ModeLabel = New System.Windows.Forms.Label()
        Me.SizeLabel = New System.Windows.Forms.Label()
        Me.CountGroup = New System.Windows.Forms.GroupBox()
        Me.CountCaptionLabel = New System.Windows.Forms.Label()
        Me.CountComboBox = New System.Windows.Forms.ComboBox()
        Me.MainGroup = New System.Windows.Forms.GroupBox()
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.OptionOneRadio = New System.Windows.Forms.RadioButton()
        Me.OptionTwoRadio = New System.Windows.Forms.RadioButton()
        Me.OptionThreeRadio = New System.Windows.Forms.RadioButton()
        Me.OptionFourRadio = New System.Windows.Forms.RadioButton()
        Me.OptionFiveRadio = New System.Windows.Forms.RadioButton()
        Me.DetailLabelOne = New System.Windows.Forms.Label()
        Me.DetailLabelTwo = New System.Windows.Forms.Label()
        Me.DetailLabelThree = New System.Windows.Forms.Label()
        Me.ColumnLabelSix = New System.Windows.Forms.Label()
        Me.ColumnLabelFive = New System.Windows.Forms.Label()
        Me.ColumnLabelFour = New System.Windows.Forms.Label()
        Me.ColumnLabelThree = New System.Windows.Forms.Label()
        Me.ColumnLabelTwo = New System.Windows.Forms.Label()
        Me.ColumnLabelOne = New System.Windows.Forms.Label()
        Me.FootnoteLabel = New System.Windows.Forms.Label()
        Me.FootnoteYesRadio = New System.Windows.Forms.RadioButton()
        Me.FootnoteNoRadio = New System.Windows.Forms.RadioButton()
        Me.YesLabel = New System.Windows.Forms.Label()
        Me.NoLabel = New System.Windows.Forms.Label()
        Me.MessageGroup.SuspendLayout()
        Me.NoteGroup.SuspendLayout()
        Me.SecondGroup.SuspendLayout()
        Me.FirstGroup.SuspendLayout()
        Me.ModeGroup.SuspendLayout()
        Me.CountGroup.SuspendLayout()
        Me.MainGroup.SuspendLayout()
        Me.DetailsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tooltips
        '
        Me.Tooltips.BackColor = System.Drawing.Color.LightSteelBlue
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Image = CType(resources.GetObject("OkButton.Image"), System.Drawing.Image)
        Me.OkButton.Location = New System.Drawing.Point(374, 101)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(38, 37)
        Me.OkButton.TabIndex = 59
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Tooltips.SetToolTip(Me.OkButton, "Add word & Synonymes to user's dictionary")
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.Color.AliceBlue
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Image = CType(resources.GetObject("HelpButton.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(374, 57)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(37, 37)
        Me.HelpButton.TabIndex = 58
        Me.HelpButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Tooltips.SetToolTip(Me.HelpButton, "Remove selected word from user's dictionary")
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject("CancelButton.Image"), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(374, 14)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(37, 37)
        Me.CancelButton.TabIndex = 57
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Tooltips.SetToolTip(Me.CancelButton, "Remove a field from user's dictionary")
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'MessageGroup
        '
        Me.MessageGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MessageGroup.Controls.Add(Me.MessageLabel)
        Me.MessageGroup.Controls.Add(Me.MessageDetailLabel)
        Me.MessageGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageGroup.ForeColor = System.Drawing.Color.Black
        Me.MessageGroup.Location = New System.Drawing.Point(13, 160)
        Me.MessageGroup.Name = "MessageGroup"
        Me.MessageGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.MessageGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MessageGroup.Size = New System.Drawing.Size(400, 60)
        Me.MessageGroup.TabIndex = 65
        Me.MessageGroup.TabStop = False
        Me.MessageGroup.Text = "     "
        '
        'MessageLabel
        '
        Me.MessageLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MessageLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.MessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.ForeColor = System.Drawing.Color.Black
        Me.MessageLabel.Location = New System.Drawing.Point(37, 17)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MessageLabel.Size = New System.Drawing.Size(337, 16)
        Me.MessageLabel.TabIndex = 43
        Me.MessageLabel.Text = "This word?"
        '
        'MessageDetailLabel
        '
        Me.MessageDetailLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MessageDetailLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.MessageDetailLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageDetailLabel.ForeColor = System.Drawing.Color.Black
        Me.MessageDetailLabel.Location = New System.Drawing.Point(37, 37)
        Me.MessageDetailLabel.Name = "MessageDetailLabel"
        Me.MessageDetailLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MessageDetailLabel.Size = New System.Drawing.Size(353, 17)
        Me.MessageDetailLabel.TabIndex = 42
        Me.MessageDetailLabel.Text = "This word?"
        '
        'NoteGroup
        '
        Me.NoteGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.NoteGroup.Controls.Add(Me.NoteLabel)
        Me.NoteGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.NoteGroup.Location = New System.Drawing.Point(13, 97)
        Me.NoteGroup.Name = "NoteGroup"
        Me.NoteGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.NoteGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoteGroup.Size = New System.Drawing.Size(337, 41)
        Me.NoteGroup.TabIndex = 63
        Me.NoteGroup.TabStop = False
        '
        'NoteLabel
        '
        Me.NoteLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.NoteLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.NoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel.ForeColor = System.Drawing.Color.Black
        Me.NoteLabel.Location = New System.Drawing.Point(8, 18)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoteLabel.Size = New System.Drawing.Size(319, 17)
        Me.NoteLabel.TabIndex = 36
        Me.NoteLabel.Text = "Synon"
        '
        'GroupCaptionLabel
        '
        Me.GroupCaptionLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupCaptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupCaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupCaptionLabel.ForeColor = System.Drawing.Color.Black
        Me.GroupCaptionLabel.Location = New System.Drawing.Point(10, 18)
        Me.GroupCaptionLabel.Name = "GroupCaptionLabel"
        Me.GroupCaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupCaptionLabel.Size = New System.Drawing.Size(319, 17)
        Me.GroupCaptionLabel.TabIndex = 33
        Me.GroupCaptionLabel.Text = "Campo"
        '
        'SecondGroup
        '
        Me.SecondGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondGroup.Controls.Add(Me.SecondGroupLabel)
        Me.SecondGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SecondGroup.Location = New System.Drawing.Point(13, 54)
        Me.SecondGroup.Name = "SecondGroup"
        Me.SecondGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.SecondGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondGroup.Size = New System.Drawing.Size(337, 41)
        Me.SecondGroup.TabIndex = 62
        Me.SecondGroup.TabStop = False
        '
        'SecondGroupLabel
        '
        Me.SecondGroupLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondGroupLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondGroupLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondGroupLabel.ForeColor = System.Drawing.Color.Black
        Me.SecondGroupLabel.Location = New System.Drawing.Point(8, 18)
        Me.SecondGroupLabel.Name = "SecondGroupLabel"
        Me.SecondGroupLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondGroupLabel.Size = New System.Drawing.Size(319, 17)
        Me.SecondGroupLabel.TabIndex = 34
        Me.SecondGroupLabel.Text = "Campo"
        '
        'FirstGroup
        '
        Me.FirstGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FirstGroup.Controls.Add(Me.GroupCaptionLabel)
        Me.FirstGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FirstGroup.Location = New System.Drawing.Point(13, 10)
        Me.FirstGroup.Name = "FirstGroup"
        Me.FirstGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.FirstGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstGroup.Size = New System.Drawing.Size(337, 41)
        Me.FirstGroup.TabIndex = 61
        Me.FirstGroup.TabStop = False
        '
        'ModeGroup
        '
        Me.ModeGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ModeGroup.Controls.Add(Me.PrimaryRadio)
        Me.ModeGroup.Controls.Add(Me.SecondaryRadio)
        Me.ModeGroup.Controls.Add(Me.ModeLabel)
        Me.ModeGroup.Controls.Add(Me.SizeLabel)
        Me.ModeGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ModeGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModeGroup.Location = New System.Drawing.Point(190, 226)
        Me.ModeGroup.Name = "ModeGroup"
        Me.ModeGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.ModeGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeGroup.Size = New System.Drawing.Size(223, 49)
        Me.ModeGroup.TabIndex = 66
        Me.ModeGroup.TabStop = False
        Me.ModeGroup.Text = "Range"
        '
        'PrimaryRadio
        '
        Me.PrimaryRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PrimaryRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrimaryRadio.Enabled = False
        Me.PrimaryRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrimaryRadio.Location = New System.Drawing.Point(97, 21)
        Me.PrimaryRadio.Name = "PrimaryRadio"
        Me.PrimaryRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryRadio.Size = New System.Drawing.Size(17, 17)
        Me.PrimaryRadio.TabIndex = 20
        Me.PrimaryRadio.TabStop = True
        Me.PrimaryRadio.Text = "  "
        Me.PrimaryRadio.UseVisualStyleBackColor = False
        '
        'SecondaryRadio
        '
        Me.SecondaryRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondaryRadio.Checked = True
        Me.SecondaryRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondaryRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondaryRadio.Location = New System.Drawing.Point(11, 21)
        Me.SecondaryRadio.Name = "SecondaryRadio"
        Me.SecondaryRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryRadio.Size = New System.Drawing.Size(17, 17)
        Me.SecondaryRadio.TabIndex = 19
        Me.SecondaryRadio.TabStop = True
        Me.SecondaryRadio.Text = ""
        Me.SecondaryRadio.UseVisualStyleBackColor = False
        '
        'ModeLabel
        '
        Me.ModeLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ModeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ModeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModeLabel.Location = New System.Drawing.Point(112, 21)
        Me.ModeLabel.Name = "ModeLabel"
        Me.ModeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeLabel.Size = New System.Drawing.Size(109, 16)
        Me.ModeLabel.TabIndex = 9
        Me.ModeLabel.Text = "Join with"
        '
        'SizeLabel
        '
        Me.SizeLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SizeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SizeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SizeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SizeLabel.Location = New System.Drawing.Point(26, 21)
        Me.SizeLabel.Name = "SizeLabel"
        Me.SizeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SizeLabel.Size = New System.Drawing.Size(65, 17)
        Me.SizeLabel.TabIndex = 8
        Me.SizeLabel.Text = "No"
        '
        'CountGroup
        '
        Me.CountGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CountGroup.Controls.Add(Me.CountCaptionLabel)
        Me.CountGroup.Controls.Add(Me.CountComboBox)
        Me.CountGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CountGroup.ForeColor = System.Drawing.Color.Black
        Me.CountGroup.Location = New System.Drawing.Point(13, 226)
        Me.CountGroup.Name = "CountGroup"
        Me.CountGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.CountGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountGroup.Size = New System.Drawing.Size(171, 49)
        Me.CountGroup.TabIndex = 67
        Me.CountGroup.TabStop = False
        Me.CountGroup.Text = "Context (Left/Right)"
        '
        'CountCaptionLabel
        '
        Me.CountCaptionLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CountCaptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CountCaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountCaptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CountCaptionLabel.Location = New System.Drawing.Point(66, 21)
        Me.CountCaptionLabel.Name = "CountCaptionLabel"
        Me.CountCaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountCaptionLabel.Size = New System.Drawing.Size(91, 18)
        Me.CountCaptionLabel.TabIndex = 21
        Me.CountCaptionLabel.Text = "Count"
        '
        'CountComboBox
        '
        Me.CountComboBox.BackColor = System.Drawing.Color.White
        Me.CountComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.CountComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CountComboBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CountComboBox.Location = New System.Drawing.Point(11, 18)
        Me.CountComboBox.Name = "CountComboBox"
        Me.CountComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountComboBox.Size = New System.Drawing.Size(49, 21)
        Me.CountComboBox.TabIndex = 20
        '
        'MainGroup
        '
        Me.MainGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MainGroup.Controls.Add(Me.DetailsGroup)
        Me.MainGroup.Controls.Add(Me.CountGroup)
        Me.MainGroup.Controls.Add(Me.ModeGroup)
        Me.MainGroup.Controls.Add(Me.MessageGroup)
        Me.MainGroup.Controls.Add(Me.OkButton)
        Me.MainGroup.Controls.Add(Me.HelpButton)
        Me.MainGroup.Controls.Add(Me.CancelButton)
        Me.MainGroup.Controls.Add(Me.NoteGroup)
        Me.MainGroup.Controls.Add(Me.SecondGroup)
        Me.MainGroup.Controls.Add(Me.FirstGroup)
        Me.MainGroup.Location = New System.Drawing.Point(11, 2)
        Me.MainGroup.Name = "MainGroup"
        Me.MainGroup.Size = New System.Drawing.Size(423, 339)
        Me.MainGroup.TabIndex = 68
        Me.MainGroup.TabStop = False
        '
        'DetailsGroup
        '
        Me.DetailsGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DetailsGroup.Controls.Add(Me.OptionOneRadio)
        Me.DetailsGroup.Controls.Add(Me.OptionTwoRadio)
        Me.DetailsGroup.Controls.Add(Me.OptionThreeRadio)
        Me.DetailsGroup.Controls.Add(Me.OptionFourRadio)
        Me.DetailsGroup.Controls.Add(Me.OptionFiveRadio)
        Me.DetailsGroup.Controls.Add(Me.DetailLabelOne)
        Me.DetailsGroup.Controls.Add(Me.DetailLabelTwo)
        Me.DetailsGroup.Controls.Add(Me.DetailLabelThree)
        Me.DetailsGroup.Controls.Add(Me.ColumnLabelSix)
        Me.DetailsGroup.Controls.Add(Me.ColumnLabelFive)
        Me.DetailsGroup.Controls.Add(Me.ColumnLabelFour)
        Me.DetailsGroup.Controls.Add(Me.ColumnLabelThree)
        Me.DetailsGroup.Controls.Add(Me.ColumnLabelTwo)
        Me.DetailsGroup.Controls.Add(Me.ColumnLabelOne)
        Me.DetailsGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DetailsGroup.Location = New System.Drawing.Point(13, 271)
        Me.DetailsGroup.Name = "DetailsGroup"
        Me.DetailsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.DetailsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailsGroup.Size = New System.Drawing.Size(400, 60)
        Me.DetailsGroup.TabIndex = 68
        Me.DetailsGroup.TabStop = False
        '
        'OptionOneRadio
        '
        Me.OptionOneRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionOneRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionOneRadio.Enabled = False
        Me.OptionOneRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionOneRadio.Location = New System.Drawing.Point(220, 30)
        Me.OptionOneRadio.Name = "OptionOneRadio"
        Me.OptionOneRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionOneRadio.Size = New System.Drawing.Size(17, 13)
        Me.OptionOneRadio.TabIndex = 26
        Me.OptionOneRadio.TabStop = True
        Me.OptionOneRadio.Text = "  "
        Me.OptionOneRadio.UseVisualStyleBackColor = False
        '
        'OptionTwoRadio
        '
        Me.OptionTwoRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionTwoRadio.Checked = True
        Me.OptionTwoRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionTwoRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionTwoRadio.Location = New System.Drawing.Point(253, 30)
        Me.OptionTwoRadio.Name = "OptionTwoRadio"
        Me.OptionTwoRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionTwoRadio.Size = New System.Drawing.Size(17, 13)
        Me.OptionTwoRadio.TabIndex = 25
        Me.OptionTwoRadio.TabStop = True
        Me.OptionTwoRadio.Text = " "
        Me.OptionTwoRadio.UseVisualStyleBackColor = False
        '
        'OptionThreeRadio
        '
        Me.OptionThreeRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionThreeRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionThreeRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionThreeRadio.Location = New System.Drawing.Point(287, 27)
        Me.OptionThreeRadio.Name = "OptionThreeRadio"
        Me.OptionThreeRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionThreeRadio.Size = New System.Drawing.Size(17, 20)
        Me.OptionThreeRadio.TabIndex = 24
        Me.OptionThreeRadio.TabStop = True
        Me.OptionThreeRadio.Text = " "
        Me.OptionThreeRadio.UseVisualStyleBackColor = False
        '
        'OptionFourRadio
        '
        Me.OptionFourRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionFourRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionFourRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionFourRadio.Location = New System.Drawing.Point(320, 27)
        Me.OptionFourRadio.Name = "OptionFourRadio"
        Me.OptionFourRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionFourRadio.Size = New System.Drawing.Size(17, 20)
        Me.OptionFourRadio.TabIndex = 23
        Me.OptionFourRadio.TabStop = True
        Me.OptionFourRadio.Text = " "
        Me.OptionFourRadio.UseVisualStyleBackColor = False
        '
        'OptionFiveRadio
        '
        Me.OptionFiveRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionFiveRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionFiveRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionFiveRadio.Location = New System.Drawing.Point(353, 27)
        Me.OptionFiveRadio.Name = "OptionFiveRadio"
        Me.OptionFiveRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionFiveRadio.Size = New System.Drawing.Size(17, 20)
        Me.OptionFiveRadio.TabIndex = 22
        Me.OptionFiveRadio.TabStop = True
        Me.OptionFiveRadio.Text = " "
        Me.OptionFiveRadio.UseVisualStyleBackColor = False
        '
        'DetailLabelOne
        '
        Me.DetailLabelOne.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DetailLabelOne.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabelOne.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelOne.ForeColor = System.Drawing.Color.Black
        Me.DetailLabelOne.Location = New System.Drawing.Point(3, 40)
        Me.DetailLabelOne.Name = "DetailLabelOne"
        Me.DetailLabelOne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabelOne.Size = New System.Drawing.Size(157, 17)
        Me.DetailLabelOne.TabIndex = 37
        Me.DetailLabelOne.Text = "Please indicate type of listing: "
        Me.DetailLabelOne.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DetailLabelTwo
        '
        Me.DetailLabelTwo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DetailLabelTwo.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabelTwo.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelTwo.ForeColor = System.Drawing.Color.Black
        Me.DetailLabelTwo.Location = New System.Drawing.Point(3, 12)
        Me.DetailLabelTwo.Name = "DetailLabelTwo"
        Me.DetailLabelTwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabelTwo.Size = New System.Drawing.Size(157, 14)
        Me.DetailLabelTwo.TabIndex = 28
        Me.DetailLabelTwo.Text = "Please indicate type of weighting: "
        Me.DetailLabelTwo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DetailLabelThree
        '
        Me.DetailLabelThree.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DetailLabelThree.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabelThree.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabelThree.ForeColor = System.Drawing.Color.Black
        Me.DetailLabelThree.Location = New System.Drawing.Point(3, 26)
        Me.DetailLabelThree.Name = "DetailLabelThree"
        Me.DetailLabelThree.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabelThree.Size = New System.Drawing.Size(157, 17)
        Me.DetailLabelThree.TabIndex = 27
        Me.DetailLabelThree.Text = "Please indicate type of listing: "
        Me.DetailLabelThree.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ColumnLabelSix
        '
        Me.ColumnLabelSix.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ColumnLabelSix.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnLabelSix.ForeColor = System.Drawing.Color.Black
        Me.ColumnLabelSix.Location = New System.Drawing.Point(347, 13)
        Me.ColumnLabelSix.Name = "ColumnLabelSix"
        Me.ColumnLabelSix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnLabelSix.Size = New System.Drawing.Size(27, 13)
        Me.ColumnLabelSix.TabIndex = 21
        Me.ColumnLabelSix.Text = "min."
        Me.ColumnLabelSix.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ColumnLabelFive
        '
        Me.ColumnLabelFive.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ColumnLabelFive.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnLabelFive.ForeColor = System.Drawing.Color.Black
        Me.ColumnLabelFive.Location = New System.Drawing.Point(314, 13)
        Me.ColumnLabelFive.Name = "ColumnLabelFive"
        Me.ColumnLabelFive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnLabelFive.Size = New System.Drawing.Size(27, 13)
        Me.ColumnLabelFive.TabIndex = 15
        Me.ColumnLabelFive.Text = "min."
        Me.ColumnLabelFive.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ColumnLabelFour
        '
        Me.ColumnLabelFour.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ColumnLabelFour.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnLabelFour.ForeColor = System.Drawing.Color.Black
        Me.ColumnLabelFour.Location = New System.Drawing.Point(281, 13)
        Me.ColumnLabelFour.Name = "ColumnLabelFour"
        Me.ColumnLabelFour.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnLabelFour.Size = New System.Drawing.Size(27, 13)
        Me.ColumnLabelFour.TabIndex = 14
        Me.ColumnLabelFour.Text = "min."
        Me.ColumnLabelFour.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ColumnLabelThree
        '
        Me.ColumnLabelThree.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ColumnLabelThree.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnLabelThree.ForeColor = System.Drawing.Color.Black
        Me.ColumnLabelThree.Location = New System.Drawing.Point(247, 13)
        Me.ColumnLabelThree.Name = "ColumnLabelThree"
        Me.ColumnLabelThree.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnLabelThree.Size = New System.Drawing.Size(27, 13)
        Me.ColumnLabelThree.TabIndex = 13
        Me.ColumnLabelThree.Text = "min."
        Me.ColumnLabelThree.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ColumnLabelTwo
        '
        Me.ColumnLabelTwo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ColumnLabelTwo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnLabelTwo.ForeColor = System.Drawing.Color.Black
        Me.ColumnLabelTwo.Location = New System.Drawing.Point(214, 13)
        Me.ColumnLabelTwo.Name = "ColumnLabelTwo"
        Me.ColumnLabelTwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnLabelTwo.Size = New System.Drawing.Size(27, 13)
        Me.ColumnLabelTwo.TabIndex = 12
        Me.ColumnLabelTwo.Text = "min."
        Me.ColumnLabelTwo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ColumnLabelOne
        '
        Me.ColumnLabelOne.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ColumnLabelOne.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnLabelOne.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnLabelOne.ForeColor = System.Drawing.Color.Black
        Me.ColumnLabelOne.Location = New System.Drawing.Point(167, 29)
        Me.ColumnLabelOne.Name = "ColumnLabelOne"
        Me.ColumnLabelOne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnLabelOne.Size = New System.Drawing.Size(40, 17)
        Me.ColumnLabelOne.TabIndex = 10
        Me.ColumnLabelOne.Text = "Only:"
        Me.ColumnLabelOne.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FootnoteLabel
        '
        Me.FootnoteLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FootnoteLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FootnoteLabel.ForeColor = System.Drawing.Color.Black
        Me.FootnoteLabel.Location = New System.Drawing.Point(109, 359)
        Me.FootnoteLabel.Name = "FootnoteLabel"
        Me.FootnoteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FootnoteLabel.Size = New System.Drawing.Size(313, 13)
        Me.FootnoteLabel.TabIndex = 69
        Me.FootnoteLabel.Text = ""
        Me.FootnoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FootnoteYesRadio
        '
        Me.FootnoteYesRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FootnoteYesRadio.Checked = True
        Me.FootnoteYesRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.FootnoteYesRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FootnoteYesRadio.Location = New System.Drawing.Point(88, 359)
        Me.FootnoteYesRadio.Name = "FootnoteYesRadio"
        Me.FootnoteYesRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FootnoteYesRadio.Size = New System.Drawing.Size(13, 15)
        Me.FootnoteYesRadio.TabIndex = 72
        Me.FootnoteYesRadio.TabStop = True
        Me.FootnoteYesRadio.UseVisualStyleBackColor = False
        '
        'FootnoteNoRadio
        '
        Me.FootnoteNoRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FootnoteNoRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.FootnoteNoRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FootnoteNoRadio.Location = New System.Drawing.Point(43, 359)
        Me.FootnoteNoRadio.Name = "FootnoteNoRadio"
        Me.FootnoteNoRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FootnoteNoRadio.Size = New System.Drawing.Size(13, 15)
        Me.FootnoteNoRadio.TabIndex = 71
        Me.FootnoteNoRadio.TabStop = True
        Me.FootnoteNoRadio.UseVisualStyleBackColor = False
        '
        'YesLabel
        '
        Me.YesLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.YesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YesLabel.ForeColor = System.Drawing.Color.Black
        Me.YesLabel.Location = New System.Drawing.Point(15, 361)
        Me.YesLabel.Name = "YesLabel"
        Me.YesLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.YesLabel.Size = New System.Drawing.Size(25, 13)
        Me.YesLabel.TabIndex = 73
        Me.YesLabel.Text = ""
        Me.YesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NoLabel
        '
        Me.NoLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.NoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoLabel.ForeColor = System.Drawing.Color.Black
        Me.NoLabel.Location = New System.Drawing.Point(56, 361)
        Me.NoLabel.Name = "NoLabel"
        Me.NoLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoLabel.Size = New System.Drawing.Size(28, 13)
        Me.NoLabel.TabIndex = 74
        Me.NoLabel.Text = ""
        Me.NoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DialogNum_parole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(447, 387)
        Me.ControlBox = False
        Me.Controls.Add(Me.YesLabel)
        Me.Controls.Add(Me.NoLabel)
        Me.Controls.Add(Me.FootnoteYesRadio)
        Me.Controls.Add(Me.FootnoteNoRadio)
        Me.Controls.Add(Me.FootnoteLabel)
        Me.Controls.Add(Me.MainGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogNum_parole"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lexicon"
        Me.TopMost = True
        Me.MessageGroup.ResumeLayout(False)
        Me.NoteGroup.ResumeLayout(False)
        Me.SecondGroup.ResumeLayout(False)
        Me.FirstGroup.ResumeLayout(False)
        Me.ModeGroup.ResumeLayout(False)
        Me.CountGroup.ResumeLayout(False)
        Me.MainGroup.ResumeLayout(False)
        Me.DetailsGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Tooltips As System.Windows.Forms.ToolTip
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents HelpButton As System.Windows.Forms.Button
    Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents MessageGroup As System.Windows.Forms.GroupBox
    Public WithEvents MessageLabel As System.Windows.Forms.Label
    Public WithEvents MessageDetailLabel As System.Windows.Forms.Label
    Public WithEvents NoteGroup As System.Windows.Forms.GroupBox
    Public WithEvents NoteLabel As System.Windows.Forms.Label
    Public WithEvents GroupCaptionLabel As System.Windows.Forms.Label
    Public WithEvents SecondGroup As System.Windows.Forms.GroupBox
    Public WithEvents SecondGroupLabel As System.Windows.Forms.Label
    Public WithEvents FirstGroup As System.Windows.Forms.GroupBox
    Public WithEvents ModeGroup As System.Windows.Forms.GroupBox
    Public WithEvents ModeLabel As System.Windows.Forms.Label
    Public WithEvents SizeLabel As System.Windows.Forms.Label
    Public WithEvents CountGroup As System.Windows.Forms.GroupBox
    Public WithEvents CountComboBox As System.Windows.Forms.ComboBox
    Public WithEvents PrimaryRadio As System.Windows.Forms.RadioButton
    Public WithEvents SecondaryRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MainGroup As System.Windows.Forms.GroupBox
    Public WithEvents FootnoteLabel As System.Windows.Forms.Label
    Public WithEvents FootnoteYesRadio As System.Windows.Forms.RadioButton
    Public WithEvents FootnoteNoRadio As System.Windows.Forms.RadioButton
    Public WithEvents YesLabel As System.Windows.Forms.Label
    Public WithEvents NoLabel As System.Windows.Forms.Label
    Public WithEvents CountCaptionLabel As System.Windows.Forms.Label
    Public WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Public WithEvents OptionOneRadio As System.Windows.Forms.RadioButton
    Public WithEvents OptionTwoRadio As System.Windows.Forms.RadioButton
    Public WithEvents OptionThreeRadio As System.Windows.Forms.RadioButton
    Public WithEvents OptionFourRadio As System.Windows.Forms.RadioButton
    Public WithEvents OptionFiveRadio As System.Windows.Forms.RadioButton
    Public WithEvents DetailLabelOne As System.Windows.Forms.Label
    Public WithEvents DetailLabelTwo As System.Windows.Forms.Label
    Public WithEvents DetailLabelThree As System.Windows.Forms.Label
    Public WithEvents ColumnLabelSix As System.Windows.Forms.Label
    Public WithEvents ColumnLabelFive As System.Windows.Forms.Label
    Public WithEvents ColumnLabelFour As System.Windows.Forms.Label
    Public WithEvents ColumnLabelThree As System.Windows.Forms.Label
    Public WithEvents ColumnLabelTwo As System.Windows.Forms.Label
    Public WithEvents ColumnLabelOne As System.Windows.Forms.Label
#End Region
End Class

<CompilerServices.DesignerGenerated()> _
Partial Class OptionsDialog4
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsDialog4))
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.MainGroup = New System.Windows.Forms.GroupBox()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.OptionYesRadio = New System.Windows.Forms.RadioButton()
        Me.OptionNoRadio = New System.Windows.Forms.RadioButton()
        Me.OptionsLabel = New System.Windows.Forms.Label()
        Me.TextGroup = New System.Windows.Forms.GroupBox()
        Me.DescriptionBox = New System.Windows.Forms.TextBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.LimitGroup = New System.Windows.Forms.GroupBox()
        Me.LimitUpDown = New System.Windows.Forms.NumericUpDown()
        Me.LimitLabel = New System.Windows.Forms.Label()
        Me.CountGroup = New System.Windows.Forms.GroupBox()
        Me.CountUpDown = New System.Windows.Forms.NumericUpDown()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.HeaderGroup = New System.Windows.Forms.GroupBox()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.NoticeLabel = New System.Windows.Forms.Label()
        Me.ModeGroup = New System.Windows.Forms.GroupBox()
        Me.EnableLimitRadio = New System.Windows.Forms.RadioButton()
        Me.DisableLimitRadio = New System.Windows.Forms.RadioButton()
        Me.ModeLabel = New System.Windows.Forms.Label()
        Me.LineOneLabel = New System.Windows.Forms.Label()
        Me.LineTwoLabel = New System.Windows.Forms.Label()
        Me.LineThreeLabel = New System.Windows.Forms.Label()
        Me.MainGroup.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.TextGroup.SuspendLayout()
        Me.LimitGroup.SuspendLayout()
        CType(Me.LimitUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CountGroup.SuspendLayout()
        CType(Me.CountUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderGroup.SuspendLayout()
        Me.ModeGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'HelpToolTip
        '
        Me.HelpToolTip.BackColor = System.Drawing.Color.LightSteelBlue
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.Color.AliceBlue
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Image = CType(resources.GetObject("HelpButton.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(481, 436)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(4)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(46, 46)
        Me.HelpButton.TabIndex = 93
        Me.HelpButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HelpToolTip.SetToolTip(Me.HelpButton, "")
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'MainGroup
        '
        Me.MainGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MainGroup.Controls.Add(Me.OptionsGroup)
        Me.MainGroup.Controls.Add(Me.TextGroup)
        Me.MainGroup.Controls.Add(Me.CloseButton)
        Me.MainGroup.Controls.Add(Me.OkButton)
        Me.MainGroup.Controls.Add(Me.LimitGroup)
        Me.MainGroup.Controls.Add(Me.CountGroup)
        Me.MainGroup.Controls.Add(Me.HelpButton)
        Me.MainGroup.Controls.Add(Me.HeaderGroup)
        Me.MainGroup.Controls.Add(Me.ModeGroup)
        Me.MainGroup.Location = New System.Drawing.Point(15, 0)
        Me.MainGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.MainGroup.Name = "MainGroup"
        Me.MainGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.MainGroup.Size = New System.Drawing.Size(606, 490)
        Me.MainGroup.TabIndex = 93
        Me.MainGroup.TabStop = False
        '
        'OptionsGroup
        '
        Me.OptionsGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionsGroup.Controls.Add(Me.OptionYesRadio)
        Me.OptionsGroup.Controls.Add(Me.OptionNoRadio)
        Me.OptionsGroup.Controls.Add(Me.OptionsLabel)
        Me.OptionsGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.OptionsGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionsGroup.Location = New System.Drawing.Point(17, 421)
        Me.OptionsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup.Name = "OptionsGroup"
        Me.OptionsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.OptionsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionsGroup.Size = New System.Drawing.Size(386, 61)
        Me.OptionsGroup.TabIndex = 103
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = ""
        '
        'OptionYesRadio
        '
        Me.OptionYesRadio.AutoSize = True
        Me.OptionYesRadio.Checked = True
        Me.OptionYesRadio.Location = New System.Drawing.Point(322, 28)
        Me.OptionYesRadio.Name = "OptionYesRadio"
        Me.OptionYesRadio.Size = New System.Drawing.Size(50, 21)
        Me.OptionYesRadio.TabIndex = 22
        Me.OptionYesRadio.TabStop = True
        Me.OptionYesRadio.Text = ""
        Me.OptionYesRadio.UseVisualStyleBackColor = True
        '
        'OptionNoRadio
        '
        Me.OptionNoRadio.AutoSize = True
        Me.OptionNoRadio.Location = New System.Drawing.Point(258, 28)
        Me.OptionNoRadio.Name = "OptionNoRadio"
        Me.OptionNoRadio.Size = New System.Drawing.Size(56, 21)
        Me.OptionNoRadio.TabIndex = 21
        Me.OptionNoRadio.Text = ""
        Me.OptionNoRadio.UseVisualStyleBackColor = True
        '
        'OptionsLabel
        '
        Me.OptionsLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionsLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.OptionsLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionsLabel.Location = New System.Drawing.Point(16, 28)
        Me.OptionsLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OptionsLabel.Name = "OptionsLabel"
        Me.OptionsLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionsLabel.Size = New System.Drawing.Size(220, 21)
        Me.OptionsLabel.TabIndex = 20
        Me.OptionsLabel.Text = ""
        Me.OptionsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextGroup
        '
        Me.TextGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TextGroup.Controls.Add(Me.DescriptionBox)
        Me.TextGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TextGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TextGroup.ForeColor = System.Drawing.Color.Black
        Me.TextGroup.Location = New System.Drawing.Point(17, 294)
        Me.TextGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.TextGroup.Name = "TextGroup"
        Me.TextGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.TextGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextGroup.Size = New System.Drawing.Size(572, 119)
        Me.TextGroup.TabIndex = 102
        Me.TextGroup.TabStop = False
        Me.TextGroup.Text = ""
        '
        'DescriptionBox
        '
        Me.DescriptionBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DescriptionBox.Location = New System.Drawing.Point(0, 17)
        Me.DescriptionBox.Multiline = True
        Me.DescriptionBox.Name = "DescriptionBox"
        Me.DescriptionBox.ReadOnly = True
        Me.DescriptionBox.Size = New System.Drawing.Size(572, 102)
        Me.DescriptionBox.TabIndex = 0
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.AliceBlue
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Image = CType(resources.GetObject("CloseButton.Image"), System.Drawing.Image)
        Me.CloseButton.Location = New System.Drawing.Point(420, 436)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(46, 46)
        Me.CloseButton.TabIndex = 101
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Image = CType(resources.GetObject("OkButton.Image"), System.Drawing.Image)
        Me.OkButton.Location = New System.Drawing.Point(541, 436)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(4)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(48, 46)
        Me.OkButton.TabIndex = 100
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'LimitGroup
        '
        Me.LimitGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LimitGroup.Controls.Add(Me.LimitUpDown)
        Me.LimitGroup.Controls.Add(Me.LimitLabel)
        Me.LimitGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LimitGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LimitGroup.Location = New System.Drawing.Point(339, 225)
        Me.LimitGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.LimitGroup.Name = "LimitGroup"
        Me.LimitGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.LimitGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LimitGroup.Size = New System.Drawing.Size(249, 61)
        Me.LimitGroup.TabIndex = 98
        Me.LimitGroup.TabStop = False
        Me.LimitGroup.Text = ""
        '
        'LimitUpDown
        '
        Me.LimitUpDown.BackColor = System.Drawing.Color.AliceBlue
        Me.LimitUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitUpDown.Location = New System.Drawing.Point(175, 22)
        Me.LimitUpDown.Margin = New System.Windows.Forms.Padding(4)
        Me.LimitUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.LimitUpDown.Name = "LimitUpDown"
        Me.LimitUpDown.ReadOnly = True
        Me.LimitUpDown.Size = New System.Drawing.Size(56, 24)
        Me.LimitUpDown.TabIndex = 92
        Me.LimitUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LimitLabel
        '
        Me.LimitLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LimitLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LimitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LimitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LimitLabel.Location = New System.Drawing.Point(51, 28)
        Me.LimitLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LimitLabel.Name = "LimitLabel"
        Me.LimitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LimitLabel.Size = New System.Drawing.Size(114, 20)
        Me.LimitLabel.TabIndex = 23
        Me.LimitLabel.Text = ""
        Me.LimitLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CountGroup
        '
        Me.CountGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CountGroup.Controls.Add(Me.CountUpDown)
        Me.CountGroup.Controls.Add(Me.CountLabel)
        Me.CountGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CountGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CountGroup.Location = New System.Drawing.Point(17, 225)
        Me.CountGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.CountGroup.Name = "CountGroup"
        Me.CountGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.CountGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountGroup.Size = New System.Drawing.Size(314, 61)
        Me.CountGroup.TabIndex = 97
        Me.CountGroup.TabStop = False
        Me.CountGroup.Text = ""
        Me.CountGroup.Visible = False
        '
        'CountUpDown
        '
        Me.CountUpDown.BackColor = System.Drawing.Color.AliceBlue
        Me.CountUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountUpDown.Location = New System.Drawing.Point(242, 21)
        Me.CountUpDown.Margin = New System.Windows.Forms.Padding(4)
        Me.CountUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.CountUpDown.Name = "CountUpDown"
        Me.CountUpDown.ReadOnly = True
        Me.CountUpDown.Size = New System.Drawing.Size(56, 24)
        Me.CountUpDown.TabIndex = 91
        Me.CountUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CountLabel
        '
        Me.CountLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CountLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CountLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CountLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CountLabel.Location = New System.Drawing.Point(88, 28)
        Me.CountLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CountLabel.Name = "CountLabel"
        Me.CountLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountLabel.Size = New System.Drawing.Size(148, 21)
        Me.CountLabel.TabIndex = 19
        Me.CountLabel.Text = ""
        Me.CountLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HeaderGroup
        '
        Me.HeaderGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.HeaderGroup.Controls.Add(Me.WarningLabel)
        Me.HeaderGroup.Controls.Add(Me.NoticeLabel)
        Me.HeaderGroup.ForeColor = System.Drawing.Color.FromArgb(0, 0, 128)
        Me.HeaderGroup.Location = New System.Drawing.Point(16, 15)
        Me.HeaderGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.HeaderGroup.Name = "HeaderGroup"
        Me.HeaderGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.HeaderGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderGroup.Size = New System.Drawing.Size(572, 81)
        Me.HeaderGroup.TabIndex = 96
        Me.HeaderGroup.TabStop = False
        '
        'WarningLabel
        '
        Me.WarningLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.WarningLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.WarningLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.WarningLabel.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0)
        Me.WarningLabel.Location = New System.Drawing.Point(10, 20)
        Me.WarningLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.WarningLabel.Name = "WarningLabel"
        Me.WarningLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WarningLabel.Size = New System.Drawing.Size(559, 30)
        Me.WarningLabel.TabIndex = 13
        Me.WarningLabel.Text = ""
        '
        'NoticeLabel
        '
        Me.NoticeLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.NoticeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.NoticeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NoticeLabel.ForeColor = System.Drawing.Color.FromArgb(192, 0, 0)
        Me.NoticeLabel.Location = New System.Drawing.Point(10, 50)
        Me.NoticeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NoticeLabel.Name = "NoticeLabel"
        Me.NoticeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoticeLabel.Size = New System.Drawing.Size(540, 22)
        Me.NoticeLabel.TabIndex = 12
        Me.NoticeLabel.Text = ""
        '
        'ModeGroup
        '
        Me.ModeGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ModeGroup.Controls.Add(Me.EnableLimitRadio)
        Me.ModeGroup.Controls.Add(Me.DisableLimitRadio)
        Me.ModeGroup.Controls.Add(Me.ModeLabel)
        Me.ModeGroup.Controls.Add(Me.LineOneLabel)
        Me.ModeGroup.Controls.Add(Me.LineTwoLabel)
        Me.ModeGroup.Controls.Add(Me.LineThreeLabel)
        Me.ModeGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ModeGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ModeGroup.ForeColor = System.Drawing.Color.Black
        Me.ModeGroup.Location = New System.Drawing.Point(16, 98)
        Me.ModeGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ModeGroup.Name = "ModeGroup"
        Me.ModeGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.ModeGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeGroup.Size = New System.Drawing.Size(572, 119)
        Me.ModeGroup.TabIndex = 95
        Me.ModeGroup.TabStop = False
        Me.ModeGroup.Text = ""
        '
        'EnableLimitRadio
        '
        Me.EnableLimitRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.EnableLimitRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.EnableLimitRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.EnableLimitRadio.Location = New System.Drawing.Point(20, 70)
        Me.EnableLimitRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.EnableLimitRadio.Name = "EnableLimitRadio"
        Me.EnableLimitRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnableLimitRadio.Size = New System.Drawing.Size(21, 21)
        Me.EnableLimitRadio.TabIndex = 8
        Me.EnableLimitRadio.TabStop = True
        Me.EnableLimitRadio.Text = ""
        Me.EnableLimitRadio.UseVisualStyleBackColor = False
        '
        'DisableLimitRadio
        '
        Me.DisableLimitRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DisableLimitRadio.Checked = True
        Me.DisableLimitRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.DisableLimitRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DisableLimitRadio.Location = New System.Drawing.Point(20, 29)
        Me.DisableLimitRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.DisableLimitRadio.Name = "DisableLimitRadio"
        Me.DisableLimitRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DisableLimitRadio.Size = New System.Drawing.Size(21, 21)
        Me.DisableLimitRadio.TabIndex = 7
        Me.DisableLimitRadio.TabStop = True
        Me.DisableLimitRadio.Text = ""
        Me.DisableLimitRadio.UseVisualStyleBackColor = False
        '
        'ModeLabel
        '
        Me.ModeLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ModeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ModeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ModeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModeLabel.Location = New System.Drawing.Point(46, 88)
        Me.ModeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ModeLabel.Name = "ModeLabel"
        Me.ModeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeLabel.Size = New System.Drawing.Size(512, 21)
        Me.ModeLabel.TabIndex = 20
        Me.ModeLabel.Text = ""
        '
        'LineOneLabel
        '
        Me.LineOneLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LineOneLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineOneLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LineOneLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LineOneLabel.Location = New System.Drawing.Point(46, 48)
        Me.LineOneLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LineOneLabel.Name = "LineOneLabel"
        Me.LineOneLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LineOneLabel.Size = New System.Drawing.Size(512, 21)
        Me.LineOneLabel.TabIndex = 14
        Me.LineOneLabel.Text = ""
        Me.LineOneLabel.Visible = False
        '
        'LineTwoLabel
        '
        Me.LineTwoLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LineTwoLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineTwoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LineTwoLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LineTwoLabel.Location = New System.Drawing.Point(46, 71)
        Me.LineTwoLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LineTwoLabel.Name = "LineTwoLabel"
        Me.LineTwoLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LineTwoLabel.Size = New System.Drawing.Size(512, 21)
        Me.LineTwoLabel.TabIndex = 10
        Me.LineTwoLabel.Text = ""
        '
        'LineThreeLabel
        '
        Me.LineThreeLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LineThreeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineThreeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LineThreeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LineThreeLabel.Location = New System.Drawing.Point(46, 30)
        Me.LineThreeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LineThreeLabel.Name = "LineThreeLabel"
        Me.LineThreeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LineThreeLabel.Size = New System.Drawing.Size(512, 21)
        Me.LineThreeLabel.TabIndex = 9
        Me.LineThreeLabel.Text = ""
        '
        'OptionsDialog4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(627, 503)
        Me.ControlBox = False
        Me.Controls.Add(Me.MainGroup)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsDialog4"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.TopMost = True
        Me.MainGroup.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        Me.TextGroup.ResumeLayout(False)
        Me.TextGroup.PerformLayout()
        Me.LimitGroup.ResumeLayout(False)
        CType(Me.LimitUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CountGroup.ResumeLayout(False)
        CType(Me.CountUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderGroup.ResumeLayout(False)
        Me.ModeGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public HelpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents MainGroup As System.Windows.Forms.GroupBox
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents LimitGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LimitUpDown As System.Windows.Forms.NumericUpDown
    Public WithEvents LimitLabel As System.Windows.Forms.Label
    Public WithEvents CountGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CountUpDown As System.Windows.Forms.NumericUpDown
    Public WithEvents CountLabel As System.Windows.Forms.Label
    Public WithEvents HelpButton As System.Windows.Forms.Button
    Public WithEvents HeaderGroup As System.Windows.Forms.GroupBox
    Public WithEvents WarningLabel As System.Windows.Forms.Label
    Public WithEvents NoticeLabel As System.Windows.Forms.Label
    Public WithEvents ModeGroup As System.Windows.Forms.GroupBox
    Public WithEvents EnableLimitRadio As System.Windows.Forms.RadioButton
    Public WithEvents DisableLimitRadio As System.Windows.Forms.RadioButton
    Public WithEvents ModeLabel As System.Windows.Forms.Label
    Public WithEvents LineOneLabel As System.Windows.Forms.Label
    Public WithEvents LineTwoLabel As System.Windows.Forms.Label
    Public WithEvents LineThreeLabel As System.Windows.Forms.Label
    Public WithEvents TextGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DescriptionBox As System.Windows.Forms.TextBox
    Public WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OptionYesRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OptionNoRadio As System.Windows.Forms.RadioButton
    Public WithEvents OptionsLabel As System.Windows.Forms.Label
End Class

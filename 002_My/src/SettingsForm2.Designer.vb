<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm2
    Inherits System.Windows.Forms.Form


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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm2))
        Me.LevelOneRadio = New System.Windows.Forms.RadioButton()
        Me.LevelTwoRadio = New System.Windows.Forms.RadioButton()
        Me.LevelThreeRadio = New System.Windows.Forms.RadioButton()
        Me.LevelFourRadio = New System.Windows.Forms.RadioButton()
        Me.LevelFiveRadio = New System.Windows.Forms.RadioButton()
        Me.LevelHeaderLabel = New System.Windows.Forms.Label()
        Me.ButtonTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.OkButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ModeLabel = New System.Windows.Forms.Label()
        Me.OptionRadioA = New System.Windows.Forms.RadioButton()
        Me.OptionRadioB = New System.Windows.Forms.RadioButton()
        Me.OptionRadioC = New System.Windows.Forms.RadioButton()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.OptionRadioD = New System.Windows.Forms.RadioButton()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.LevelGroup = New System.Windows.Forms.GroupBox()
        Me.FiveLabel = New System.Windows.Forms.Label()
        Me.FourLabel = New System.Windows.Forms.Label()
        Me.ThreeLabel = New System.Windows.Forms.Label()
        Me.TwoLabel = New System.Windows.Forms.Label()
        Me.OneLabel = New System.Windows.Forms.Label()
        Me.ScaleTitleLabel = New System.Windows.Forms.Label()
        Me.OptionRadioE = New System.Windows.Forms.RadioButton()
        Me.CancelLinkLabel = New System.Windows.Forms.Label()
        Me.OptionRadioF = New System.Windows.Forms.RadioButton()
        Me.OptionRadioG = New System.Windows.Forms.RadioButton()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.OptionRadioJ = New System.Windows.Forms.RadioButton()
        Me.SubtitleLabel = New System.Windows.Forms.Label()
        Me.OptionRadioH = New System.Windows.Forms.RadioButton()
        Me.OptionRadioI = New System.Windows.Forms.RadioButton()
        Me.OptionTextLabelA = New System.Windows.Forms.Label()
        Me.OptionTextLabelB = New System.Windows.Forms.Label()
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.ColumnLabelA = New System.Windows.Forms.Label()
        Me.ColumnLabelB = New System.Windows.Forms.Label()
        Me.ColumnLabelC = New System.Windows.Forms.Label()
        Me.ColumnLabelD = New System.Windows.Forms.Label()
        Me.ColumnLabelE = New System.Windows.Forms.Label()
        Me.ColumnTitleLabel = New System.Windows.Forms.Label()
        Me.ColumnLabelF = New System.Windows.Forms.Label()
        Me.ColumnLabelG = New System.Windows.Forms.Label()
        Me.FooterGroup = New System.Windows.Forms.GroupBox()
        Me.ExpiryLabel = New System.Windows.Forms.Label()
        Me.NoteGroup = New System.Windows.Forms.GroupBox()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SummaryGroup = New System.Windows.Forms.GroupBox()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.HeaderGroup = New System.Windows.Forms.GroupBox()
        Me.MainGroup = New System.Windows.Forms.GroupBox()
        Me.ActionGroup = New System.Windows.Forms.GroupBox()
        Me.OptionRadioM = New System.Windows.Forms.RadioButton()
        Me.OptionRadioN = New System.Windows.Forms.RadioButton()
        Me.ActionLabelA = New System.Windows.Forms.Label()
        Me.ActionLabelB = New System.Windows.Forms.Label()
        Me.ActionLabelC = New System.Windows.Forms.Label()
        Me.BottomGroup = New System.Windows.Forms.GroupBox()
        Me.TimeLabel = New System.Windows.Forms.Label()
        Me.DayLabel = New System.Windows.Forms.Label()
        Me.BottomLabel = New System.Windows.Forms.Label()
        Me.OptionRadioK = New System.Windows.Forms.RadioButton()
        Me.OptionRadioL = New System.Windows.Forms.RadioButton()
        Me.LevelGroup.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.DetailsGroup.SuspendLayout()
        Me.FooterGroup.SuspendLayout()
        Me.NoteGroup.SuspendLayout()
        Me.SummaryGroup.SuspendLayout()
        Me.HeaderGroup.SuspendLayout()
        Me.MainGroup.SuspendLayout()
        Me.ActionGroup.SuspendLayout()
        Me.BottomGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'LevelOneRadio
        '
        Me.LevelOneRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LevelOneRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.LevelOneRadio.Enabled = False
        Me.LevelOneRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LevelOneRadio.Location = New System.Drawing.Point(275, 38)
        Me.LevelOneRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.LevelOneRadio.Name = ""
        Me.LevelOneRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LevelOneRadio.Size = New System.Drawing.Size(21, 16)
        Me.LevelOneRadio.TabIndex = 26
        Me.LevelOneRadio.TabStop = True
        Me.LevelOneRadio.Text = ""
        Me.LevelOneRadio.UseVisualStyleBackColor = False
        '
        'LevelTwoRadio
        '
        Me.LevelTwoRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LevelTwoRadio.Checked = True
        Me.LevelTwoRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.LevelTwoRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LevelTwoRadio.Location = New System.Drawing.Point(316, 38)
        Me.LevelTwoRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.LevelTwoRadio.Name = ""
        Me.LevelTwoRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LevelTwoRadio.Size = New System.Drawing.Size(21, 16)
        Me.LevelTwoRadio.TabIndex = 25
        Me.LevelTwoRadio.TabStop = True
        Me.LevelTwoRadio.Text = ""
        Me.LevelTwoRadio.UseVisualStyleBackColor = False
        '
        'LevelThreeRadio
        '
        Me.LevelThreeRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LevelThreeRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.LevelThreeRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LevelThreeRadio.Location = New System.Drawing.Point(359, 34)
        Me.LevelThreeRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.LevelThreeRadio.Name = ""
        Me.LevelThreeRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LevelThreeRadio.Size = New System.Drawing.Size(21, 25)
        Me.LevelThreeRadio.TabIndex = 24
        Me.LevelThreeRadio.TabStop = True
        Me.LevelThreeRadio.Text = ""
        Me.LevelThreeRadio.UseVisualStyleBackColor = False
        '
        'LevelFourRadio
        '
        Me.LevelFourRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LevelFourRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.LevelFourRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LevelFourRadio.Location = New System.Drawing.Point(400, 34)
        Me.LevelFourRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.LevelFourRadio.Name = ""
        Me.LevelFourRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LevelFourRadio.Size = New System.Drawing.Size(21, 25)
        Me.LevelFourRadio.TabIndex = 23
        Me.LevelFourRadio.TabStop = True
        Me.LevelFourRadio.Text = ""
        Me.LevelFourRadio.UseVisualStyleBackColor = False
        '
        'LevelFiveRadio
        '
        Me.LevelFiveRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LevelFiveRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.LevelFiveRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LevelFiveRadio.Location = New System.Drawing.Point(441, 34)
        Me.LevelFiveRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.LevelFiveRadio.Name = ""
        Me.LevelFiveRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LevelFiveRadio.Size = New System.Drawing.Size(21, 25)
        Me.LevelFiveRadio.TabIndex = 22
        Me.LevelFiveRadio.TabStop = True
        Me.LevelFiveRadio.Text = ""
        Me.LevelFiveRadio.UseVisualStyleBackColor = False
        '
        'LevelHeaderLabel
        '
        Me.LevelHeaderLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LevelHeaderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LevelHeaderLabel.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LevelHeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.LevelHeaderLabel.Location = New System.Drawing.Point(4, 50)
        Me.LevelHeaderLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LevelHeaderLabel.Name = ""
        Me.LevelHeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LevelHeaderLabel.Size = New System.Drawing.Size(195, 21)
        Me.LevelHeaderLabel.TabIndex = 37
        Me.LevelHeaderLabel.Text = ""
        Me.LevelHeaderLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ButtonTips
        '
        Me.ButtonTips.BackColor = System.Drawing.Color.LightSteelBlue
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.OkButton.Location = New System.Drawing.Point(459, 131)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(4)
        Me.OkButton.Name = ""
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(48, 46)
        Me.OkButton.TabIndex = 59
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonTips.SetToolTip(Me.OkButton, "")
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.Color.AliceBlue
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(459, 76)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(4)
        Me.HelpButton.Name = ""
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(46, 46)
        Me.HelpButton.TabIndex = 58
        Me.HelpButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonTips.SetToolTip(Me.HelpButton, "")
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(459, 22)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton.Name = ""
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(46, 46)
        Me.CancelButton.TabIndex = 57
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonTips.SetToolTip(Me.CancelButton, "")
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'ModeLabel
        '
        Me.ModeLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ModeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ModeLabel.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModeLabel.ForeColor = System.Drawing.Color.Black
        Me.ModeLabel.Location = New System.Drawing.Point(6, 15)
        Me.ModeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ModeLabel.Name = ""
        Me.ModeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeLabel.Size = New System.Drawing.Size(192, 18)
        Me.ModeLabel.TabIndex = 28
        Me.ModeLabel.Text = ""
        Me.ModeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OptionRadioA
        '
        Me.OptionRadioA.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionRadioA.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionRadioA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionRadioA.Location = New System.Drawing.Point(441, 34)
        Me.OptionRadioA.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionRadioA.Name = ""
        Me.OptionRadioA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionRadioA.Size = New System.Drawing.Size(21, 25)
        Me.OptionRadioA.TabIndex = 9
        Me.OptionRadioA.TabStop = True
        Me.OptionRadioA.Text = ""
        Me.OptionRadioA.UseVisualStyleBackColor = False
        '
        'OptionRadioB
        '
        Me.OptionRadioB.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionRadioB.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionRadioB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionRadioB.Location = New System.Drawing.Point(359, 34)
        Me.OptionRadioB.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionRadioB.Name = ""
        Me.OptionRadioB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionRadioB.Size = New System.Drawing.Size(21, 25)
        Me.OptionRadioB.TabIndex = 6
        Me.OptionRadioB.TabStop = True
        Me.OptionRadioB.Text = ""
        Me.OptionRadioB.UseVisualStyleBackColor = False
        '
        'OptionRadioC
        '
        Me.OptionRadioC.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionRadioC.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionRadioC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionRadioC.Location = New System.Drawing.Point(400, 34)
        Me.OptionRadioC.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionRadioC.Name = ""
        Me.OptionRadioC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionRadioC.Size = New System.Drawing.Size(21, 25)
        Me.OptionRadioC.TabIndex = 8
        Me.OptionRadioC.TabStop = True
        Me.OptionRadioC.Text = ""
        Me.OptionRadioC.UseVisualStyleBackColor = False
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.Black
        Me.StatusLabel.Location = New System.Drawing.Point(2, 32)
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel.Name = ""
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(196, 21)
        Me.StatusLabel.TabIndex = 27
        Me.StatusLabel.Text = ""
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OptionRadioD
        '
        Me.OptionRadioD.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionRadioD.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionRadioD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionRadioD.Location = New System.Drawing.Point(316, 38)
        Me.OptionRadioD.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionRadioD.Name = ""
        Me.OptionRadioD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionRadioD.Size = New System.Drawing.Size(21, 16)
        Me.OptionRadioD.TabIndex = 4
        Me.OptionRadioD.TabStop = True
        Me.OptionRadioD.Text = ""
        Me.OptionRadioD.UseVisualStyleBackColor = False
        '
        'HeaderLabel
        '
        Me.HeaderLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.HeaderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeaderLabel.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.HeaderLabel.Location = New System.Drawing.Point(4, 24)
        Me.HeaderLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HeaderLabel.Name = ""
        Me.HeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLabel.Size = New System.Drawing.Size(195, 19)
        Me.HeaderLabel.TabIndex = 30
        Me.HeaderLabel.Text = ""
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LevelGroup
        '
        Me.LevelGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LevelGroup.Controls.Add(Me.LevelOneRadio)
        Me.LevelGroup.Controls.Add(Me.LevelTwoRadio)
        Me.LevelGroup.Controls.Add(Me.LevelThreeRadio)
        Me.LevelGroup.Controls.Add(Me.LevelFourRadio)
        Me.LevelGroup.Controls.Add(Me.LevelFiveRadio)
        Me.LevelGroup.Controls.Add(Me.LevelHeaderLabel)
        Me.LevelGroup.Controls.Add(Me.ModeLabel)
        Me.LevelGroup.Controls.Add(Me.StatusLabel)
        Me.LevelGroup.Controls.Add(Me.FiveLabel)
        Me.LevelGroup.Controls.Add(Me.FourLabel)
        Me.LevelGroup.Controls.Add(Me.ThreeLabel)
        Me.LevelGroup.Controls.Add(Me.TwoLabel)
        Me.LevelGroup.Controls.Add(Me.OneLabel)
        Me.LevelGroup.Controls.Add(Me.ScaleTitleLabel)
        Me.LevelGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LevelGroup.Location = New System.Drawing.Point(9, 381)
        Me.LevelGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.LevelGroup.Name = ""
        Me.LevelGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.LevelGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LevelGroup.Size = New System.Drawing.Size(500, 75)
        Me.LevelGroup.TabIndex = 60
        Me.LevelGroup.TabStop = False
        '
        'FiveLabel
        '
        Me.FiveLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FiveLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FiveLabel.ForeColor = System.Drawing.Color.Black
        Me.FiveLabel.Location = New System.Drawing.Point(434, 16)
        Me.FiveLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FiveLabel.Name = ""
        Me.FiveLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FiveLabel.Size = New System.Drawing.Size(34, 16)
        Me.FiveLabel.TabIndex = 21
        Me.FiveLabel.Text = ""
        Me.FiveLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FourLabel
        '
        Me.FourLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FourLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FourLabel.ForeColor = System.Drawing.Color.Black
        Me.FourLabel.Location = New System.Drawing.Point(392, 16)
        Me.FourLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FourLabel.Name = ""
        Me.FourLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FourLabel.Size = New System.Drawing.Size(34, 16)
        Me.FourLabel.TabIndex = 15
        Me.FourLabel.Text = ""
        Me.FourLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ThreeLabel
        '
        Me.ThreeLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ThreeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThreeLabel.ForeColor = System.Drawing.Color.Black
        Me.ThreeLabel.Location = New System.Drawing.Point(351, 16)
        Me.ThreeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ThreeLabel.Name = ""
        Me.ThreeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThreeLabel.Size = New System.Drawing.Size(34, 16)
        Me.ThreeLabel.TabIndex = 14
        Me.ThreeLabel.Text = ""
        Me.ThreeLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TwoLabel
        '
        Me.TwoLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TwoLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TwoLabel.ForeColor = System.Drawing.Color.Black
        Me.TwoLabel.Location = New System.Drawing.Point(309, 16)
        Me.TwoLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TwoLabel.Name = ""
        Me.TwoLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TwoLabel.Size = New System.Drawing.Size(34, 16)
        Me.TwoLabel.TabIndex = 13
        Me.TwoLabel.Text = ""
        Me.TwoLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'OneLabel
        '
        Me.OneLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OneLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.OneLabel.ForeColor = System.Drawing.Color.Black
        Me.OneLabel.Location = New System.Drawing.Point(268, 16)
        Me.OneLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OneLabel.Name = ""
        Me.OneLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OneLabel.Size = New System.Drawing.Size(34, 16)
        Me.OneLabel.TabIndex = 12
        Me.OneLabel.Text = ""
        Me.OneLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ScaleTitleLabel
        '
        Me.ScaleTitleLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ScaleTitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ScaleTitleLabel.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScaleTitleLabel.ForeColor = System.Drawing.Color.Black
        Me.ScaleTitleLabel.Location = New System.Drawing.Point(209, 36)
        Me.ScaleTitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ScaleTitleLabel.Name = ""
        Me.ScaleTitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScaleTitleLabel.Size = New System.Drawing.Size(50, 21)
        Me.ScaleTitleLabel.TabIndex = 10
        Me.ScaleTitleLabel.Text = ""
        Me.ScaleTitleLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OptionRadioE
        '
        Me.OptionRadioE.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionRadioE.Checked = True
        Me.OptionRadioE.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionRadioE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionRadioE.Location = New System.Drawing.Point(275, 38)
        Me.OptionRadioE.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionRadioE.Name = ""
        Me.OptionRadioE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionRadioE.Size = New System.Drawing.Size(21, 16)
        Me.OptionRadioE.TabIndex = 3
        Me.OptionRadioE.TabStop = True
        Me.OptionRadioE.Text = ""
        Me.OptionRadioE.UseVisualStyleBackColor = False
        '
        'CancelLinkLabel
        '
        Me.CancelLinkLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CancelLinkLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelLinkLabel.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelLinkLabel.ForeColor = System.Drawing.Color.Black
        Me.CancelLinkLabel.Location = New System.Drawing.Point(4, 182)
        Me.CancelLinkLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CancelLinkLabel.Name = ""
        Me.CancelLinkLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelLinkLabel.Size = New System.Drawing.Size(484, 16)
        Me.CancelLinkLabel.TabIndex = 64
        Me.CancelLinkLabel.Text = ""
        '
        'OptionRadioF
        '
        Me.OptionRadioF.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionRadioF.Checked = True
        Me.OptionRadioF.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionRadioF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionRadioF.Location = New System.Drawing.Point(440, 15)
        Me.OptionRadioF.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionRadioF.Name = ""
        Me.OptionRadioF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionRadioF.Size = New System.Drawing.Size(19, 16)
        Me.OptionRadioF.TabIndex = 50
        Me.OptionRadioF.TabStop = True
        Me.OptionRadioF.UseVisualStyleBackColor = False
        '
        'OptionRadioG
        '
        Me.OptionRadioG.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionRadioG.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionRadioG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionRadioG.Location = New System.Drawing.Point(391, 15)
        Me.OptionRadioG.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionRadioG.Name = ""
        Me.OptionRadioG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionRadioG.Size = New System.Drawing.Size(19, 16)
        Me.OptionRadioG.TabIndex = 51
        Me.OptionRadioG.TabStop = True
        Me.OptionRadioG.UseVisualStyleBackColor = False
        '
        'OptionsGroup
        '
        Me.OptionsGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionsGroup.Controls.Add(Me.OptionRadioJ)
        Me.OptionsGroup.Controls.Add(Me.SubtitleLabel)
        Me.OptionsGroup.Controls.Add(Me.OptionRadioH)
        Me.OptionsGroup.Controls.Add(Me.OptionRadioI)
        Me.OptionsGroup.Controls.Add(Me.OptionTextLabelA)
        Me.OptionsGroup.Controls.Add(Me.OptionTextLabelB)
        Me.OptionsGroup.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsGroup.ForeColor = System.Drawing.Color.Black
        Me.OptionsGroup.Location = New System.Drawing.Point(8, 205)
        Me.OptionsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup.Name = ""
        Me.OptionsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.OptionsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionsGroup.Size = New System.Drawing.Size(500, 96)
        Me.OptionsGroup.TabIndex = 65
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = ""
        '
        'OptionRadioJ
        '
        Me.OptionRadioJ.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionRadioJ.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionRadioJ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionRadioJ.Location = New System.Drawing.Point(20, 46)
        Me.OptionRadioJ.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionRadioJ.Name = ""
        Me.OptionRadioJ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionRadioJ.Size = New System.Drawing.Size(21, 21)
        Me.OptionRadioJ.TabIndex = 57
        Me.OptionRadioJ.TabStop = True
        Me.OptionRadioJ.Text = ""
        Me.OptionRadioJ.UseVisualStyleBackColor = False
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SubtitleLabel.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SubtitleLabel.ForeColor = System.Drawing.Color.Black
        Me.SubtitleLabel.Location = New System.Drawing.Point(46, 46)
        Me.SubtitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SubtitleLabel.Name = ""
        Me.SubtitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SubtitleLabel.Size = New System.Drawing.Size(449, 19)
        Me.SubtitleLabel.TabIndex = 56
        Me.SubtitleLabel.Text = ""
        Me.SubtitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OptionRadioH
        '
        Me.OptionRadioH.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionRadioH.Checked = True
        Me.OptionRadioH.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionRadioH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionRadioH.Location = New System.Drawing.Point(20, 21)
        Me.OptionRadioH.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionRadioH.Name = ""
        Me.OptionRadioH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionRadioH.Size = New System.Drawing.Size(21, 21)
        Me.OptionRadioH.TabIndex = 41
        Me.OptionRadioH.TabStop = True
        Me.OptionRadioH.Text = ""
        Me.OptionRadioH.UseVisualStyleBackColor = False
        '
        'OptionRadioI
        '
        Me.OptionRadioI.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionRadioI.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionRadioI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionRadioI.Location = New System.Drawing.Point(20, 71)
        Me.OptionRadioI.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionRadioI.Name = ""
        Me.OptionRadioI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionRadioI.Size = New System.Drawing.Size(21, 21)
        Me.OptionRadioI.TabIndex = 40
        Me.OptionRadioI.TabStop = True
        Me.OptionRadioI.Text = ""
        Me.OptionRadioI.UseVisualStyleBackColor = False
        '
        'OptionTextLabelA
        '
        Me.OptionTextLabelA.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionTextLabelA.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionTextLabelA.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionTextLabelA.ForeColor = System.Drawing.Color.Black
        Me.OptionTextLabelA.Location = New System.Drawing.Point(46, 21)
        Me.OptionTextLabelA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OptionTextLabelA.Name = ""
        Me.OptionTextLabelA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionTextLabelA.Size = New System.Drawing.Size(449, 21)
        Me.OptionTextLabelA.TabIndex = 43
        Me.OptionTextLabelA.Text = ""
        '
        'OptionTextLabelB
        '
        Me.OptionTextLabelB.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionTextLabelB.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionTextLabelB.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionTextLabelB.ForeColor = System.Drawing.Color.Black
        Me.OptionTextLabelB.Location = New System.Drawing.Point(46, 71)
        Me.OptionTextLabelB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.OptionTextLabelB.Name = ""
        Me.OptionTextLabelB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionTextLabelB.Size = New System.Drawing.Size(450, 20)
        Me.OptionTextLabelB.TabIndex = 42
        Me.OptionTextLabelB.Text = ""
        '
        'DetailsGroup
        '
        Me.DetailsGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DetailsGroup.Controls.Add(Me.OptionRadioA)
        Me.DetailsGroup.Controls.Add(Me.OptionRadioC)
        Me.DetailsGroup.Controls.Add(Me.OptionRadioB)
        Me.DetailsGroup.Controls.Add(Me.OptionRadioD)
        Me.DetailsGroup.Controls.Add(Me.OptionRadioE)
        Me.DetailsGroup.Controls.Add(Me.HeaderLabel)
        Me.DetailsGroup.Controls.Add(Me.FooterLabel)
        Me.DetailsGroup.Controls.Add(Me.ColumnLabelA)
        Me.DetailsGroup.Controls.Add(Me.ColumnLabelB)
        Me.DetailsGroup.Controls.Add(Me.ColumnLabelC)
        Me.DetailsGroup.Controls.Add(Me.ColumnLabelD)
        Me.DetailsGroup.Controls.Add(Me.ColumnLabelE)
        Me.DetailsGroup.Controls.Add(Me.ColumnTitleLabel)
        Me.DetailsGroup.ForeColor = System.Drawing.Color.Black
        Me.DetailsGroup.Location = New System.Drawing.Point(9, 305)
        Me.DetailsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.DetailsGroup.Name = ""
        Me.DetailsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.DetailsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailsGroup.Size = New System.Drawing.Size(500, 75)
        Me.DetailsGroup.TabIndex = 56
        Me.DetailsGroup.TabStop = False
        '
        'FooterLabel
        '
        Me.FooterLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FooterLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FooterLabel.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.ForeColor = System.Drawing.Color.Black
        Me.FooterLabel.Location = New System.Drawing.Point(2, 42)
        Me.FooterLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FooterLabel.Name = ""
        Me.FooterLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FooterLabel.Size = New System.Drawing.Size(196, 16)
        Me.FooterLabel.TabIndex = 29
        Me.FooterLabel.Text = ""
        Me.FooterLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ColumnLabelA
        '
        Me.ColumnLabelA.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ColumnLabelA.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnLabelA.ForeColor = System.Drawing.Color.Black
        Me.ColumnLabelA.Location = New System.Drawing.Point(434, 16)
        Me.ColumnLabelA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ColumnLabelA.Name = ""
        Me.ColumnLabelA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnLabelA.Size = New System.Drawing.Size(34, 16)
        Me.ColumnLabelA.TabIndex = 20
        Me.ColumnLabelA.Text = ""
        Me.ColumnLabelA.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ColumnLabelB
        '
        Me.ColumnLabelB.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ColumnLabelB.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnLabelB.ForeColor = System.Drawing.Color.Black
        Me.ColumnLabelB.Location = New System.Drawing.Point(391, 16)
        Me.ColumnLabelB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ColumnLabelB.Name = ""
        Me.ColumnLabelB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnLabelB.Size = New System.Drawing.Size(34, 16)
        Me.ColumnLabelB.TabIndex = 19
        Me.ColumnLabelB.Text = ""
        Me.ColumnLabelB.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ColumnLabelC
        '
        Me.ColumnLabelC.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ColumnLabelC.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnLabelC.ForeColor = System.Drawing.Color.Black
        Me.ColumnLabelC.Location = New System.Drawing.Point(350, 16)
        Me.ColumnLabelC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ColumnLabelC.Name = ""
        Me.ColumnLabelC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnLabelC.Size = New System.Drawing.Size(34, 16)
        Me.ColumnLabelC.TabIndex = 18
        Me.ColumnLabelC.Text = ""
        Me.ColumnLabelC.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ColumnLabelD
        '
        Me.ColumnLabelD.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ColumnLabelD.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnLabelD.ForeColor = System.Drawing.Color.Black
        Me.ColumnLabelD.Location = New System.Drawing.Point(309, 16)
        Me.ColumnLabelD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ColumnLabelD.Name = ""
        Me.ColumnLabelD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnLabelD.Size = New System.Drawing.Size(34, 16)
        Me.ColumnLabelD.TabIndex = 17
        Me.ColumnLabelD.Text = ""
        Me.ColumnLabelD.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ColumnLabelE
        '
        Me.ColumnLabelE.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ColumnLabelE.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnLabelE.ForeColor = System.Drawing.Color.Black
        Me.ColumnLabelE.Location = New System.Drawing.Point(266, 16)
        Me.ColumnLabelE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ColumnLabelE.Name = ""
        Me.ColumnLabelE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnLabelE.Size = New System.Drawing.Size(34, 16)
        Me.ColumnLabelE.TabIndex = 16
        Me.ColumnLabelE.Text = ""
        Me.ColumnLabelE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ColumnTitleLabel
        '
        Me.ColumnTitleLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ColumnTitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ColumnTitleLabel.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnTitleLabel.ForeColor = System.Drawing.Color.Black
        Me.ColumnTitleLabel.Location = New System.Drawing.Point(210, 36)
        Me.ColumnTitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ColumnTitleLabel.Name = ""
        Me.ColumnTitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnTitleLabel.Size = New System.Drawing.Size(50, 21)
        Me.ColumnTitleLabel.TabIndex = 11
        Me.ColumnTitleLabel.Text = ""
        Me.ColumnTitleLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ColumnLabelF
        '
        Me.ColumnLabelF.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ColumnLabelF.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnLabelF.ForeColor = System.Drawing.Color.Black
        Me.ColumnLabelF.Location = New System.Drawing.Point(460, 15)
        Me.ColumnLabelF.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ColumnLabelF.Name = ""
        Me.ColumnLabelF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnLabelF.Size = New System.Drawing.Size(35, 16)
        Me.ColumnLabelF.TabIndex = 52
        Me.ColumnLabelF.Text = ""
        '
        'ColumnLabelG
        '
        Me.ColumnLabelG.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ColumnLabelG.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnLabelG.ForeColor = System.Drawing.Color.Black
        Me.ColumnLabelG.Location = New System.Drawing.Point(409, 15)
        Me.ColumnLabelG.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ColumnLabelG.Name = ""
        Me.ColumnLabelG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnLabelG.Size = New System.Drawing.Size(35, 16)
        Me.ColumnLabelG.TabIndex = 53
        Me.ColumnLabelG.Text = ""
        '
        'FooterGroup
        '
        Me.FooterGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FooterGroup.Controls.Add(Me.OptionRadioG)
        Me.FooterGroup.Controls.Add(Me.OptionRadioF)
        Me.FooterGroup.Controls.Add(Me.ExpiryLabel)
        Me.FooterGroup.Controls.Add(Me.ColumnLabelG)
        Me.FooterGroup.Controls.Add(Me.ColumnLabelF)
        Me.FooterGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FooterGroup.Location = New System.Drawing.Point(9, 456)
        Me.FooterGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.FooterGroup.Name = ""
        Me.FooterGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.FooterGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FooterGroup.Size = New System.Drawing.Size(500, 40)
        Me.FooterGroup.TabIndex = 71
        Me.FooterGroup.TabStop = False
        '
        'ExpiryLabel
        '
        Me.ExpiryLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ExpiryLabel.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpiryLabel.ForeColor = System.Drawing.Color.Black
        Me.ExpiryLabel.Location = New System.Drawing.Point(4, 15)
        Me.ExpiryLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ExpiryLabel.Name = ""
        Me.ExpiryLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExpiryLabel.Size = New System.Drawing.Size(386, 16)
        Me.ExpiryLabel.TabIndex = 54
        Me.ExpiryLabel.Text = ""
        Me.ExpiryLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NoteGroup
        '
        Me.NoteGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.NoteGroup.Controls.Add(Me.NoteLabel)
        Me.NoteGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.NoteGroup.Location = New System.Drawing.Point(8, 126)
        Me.NoteGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.NoteGroup.Name = ""
        Me.NoteGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.NoteGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoteGroup.Size = New System.Drawing.Size(421, 51)
        Me.NoteGroup.TabIndex = 63
        Me.NoteGroup.TabStop = False
        '
        'NoteLabel
        '
        Me.NoteLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.NoteLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.NoteLabel.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel.ForeColor = System.Drawing.Color.Black
        Me.NoteLabel.Location = New System.Drawing.Point(10, 22)
        Me.NoteLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NoteLabel.Name = ""
        Me.NoteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NoteLabel.Size = New System.Drawing.Size(399, 21)
        Me.NoteLabel.TabIndex = 36
        Me.NoteLabel.Text = ""
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Black
        Me.TitleLabel.Location = New System.Drawing.Point(12, 22)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel.Name = ""
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(399, 21)
        Me.TitleLabel.TabIndex = 33
        Me.TitleLabel.Text = ""
        '
        'SummaryGroup
        '
        Me.SummaryGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SummaryGroup.Controls.Add(Me.SummaryLabel)
        Me.SummaryGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SummaryGroup.Location = New System.Drawing.Point(8, 72)
        Me.SummaryGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.SummaryGroup.Name = ""
        Me.SummaryGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.SummaryGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SummaryGroup.Size = New System.Drawing.Size(421, 51)
        Me.SummaryGroup.TabIndex = 62
        Me.SummaryGroup.TabStop = False
        '
        'SummaryLabel
        '
        Me.SummaryLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SummaryLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SummaryLabel.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryLabel.ForeColor = System.Drawing.Color.Black
        Me.SummaryLabel.Location = New System.Drawing.Point(10, 22)
        Me.SummaryLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SummaryLabel.Name = ""
        Me.SummaryLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SummaryLabel.Size = New System.Drawing.Size(399, 21)
        Me.SummaryLabel.TabIndex = 34
        Me.SummaryLabel.Text = ""
        '
        'HeaderGroup
        '
        Me.HeaderGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.HeaderGroup.Controls.Add(Me.TitleLabel)
        Me.HeaderGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.HeaderGroup.Location = New System.Drawing.Point(8, 18)
        Me.HeaderGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.HeaderGroup.Name = ""
        Me.HeaderGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.HeaderGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderGroup.Size = New System.Drawing.Size(421, 51)
        Me.HeaderGroup.TabIndex = 61
        Me.HeaderGroup.TabStop = False
        '
        'MainGroup
        '
        Me.MainGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MainGroup.Controls.Add(Me.ActionGroup)
        Me.MainGroup.Controls.Add(Me.BottomGroup)
        Me.MainGroup.Controls.Add(Me.LevelGroup)
        Me.MainGroup.Controls.Add(Me.CancelLinkLabel)
        Me.MainGroup.Controls.Add(Me.OptionsGroup)
        Me.MainGroup.Controls.Add(Me.DetailsGroup)
        Me.MainGroup.Controls.Add(Me.FooterGroup)
        Me.MainGroup.Controls.Add(Me.OkButton)
        Me.MainGroup.Controls.Add(Me.HelpButton)
        Me.MainGroup.Controls.Add(Me.CancelButton)
        Me.MainGroup.Controls.Add(Me.NoteGroup)
        Me.MainGroup.Controls.Add(Me.SummaryGroup)
        Me.MainGroup.Controls.Add(Me.HeaderGroup)
        Me.MainGroup.Location = New System.Drawing.Point(4, 8)
        Me.MainGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.MainGroup.Name = ""
        Me.MainGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.MainGroup.Size = New System.Drawing.Size(516, 586)
        Me.MainGroup.TabIndex = 73
        Me.MainGroup.TabStop = False
        '
        'ActionGroup
        '
        Me.ActionGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ActionGroup.Controls.Add(Me.OptionRadioM)
        Me.ActionGroup.Controls.Add(Me.OptionRadioN)
        Me.ActionGroup.Controls.Add(Me.ActionLabelA)
        Me.ActionGroup.Controls.Add(Me.ActionLabelB)
        Me.ActionGroup.Controls.Add(Me.ActionLabelC)
        Me.ActionGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ActionGroup.Location = New System.Drawing.Point(9, 535)
        Me.ActionGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ActionGroup.Name = ""
        Me.ActionGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.ActionGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ActionGroup.Size = New System.Drawing.Size(500, 40)
        Me.ActionGroup.TabIndex = 73
        Me.ActionGroup.TabStop = False
        '
        'OptionRadioM
        '
        Me.OptionRadioM.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionRadioM.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionRadioM.Enabled = False
        Me.OptionRadioM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionRadioM.Location = New System.Drawing.Point(391, 15)
        Me.OptionRadioM.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionRadioM.Name = ""
        Me.OptionRadioM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionRadioM.Size = New System.Drawing.Size(19, 16)
        Me.OptionRadioM.TabIndex = 51
        Me.OptionRadioM.TabStop = True
        Me.OptionRadioM.UseVisualStyleBackColor = False
        '
        'OptionRadioN
        '
        Me.OptionRadioN.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionRadioN.Checked = True
        Me.OptionRadioN.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionRadioN.Enabled = False
        Me.OptionRadioN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionRadioN.Location = New System.Drawing.Point(440, 15)
        Me.OptionRadioN.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionRadioN.Name = ""
        Me.OptionRadioN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionRadioN.Size = New System.Drawing.Size(19, 16)
        Me.OptionRadioN.TabIndex = 50
        Me.OptionRadioN.TabStop = True
        Me.OptionRadioN.UseVisualStyleBackColor = False
        '
        'ActionLabelA
        '
        Me.ActionLabelA.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ActionLabelA.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionLabelA.ForeColor = System.Drawing.Color.Black
        Me.ActionLabelA.Location = New System.Drawing.Point(4, 15)
        Me.ActionLabelA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ActionLabelA.Name = ""
        Me.ActionLabelA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ActionLabelA.Size = New System.Drawing.Size(386, 16)
        Me.ActionLabelA.TabIndex = 54
        Me.ActionLabelA.Text = ""
        Me.ActionLabelA.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ActionLabelB
        '
        Me.ActionLabelB.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ActionLabelB.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionLabelB.ForeColor = System.Drawing.Color.Black
        Me.ActionLabelB.Location = New System.Drawing.Point(409, 15)
        Me.ActionLabelB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ActionLabelB.Name = ""
        Me.ActionLabelB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ActionLabelB.Size = New System.Drawing.Size(35, 16)
        Me.ActionLabelB.TabIndex = 53
        Me.ActionLabelB.Text = ""
        '
        'ActionLabelC
        '
        Me.ActionLabelC.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ActionLabelC.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionLabelC.ForeColor = System.Drawing.Color.Black
        Me.ActionLabelC.Location = New System.Drawing.Point(460, 15)
        Me.ActionLabelC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ActionLabelC.Name = ""
        Me.ActionLabelC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ActionLabelC.Size = New System.Drawing.Size(35, 16)
        Me.ActionLabelC.TabIndex = 52
        Me.ActionLabelC.Text = ""
        '
        'BottomGroup
        '
        Me.BottomGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BottomGroup.Controls.Add(Me.TimeLabel)
        Me.BottomGroup.Controls.Add(Me.DayLabel)
        Me.BottomGroup.Controls.Add(Me.BottomLabel)
        Me.BottomGroup.Controls.Add(Me.OptionRadioK)
        Me.BottomGroup.Controls.Add(Me.OptionRadioL)
        Me.BottomGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BottomGroup.Location = New System.Drawing.Point(9, 495)
        Me.BottomGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.BottomGroup.Name = ""
        Me.BottomGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.BottomGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BottomGroup.Size = New System.Drawing.Size(500, 40)
        Me.BottomGroup.TabIndex = 72
        Me.BottomGroup.TabStop = False
        '
        'TimeLabel
        '
        Me.TimeLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TimeLabel.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeLabel.ForeColor = System.Drawing.Color.Black
        Me.TimeLabel.Location = New System.Drawing.Point(409, 15)
        Me.TimeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TimeLabel.Name = ""
        Me.TimeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TimeLabel.Size = New System.Drawing.Size(31, 16)
        Me.TimeLabel.TabIndex = 73
        Me.TimeLabel.Text = ""
        '
        'DayLabel
        '
        Me.DayLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DayLabel.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayLabel.ForeColor = System.Drawing.Color.Black
        Me.DayLabel.Location = New System.Drawing.Point(460, 15)
        Me.DayLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DayLabel.Name = ""
        Me.DayLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DayLabel.Size = New System.Drawing.Size(35, 16)
        Me.DayLabel.TabIndex = 74
        Me.DayLabel.Text = ""
        '
        'BottomLabel
        '
        Me.BottomLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BottomLabel.Font = New System.Drawing.Font("", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BottomLabel.ForeColor = System.Drawing.Color.Black
        Me.BottomLabel.Location = New System.Drawing.Point(4, 15)
        Me.BottomLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.BottomLabel.Name = ""
        Me.BottomLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BottomLabel.Size = New System.Drawing.Size(386, 16)
        Me.BottomLabel.TabIndex = 71
        Me.BottomLabel.Text = ""
        Me.BottomLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OptionRadioK
        '
        Me.OptionRadioK.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionRadioK.Checked = True
        Me.OptionRadioK.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionRadioK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionRadioK.Location = New System.Drawing.Point(440, 15)
        Me.OptionRadioK.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionRadioK.Name = ""
        Me.OptionRadioK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionRadioK.Size = New System.Drawing.Size(16, 19)
        Me.OptionRadioK.TabIndex = 75
        Me.OptionRadioK.TabStop = True
        Me.OptionRadioK.UseVisualStyleBackColor = False
        '
        'OptionRadioL
        '
        Me.OptionRadioL.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionRadioL.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionRadioL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionRadioL.Location = New System.Drawing.Point(391, 15)
        Me.OptionRadioL.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionRadioL.Name = ""
        Me.OptionRadioL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionRadioL.Size = New System.Drawing.Size(16, 19)
        Me.OptionRadioL.TabIndex = 72
        Me.OptionRadioL.TabStop = True
        Me.OptionRadioL.UseVisualStyleBackColor = False
        '
        'SettingsForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(528, 599)
        Me.ControlBox = False
        Me.Controls.Add(Me.MainGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ""
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.TopMost = True
        Me.LevelGroup.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.DetailsGroup.ResumeLayout(False)
        Me.FooterGroup.ResumeLayout(False)
        Me.NoteGroup.ResumeLayout(False)
        Me.SummaryGroup.ResumeLayout(False)
        Me.HeaderGroup.ResumeLayout(False)
        Me.MainGroup.ResumeLayout(False)
        Me.ActionGroup.ResumeLayout(False)
        Me.BottomGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents LevelOneRadio As System.Windows.Forms.RadioButton
    Public WithEvents LevelTwoRadio As System.Windows.Forms.RadioButton
    Public WithEvents LevelThreeRadio As System.Windows.Forms.RadioButton
    Public WithEvents LevelFourRadio As System.Windows.Forms.RadioButton
    Public WithEvents LevelFiveRadio As System.Windows.Forms.RadioButton
    Public WithEvents LevelHeaderLabel As System.Windows.Forms.Label
    Public WithEvents ButtonTips As System.Windows.Forms.ToolTip
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents ModeLabel As System.Windows.Forms.Label
    Public WithEvents OptionRadioA As System.Windows.Forms.RadioButton
    Public WithEvents OptionRadioB As System.Windows.Forms.RadioButton
    Public WithEvents OptionRadioC As System.Windows.Forms.RadioButton
    Public WithEvents StatusLabel As System.Windows.Forms.Label
    Public WithEvents OptionRadioD As System.Windows.Forms.RadioButton
    Public WithEvents HeaderLabel As System.Windows.Forms.Label
    Public WithEvents LevelGroup As System.Windows.Forms.GroupBox
    Public WithEvents FiveLabel As System.Windows.Forms.Label
    Public WithEvents FourLabel As System.Windows.Forms.Label
    Public WithEvents ThreeLabel As System.Windows.Forms.Label
    Public WithEvents TwoLabel As System.Windows.Forms.Label
    Public WithEvents OneLabel As System.Windows.Forms.Label
    Public WithEvents ScaleTitleLabel As System.Windows.Forms.Label
    Public WithEvents OptionRadioE As System.Windows.Forms.RadioButton
    Public WithEvents CancelLinkLabel As System.Windows.Forms.Label
    Public WithEvents OptionRadioF As System.Windows.Forms.RadioButton
    Public WithEvents OptionRadioG As System.Windows.Forms.RadioButton
    Public WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Public WithEvents OptionRadioH As System.Windows.Forms.RadioButton
    Public WithEvents OptionRadioI As System.Windows.Forms.RadioButton
    Public WithEvents OptionTextLabelA As System.Windows.Forms.Label
    Public WithEvents OptionTextLabelB As System.Windows.Forms.Label
    Public WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Public WithEvents FooterLabel As System.Windows.Forms.Label
    Public WithEvents ColumnLabelA As System.Windows.Forms.Label
    Public WithEvents ColumnLabelB As System.Windows.Forms.Label
    Public WithEvents ColumnLabelC As System.Windows.Forms.Label
    Public WithEvents ColumnLabelD As System.Windows.Forms.Label
    Public WithEvents ColumnLabelE As System.Windows.Forms.Label
    Public WithEvents ColumnTitleLabel As System.Windows.Forms.Label
    Public WithEvents ColumnLabelF As System.Windows.Forms.Label
    Public WithEvents ColumnLabelG As System.Windows.Forms.Label
    Public WithEvents FooterGroup As System.Windows.Forms.GroupBox
    Public WithEvents NoteGroup As System.Windows.Forms.GroupBox
    Public WithEvents NoteLabel As System.Windows.Forms.Label
    Public WithEvents TitleLabel As System.Windows.Forms.Label
    Public WithEvents SummaryGroup As System.Windows.Forms.GroupBox
    Public WithEvents SummaryLabel As System.Windows.Forms.Label
    Public WithEvents HeaderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MainGroup As System.Windows.Forms.GroupBox
    Public WithEvents SubtitleLabel As System.Windows.Forms.Label
    Public WithEvents OptionRadioJ As System.Windows.Forms.RadioButton
    Public WithEvents ExpiryLabel As System.Windows.Forms.Label
    Public WithEvents BottomGroup As System.Windows.Forms.GroupBox
    Public WithEvents TimeLabel As System.Windows.Forms.Label
    Public WithEvents DayLabel As System.Windows.Forms.Label
    Public WithEvents BottomLabel As System.Windows.Forms.Label
    Public WithEvents OptionRadioK As System.Windows.Forms.RadioButton
    Public WithEvents OptionRadioL As System.Windows.Forms.RadioButton
    Public WithEvents ActionGroup As System.Windows.Forms.GroupBox
    Public WithEvents OptionRadioM As System.Windows.Forms.RadioButton
    Public WithEvents OptionRadioN As System.Windows.Forms.RadioButton
    Public WithEvents ActionLabelA As System.Windows.Forms.Label
    Public WithEvents ActionLabelB As System.Windows.Forms.Label
    Public WithEvents ActionLabelC As System.Windows.Forms.Label
End Class

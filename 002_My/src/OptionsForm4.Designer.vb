<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsForm4
#Region "Codice generato da Progettazione Windows Form"

    'Richiesto da Progettazione Windows Form.
    Private components As System.ComponentModel.IContainer
    Public HoverTips As System.Windows.Forms.ToolTip
    Friend WithEvents MainGroup As System.Windows.Forms.GroupBox
    Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents CountGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CountBox As System.Windows.Forms.NumericUpDown
    Public WithEvents CountLabel As System.Windows.Forms.Label
    Public WithEvents DelayGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DelayBox As System.Windows.Forms.NumericUpDown
    Public WithEvents DelayLabel As System.Windows.Forms.Label
    Public Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Public WithEvents WarningGroup As System.Windows.Forms.GroupBox
    Public WithEvents WarningTitle As System.Windows.Forms.Label
    Public WithEvents WarningDetail As System.Windows.Forms.Label
    Public WithEvents GroupBoxExport As System.Windows.Forms.GroupBox
    Public WithEvents LimitRadio As System.Windows.Forms.RadioButton
    Public WithEvents StandardRadio As System.Windows.Forms.RadioButton
    Public WithEvents StandardDescription As System.Windows.Forms.Label
    Public WithEvents lblLabelByFreq As System.Windows.Forms.Label
    Public WithEvents ExtraDescription As System.Windows.Forms.Label
    Public WithEvents SpecialDescription As System.Windows.Forms.Label
    Public WithEvents Panel1 As System.Windows.Forms.GroupBox
    Public WithEvents FirstChoiceRadio As System.Windows.Forms.RadioButton
    Public WithEvents SecondChoiceRadio As System.Windows.Forms.RadioButton
    Public WithEvents SecondChoiceLabel As System.Windows.Forms.Label
    Public WithEvents FirstChoiceLabel As System.Windows.Forms.Label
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
    'Può essere modificato in Progettazione Windows Form.  
    'Non modificarlo nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm4))
        Me.HoverTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.MainGroup = New System.Windows.Forms.GroupBox()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CountGroup = New System.Windows.Forms.GroupBox()
        Me.CountBox = New System.Windows.Forms.NumericUpDown()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.DelayGroup = New System.Windows.Forms.GroupBox()
        Me.DelayBox = New System.Windows.Forms.NumericUpDown()
        Me.DelayLabel = New System.Windows.Forms.Label()
        Me.WarningGroup = New System.Windows.Forms.GroupBox()
        Me.WarningTitle = New System.Windows.Forms.Label()
        Me.WarningDetail = New System.Windows.Forms.Label()
        Me.GroupBoxExport = New System.Windows.Forms.GroupBox()
        Me.LimitRadio = New System.Windows.Forms.RadioButton()
        Me.StandardRadio = New System.Windows.Forms.RadioButton()
        Me.StandardDescription = New System.Windows.Forms.Label()
        Me.lblLabelByFreq = New System.Windows.Forms.Label()
        Me.ExtraDescription = New System.Windows.Forms.Label()
        Me.SpecialDescription = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.GroupBox()
        Me.FirstChoiceRadio = New System.Windows.Forms.RadioButton()
        Me.SecondChoiceRadio = New System.Windows.Forms.RadioButton()
        Me.SecondChoiceLabel = New System.Windows.Forms.Label()
        Me.FirstChoiceLabel = New System.Windows.Forms.Label()
        Me.MainGroup.SuspendLayout()
        Me.CountGroup.SuspendLayout()
        CType(Me.CountBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DelayGroup.SuspendLayout()
        CType(Me.DelayBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WarningGroup.SuspendLayout()
        Me.GroupBoxExport.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'HoverTips
        '
        Me.HoverTips.BackColor = System.Drawing.Color.LightSteelBlue
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.Color.AliceBlue
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Image = CType(resources.GetObject("CmdClear.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(480, 242)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.HelpButton.Name = "CmdClear"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(46, 46)
        Me.HelpButton.TabIndex = 93
        Me.HelpButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HoverTips.SetToolTip(Me.HelpButton, "OK")
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'MainGroup
        '
        Me.MainGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MainGroup.Controls.Add(Me.CancelButton)
        Me.MainGroup.Controls.Add(Me.OkButton)
        Me.MainGroup.Controls.Add(Me.CountGroup)
        Me.MainGroup.Controls.Add(Me.DelayGroup)
        Me.MainGroup.Controls.Add(Me.HelpButton)
        Me.MainGroup.Controls.Add(Me.WarningGroup)
        Me.MainGroup.Controls.Add(Me.GroupBoxExport)
        Me.MainGroup.Controls.Add(Me.Panel1)
        Me.MainGroup.Location = New System.Drawing.Point(15, 0)
        Me.MainGroup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MainGroup.Name = "Lab10"
        Me.MainGroup.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MainGroup.Size = New System.Drawing.Size(606, 379)
        Me.MainGroup.TabIndex = 93
        Me.MainGroup.TabStop = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject("CmdCancel.Image"), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(415, 242)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CancelButton.Name = "CmdCancel"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(46, 46)
        Me.CancelButton.TabIndex = 101
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Image = CType(resources.GetObject("CmdOK.Image"), System.Drawing.Image)
        Me.OkButton.Location = New System.Drawing.Point(539, 242)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.OkButton.Name = "CmdOK"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(48, 46)
        Me.OkButton.TabIndex = 100
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'CountGroup
        '
        Me.CountGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CountGroup.Controls.Add(Me.CountBox)
        Me.CountGroup.Controls.Add(Me.CountLabel)
        Me.CountGroup.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CountGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CountGroup.Location = New System.Drawing.Point(338, 298)
        Me.CountGroup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CountGroup.Name = "AltroPanel"
        Me.CountGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.CountGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountGroup.Size = New System.Drawing.Size(249, 61)
        Me.CountGroup.TabIndex = 98
        Me.CountGroup.TabStop = False
        Me.CountGroup.Text = "Moneywords"
        '
        'CountBox
        '
        Me.CountBox.BackColor = System.Drawing.Color.AliceBlue
        Me.CountBox.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountBox.Location = New System.Drawing.Point(175, 22)
        Me.CountBox.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CountBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.CountBox.Name = "CleaningLev"
        Me.CountBox.ReadOnly = True
        Me.CountBox.Size = New System.Drawing.Size(56, 24)
        Me.CountBox.TabIndex = 92
        Me.CountBox.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CountLabel
        '
        Me.CountLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CountLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CountLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CountLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CountLabel.Location = New System.Drawing.Point(51, 28)
        Me.CountLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CountLabel.Name = "LabelCleaning"
        Me.CountLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountLabel.Size = New System.Drawing.Size(114, 20)
        Me.CountLabel.TabIndex = 23
        Me.CountLabel.Text = "Label10"
        Me.CountLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DelayGroup
        '
        Me.DelayGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DelayGroup.Controls.Add(Me.DelayBox)
        Me.DelayGroup.Controls.Add(Me.DelayLabel)
        Me.DelayGroup.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.DelayGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DelayGroup.Location = New System.Drawing.Point(16, 299)
        Me.DelayGroup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DelayGroup.Name = "LinguaPanel"
        Me.DelayGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.DelayGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DelayGroup.Size = New System.Drawing.Size(314, 61)
        Me.DelayGroup.TabIndex = 97
        Me.DelayGroup.TabStop = False
        Me.DelayGroup.Text = "Label8"
        Me.DelayGroup.Visible = False
        '
        'DelayBox
        '
        Me.DelayBox.BackColor = System.Drawing.Color.AliceBlue
        Me.DelayBox.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DelayBox.Location = New System.Drawing.Point(242, 21)
        Me.DelayBox.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DelayBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DelayBox.Name = "Freq"
        Me.DelayBox.ReadOnly = True
        Me.DelayBox.Size = New System.Drawing.Size(56, 24)
        Me.DelayBox.TabIndex = 91
        Me.DelayBox.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'DelayLabel
        '
        Me.DelayLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DelayLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.DelayLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.DelayLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DelayLabel.Location = New System.Drawing.Point(88, 28)
        Me.DelayLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DelayLabel.Name = "minFreq"
        Me.DelayLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DelayLabel.Size = New System.Drawing.Size(148, 21)
        Me.DelayLabel.TabIndex = 19
        Me.DelayLabel.Text = "Label10"
        Me.DelayLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WarningGroup
        '
        Me.WarningGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.WarningGroup.Controls.Add(Me.WarningTitle)
        Me.WarningGroup.Controls.Add(Me.WarningDetail)
        Me.WarningGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.WarningGroup.Location = New System.Drawing.Point(16, 15)
        Me.WarningGroup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.WarningGroup.Name = "GroupBoxThes"
        Me.WarningGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.WarningGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WarningGroup.Size = New System.Drawing.Size(572, 81)
        Me.WarningGroup.TabIndex = 96
        Me.WarningGroup.TabStop = False
        '
        'WarningTitle
        '
        Me.WarningTitle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.WarningTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.WarningTitle.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.WarningTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.WarningTitle.Location = New System.Drawing.Point(10, 20)
        Me.WarningTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.WarningTitle.Name = "cmdExportFile"
        Me.WarningTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WarningTitle.Size = New System.Drawing.Size(559, 30)
        Me.WarningTitle.TabIndex = 13
        Me.WarningTitle.Text = "Setup exported file"
        '
        'WarningDetail
        '
        Me.WarningDetail.BackColor = System.Drawing.Color.LightSteelBlue
        Me.WarningDetail.Cursor = System.Windows.Forms.Cursors.Default
        Me.WarningDetail.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.WarningDetail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.WarningDetail.Location = New System.Drawing.Point(10, 50)
        Me.WarningDetail.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.WarningDetail.Name = "Label29"
        Me.WarningDetail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WarningDetail.Size = New System.Drawing.Size(540, 22)
        Me.WarningDetail.TabIndex = 12
        Me.WarningDetail.Text = "Select one type of thesaurus and, eventually, one of the available dictionaries " & _
    "to be exported"
        '
        'GroupBoxExport
        '
        Me.GroupBoxExport.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBoxExport.Controls.Add(Me.LimitRadio)
        Me.GroupBoxExport.Controls.Add(Me.StandardRadio)
        Me.GroupBoxExport.Controls.Add(Me.StandardDescription)
        Me.GroupBoxExport.Controls.Add(Me.lblLabelByFreq)
        Me.GroupBoxExport.Controls.Add(Me.ExtraDescription)
        Me.GroupBoxExport.Controls.Add(Me.SpecialDescription)
        Me.GroupBoxExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBoxExport.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxExport.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxExport.Location = New System.Drawing.Point(16, 100)
        Me.GroupBoxExport.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBoxExport.Name = "GroupBoxExport"
        Me.GroupBoxExport.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBoxExport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBoxExport.Size = New System.Drawing.Size(572, 119)
        Me.GroupBoxExport.TabIndex = 95
        Me.GroupBoxExport.TabStop = False
        Me.GroupBoxExport.Text = "EXPORT FILES"
        '
        'LimitRadio
        '
        Me.LimitRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LimitRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.LimitRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LimitRadio.Location = New System.Drawing.Point(20, 70)
        Me.LimitRadio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.LimitRadio.Name = "OutputByFreqLanguage"
        Me.LimitRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LimitRadio.Size = New System.Drawing.Size(21, 21)
        Me.LimitRadio.TabIndex = 8
        Me.LimitRadio.TabStop = True
        Me.LimitRadio.Text = " "
        Me.LimitRadio.UseVisualStyleBackColor = False
        '
        'StandardRadio
        '
        Me.StandardRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.StandardRadio.Checked = True
        Me.StandardRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.StandardRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StandardRadio.Location = New System.Drawing.Point(20, 29)
        Me.StandardRadio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.StandardRadio.Name = "OutputByMatchLanguage"
        Me.StandardRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StandardRadio.Size = New System.Drawing.Size(21, 21)
        Me.StandardRadio.TabIndex = 7
        Me.StandardRadio.TabStop = True
        Me.StandardRadio.Text = " "
        Me.StandardRadio.UseVisualStyleBackColor = False
        '
        'StandardDescription
        '
        Me.StandardDescription.BackColor = System.Drawing.Color.LightSteelBlue
        Me.StandardDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.StandardDescription.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.StandardDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StandardDescription.Location = New System.Drawing.Point(46, 88)
        Me.StandardDescription.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StandardDescription.Name = "lblLabelExportFile"
        Me.StandardDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StandardDescription.Size = New System.Drawing.Size(512, 21)
        Me.StandardDescription.TabIndex = 20
        Me.StandardDescription.Text = "Label10"
        '
        'lblLabelByFreq
        '
        Me.lblLabelByFreq.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblLabelByFreq.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLabelByFreq.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblLabelByFreq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabelByFreq.Location = New System.Drawing.Point(46, 48)
        Me.lblLabelByFreq.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLabelByFreq.Name = "lblLabelByFreq"
        Me.lblLabelByFreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLabelByFreq.Size = New System.Drawing.Size(512, 21)
        Me.lblLabelByFreq.TabIndex = 14
        Me.lblLabelByFreq.Text = "Label10"
        Me.lblLabelByFreq.Visible = False
        '
        'ExtraDescription
        '
        Me.ExtraDescription.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ExtraDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExtraDescription.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ExtraDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExtraDescription.Location = New System.Drawing.Point(46, 71)
        Me.ExtraDescription.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ExtraDescription.Name = "ExtraDescription"
        Me.ExtraDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtraDescription.Size = New System.Drawing.Size(512, 21)
        Me.ExtraDescription.TabIndex = 10
        Me.ExtraDescription.Text = "Label10"
        '
        'SpecialDescription
        '
        Me.SpecialDescription.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SpecialDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.SpecialDescription.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SpecialDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SpecialDescription.Location = New System.Drawing.Point(46, 30)
        Me.SpecialDescription.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SpecialDescription.Name = "SpecialDescription"
        Me.SpecialDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SpecialDescription.Size = New System.Drawing.Size(512, 21)
        Me.SpecialDescription.TabIndex = 9
        Me.SpecialDescription.Text = "Label10"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.Controls.Add(Me.FirstChoiceRadio)
        Me.Panel1.Controls.Add(Me.SecondChoiceRadio)
        Me.Panel1.Controls.Add(Me.SecondChoiceLabel)
        Me.Panel1.Controls.Add(Me.FirstChoiceLabel)
        Me.Panel1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(16, 226)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0)
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(372, 61)
        Me.Panel1.TabIndex = 94
        Me.Panel1.TabStop = False
        Me.Panel1.Text = "CORES"
        '
        'FirstChoiceRadio
        '
        Me.FirstChoiceRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FirstChoiceRadio.Checked = True
        Me.FirstChoiceRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstChoiceRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstChoiceRadio.Location = New System.Drawing.Point(20, 22)
        Me.FirstChoiceRadio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FirstChoiceRadio.Name = "OutputByFreq"
        Me.FirstChoiceRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstChoiceRadio.Size = New System.Drawing.Size(21, 21)
        Me.FirstChoiceRadio.TabIndex = 18
        Me.FirstChoiceRadio.TabStop = True
        Me.FirstChoiceRadio.Text = " "
        Me.FirstChoiceRadio.UseVisualStyleBackColor = False
        '
        'SecondChoiceRadio
        '
        Me.SecondChoiceRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondChoiceRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondChoiceRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondChoiceRadio.Location = New System.Drawing.Point(145, 22)
        Me.SecondChoiceRadio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SecondChoiceRadio.Name = "OutputByMatch"
        Me.SecondChoiceRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondChoiceRadio.Size = New System.Drawing.Size(21, 21)
        Me.SecondChoiceRadio.TabIndex = 17
        Me.SecondChoiceRadio.TabStop = True
        Me.SecondChoiceRadio.Text = " "
        Me.SecondChoiceRadio.UseVisualStyleBackColor = False
        '
        'SecondChoiceLabel
        '
        Me.SecondChoiceLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondChoiceLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondChoiceLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SecondChoiceLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondChoiceLabel.Location = New System.Drawing.Point(171, 25)
        Me.SecondChoiceLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SecondChoiceLabel.Name = "Label1"
        Me.SecondChoiceLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondChoiceLabel.Size = New System.Drawing.Size(185, 21)
        Me.SecondChoiceLabel.TabIndex = 5
        Me.SecondChoiceLabel.Text = "Cores named by verbatim profile"
        '
        'FirstChoiceLabel
        '
        Me.FirstChoiceLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FirstChoiceLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstChoiceLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FirstChoiceLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstChoiceLabel.Location = New System.Drawing.Point(46, 25)
        Me.FirstChoiceLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FirstChoiceLabel.Name = "Label3"
        Me.FirstChoiceLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstChoiceLabel.Size = New System.Drawing.Size(81, 21)
        Me.FirstChoiceLabel.TabIndex = 4
        Me.FirstChoiceLabel.Text = "Label3"
        '
        'OptionsForm4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(611, 382)
        Me.ControlBox = False
        Me.Controls.Add(Me.MainGroup)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SETUP_LANG_01"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup options"
        Me.TopMost = True
        Me.MainGroup.ResumeLayout(False)
        Me.CountGroup.ResumeLayout(False)
        CType(Me.CountBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DelayGroup.ResumeLayout(False)
        CType(Me.DelayBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WarningGroup.ResumeLayout(False)
        Me.GroupBoxExport.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class

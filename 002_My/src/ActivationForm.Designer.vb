<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ActivationForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata utilizzando Progettazione Windows Form.  
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActivationForm))
        Me.copyButton = New System.Windows.Forms.Button()
        Me.continueButton = New System.Windows.Forms.Button()
        Me.licenseRadio = New System.Windows.Forms.RadioButton()
        Me.trialRadio = New System.Windows.Forms.RadioButton()
        Me.registerButton = New System.Windows.Forms.Button()
        Me.nameTextBox = New System.Windows.Forms.TextBox()
        Me.buyButton = New System.Windows.Forms.Button()
        Me.codePartOneTextBox = New System.Windows.Forms.TextBox()
        Me.codePartTwoTextBox = New System.Windows.Forms.TextBox()
        Me.codePartThreeTextBox = New System.Windows.Forms.TextBox()
        Me.codePartFourTextBox = New System.Windows.Forms.TextBox()
        Me.loadButton = New System.Windows.Forms.Button()
        Me.quitButton = New System.Windows.Forms.Button()
        Me.licenseTextBox = New System.Windows.Forms.RichTextBox()
        Me.promptNoteLabel = New System.Windows.Forms.Label()
        Me.nameLabel = New System.Windows.Forms.Label()
        Me.codeLabel = New System.Windows.Forms.Label()
        Me.trialLabel = New System.Windows.Forms.Label()
        Me.infoLabel = New System.Windows.Forms.Label()
        Me.fileLabel = New System.Windows.Forms.Label()
        Me.openFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.toolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.trialOptionRadio = New System.Windows.Forms.RadioButton()
        Me.fullOptionRadio = New System.Windows.Forms.RadioButton()
        Me.optionsGroup = New System.Windows.Forms.GroupBox()
        Me.mainGroup = New System.Windows.Forms.GroupBox()
        Me.exitButton = New System.Windows.Forms.Button()
        Me.optionsGroup.SuspendLayout()
        Me.mainGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'copyButton
        '
        Me.copyButton.BackColor = System.Drawing.Color.White
        Me.copyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.copyButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.copyButton.ForeColor = System.Drawing.Color.Navy
        Me.copyButton.Location = New System.Drawing.Point(79, 439)
        Me.copyButton.Margin = New System.Windows.Forms.Padding(4)
        Me.copyButton.Name = "copyButton"
        Me.copyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.copyButton.Size = New System.Drawing.Size(419, 25)
        Me.copyButton.TabIndex = 53
        Me.copyButton.Text = "Change password in certain files opened with Concordancer"
        Me.copyButton.UseVisualStyleBackColor = False
        Me.copyButton.Visible = False
        '
        'continueButton
        '
        Me.continueButton.BackColor = System.Drawing.Color.White
        Me.continueButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.continueButton.Enabled = False
        Me.continueButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.continueButton.ForeColor = System.Drawing.Color.Navy
        Me.continueButton.Location = New System.Drawing.Point(442, 492)
        Me.continueButton.Margin = New System.Windows.Forms.Padding(4)
        Me.continueButton.Name = "continueButton"
        Me.continueButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.continueButton.Size = New System.Drawing.Size(125, 28)
        Me.continueButton.TabIndex = 50
        Me.continueButton.Text = "No"
        Me.continueButton.UseVisualStyleBackColor = False
        '
        'licenseRadio
        '
        Me.licenseRadio.BackColor = System.Drawing.Color.White
        Me.licenseRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.licenseRadio.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.licenseRadio.ForeColor = System.Drawing.Color.Navy
        Me.licenseRadio.Location = New System.Drawing.Point(31, 495)
        Me.licenseRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.licenseRadio.Name = "licenseRadio"
        Me.licenseRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.licenseRadio.Size = New System.Drawing.Size(381, 25)
        Me.licenseRadio.TabIndex = 46
        Me.licenseRadio.TabStop = True
        Me.licenseRadio.Text = "Yes, the file is in following folder:"
        Me.licenseRadio.UseVisualStyleBackColor = False
        '
        'trialRadio
        '
        Me.trialRadio.BackColor = System.Drawing.Color.White
        Me.trialRadio.Checked = True
        Me.trialRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.trialRadio.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.trialRadio.ForeColor = System.Drawing.Color.Navy
        Me.trialRadio.Location = New System.Drawing.Point(31, 524)
        Me.trialRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.trialRadio.Name = "trialRadio"
        Me.trialRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.trialRadio.Size = New System.Drawing.Size(371, 25)
        Me.trialRadio.TabIndex = 45
        Me.trialRadio.TabStop = True
        Me.trialRadio.Text = "No, I prefer to select the file interactively"
        Me.trialRadio.UseVisualStyleBackColor = False
        '
        'registerButton
        '
        Me.registerButton.BackColor = System.Drawing.Color.White
        Me.registerButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.registerButton.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.registerButton.ForeColor = System.Drawing.Color.Navy
        Me.registerButton.Location = New System.Drawing.Point(442, 522)
        Me.registerButton.Margin = New System.Windows.Forms.Padding(4)
        Me.registerButton.Name = "registerButton"
        Me.registerButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.registerButton.Size = New System.Drawing.Size(125, 28)
        Me.registerButton.TabIndex = 44
        Me.registerButton.Text = "Yes"
        Me.registerButton.UseVisualStyleBackColor = False
        '
        'nameTextBox
        '
        Me.nameTextBox.AcceptsReturn = True
        Me.nameTextBox.BackColor = System.Drawing.Color.White
        Me.nameTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.nameTextBox.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nameTextBox.ForeColor = System.Drawing.Color.Navy
        Me.nameTextBox.Location = New System.Drawing.Point(79, 325)
        Me.nameTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.nameTextBox.MaxLength = 8
        Me.nameTextBox.Name = "nameTextBox"
        Me.nameTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nameTextBox.Size = New System.Drawing.Size(208, 30)
        Me.nameTextBox.TabIndex = 43
        '
        'buyButton
        '
        Me.buyButton.BackColor = System.Drawing.Color.White
        Me.buyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.buyButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buyButton.ForeColor = System.Drawing.Color.Navy
        Me.buyButton.Location = New System.Drawing.Point(79, 507)
        Me.buyButton.Margin = New System.Windows.Forms.Padding(4)
        Me.buyButton.Name = "buyButton"
        Me.buyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.buyButton.Size = New System.Drawing.Size(208, 31)
        Me.buyButton.TabIndex = 41
        Me.buyButton.Text = "Change registry key"
        Me.buyButton.UseVisualStyleBackColor = False
        '
        'codePartOneTextBox
        '
        Me.codePartOneTextBox.AcceptsReturn = True
        Me.codePartOneTextBox.BackColor = System.Drawing.Color.White
        Me.codePartOneTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.codePartOneTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.codePartOneTextBox.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.codePartOneTextBox.ForeColor = System.Drawing.Color.Navy
        Me.codePartOneTextBox.Location = New System.Drawing.Point(79, 400)
        Me.codePartOneTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.codePartOneTextBox.MaxLength = 5
        Me.codePartOneTextBox.Name = "codePartOneTextBox"
        Me.codePartOneTextBox.ReadOnly = True
        Me.codePartOneTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.codePartOneTextBox.Size = New System.Drawing.Size(101, 34)
        Me.codePartOneTextBox.TabIndex = 37
        Me.codePartOneTextBox.TabStop = False
        Me.codePartOneTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'codePartTwoTextBox
        '
        Me.codePartTwoTextBox.AcceptsReturn = True
        Me.codePartTwoTextBox.BackColor = System.Drawing.Color.White
        Me.codePartTwoTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.codePartTwoTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.codePartTwoTextBox.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.codePartTwoTextBox.ForeColor = System.Drawing.Color.Navy
        Me.codePartTwoTextBox.Location = New System.Drawing.Point(184, 400)
        Me.codePartTwoTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.codePartTwoTextBox.MaxLength = 5
        Me.codePartTwoTextBox.Name = "codePartTwoTextBox"
        Me.codePartTwoTextBox.ReadOnly = True
        Me.codePartTwoTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.codePartTwoTextBox.Size = New System.Drawing.Size(101, 34)
        Me.codePartTwoTextBox.TabIndex = 36
        Me.codePartTwoTextBox.TabStop = False
        Me.codePartTwoTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'codePartThreeTextBox
        '
        Me.codePartThreeTextBox.AcceptsReturn = True
        Me.codePartThreeTextBox.BackColor = System.Drawing.Color.White
        Me.codePartThreeTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.codePartThreeTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.codePartThreeTextBox.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.codePartThreeTextBox.ForeColor = System.Drawing.Color.Navy
        Me.codePartThreeTextBox.Location = New System.Drawing.Point(289, 400)
        Me.codePartThreeTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.codePartThreeTextBox.MaxLength = 5
        Me.codePartThreeTextBox.Name = "codePartThreeTextBox"
        Me.codePartThreeTextBox.ReadOnly = True
        Me.codePartThreeTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.codePartThreeTextBox.Size = New System.Drawing.Size(101, 34)
        Me.codePartThreeTextBox.TabIndex = 35
        Me.codePartThreeTextBox.TabStop = False
        Me.codePartThreeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'codePartFourTextBox
        '
        Me.codePartFourTextBox.AcceptsReturn = True
        Me.codePartFourTextBox.BackColor = System.Drawing.Color.White
        Me.codePartFourTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.codePartFourTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.codePartFourTextBox.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.codePartFourTextBox.ForeColor = System.Drawing.Color.Navy
        Me.codePartFourTextBox.Location = New System.Drawing.Point(394, 400)
        Me.codePartFourTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.codePartFourTextBox.MaxLength = 5
        Me.codePartFourTextBox.Name = "codePartFourTextBox"
        Me.codePartFourTextBox.ReadOnly = True
        Me.codePartFourTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.codePartFourTextBox.Size = New System.Drawing.Size(101, 34)
        Me.codePartFourTextBox.TabIndex = 34
        Me.codePartFourTextBox.TabStop = False
        Me.codePartFourTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'loadButton
        '
        Me.loadButton.BackColor = System.Drawing.Color.White
        Me.loadButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.loadButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.loadButton.ForeColor = System.Drawing.Color.Navy
        Me.loadButton.Location = New System.Drawing.Point(79, 468)
        Me.loadButton.Margin = New System.Windows.Forms.Padding(4)
        Me.loadButton.Name = "loadButton"
        Me.loadButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.loadButton.Size = New System.Drawing.Size(208, 31)
        Me.loadButton.TabIndex = 33
        Me.loadButton.Text = "Forget"
        Me.loadButton.UseVisualStyleBackColor = False
        '
        'quitButton
        '
        Me.quitButton.BackColor = System.Drawing.Color.White
        Me.quitButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.quitButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.quitButton.ForeColor = System.Drawing.Color.Navy
        Me.quitButton.Location = New System.Drawing.Point(289, 507)
        Me.quitButton.Margin = New System.Windows.Forms.Padding(4)
        Me.quitButton.Name = "quitButton"
        Me.quitButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.quitButton.Size = New System.Drawing.Size(208, 31)
        Me.quitButton.TabIndex = 32
        Me.quitButton.Text = "Terminate application"
        Me.quitButton.UseVisualStyleBackColor = False
        '
        'licenseTextBox
        '
        Me.licenseTextBox.BackColor = System.Drawing.Color.White
        Me.licenseTextBox.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.licenseTextBox.ForeColor = System.Drawing.Color.Navy
        Me.licenseTextBox.Location = New System.Drawing.Point(29, 50)
        Me.licenseTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.licenseTextBox.Name = "licenseTextBox"
        Me.licenseTextBox.ReadOnly = True
        Me.licenseTextBox.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.licenseTextBox.Size = New System.Drawing.Size(539, 424)
        Me.licenseTextBox.TabIndex = 47
        Me.licenseTextBox.Text = resources.GetString("TxtPrompt.Text")
        '
        'promptNoteLabel
        '
        Me.promptNoteLabel.BackColor = System.Drawing.Color.White
        Me.promptNoteLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.promptNoteLabel.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.promptNoteLabel.ForeColor = System.Drawing.Color.Navy
        Me.promptNoteLabel.Location = New System.Drawing.Point(6, 26)
        Me.promptNoteLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.promptNoteLabel.Name = "promptNoteLabel"
        Me.promptNoteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.promptNoteLabel.Size = New System.Drawing.Size(439, 21)
        Me.promptNoteLabel.TabIndex = 49
        Me.promptNoteLabel.Text = "If you press the NO button, the prompt will be displayed you next  time you launc" &
    "h GALLEFEN"
        '
        'nameLabel
        '
        Me.nameLabel.BackColor = System.Drawing.Color.White
        Me.nameLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.nameLabel.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nameLabel.ForeColor = System.Drawing.Color.Navy
        Me.nameLabel.Location = New System.Drawing.Point(6, 8)
        Me.nameLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.nameLabel.Name = "nameLabel"
        Me.nameLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nameLabel.Size = New System.Drawing.Size(231, 19)
        Me.nameLabel.TabIndex = 48
        Me.nameLabel.Text = "Do you want to be prompted again?"
        '
        'codeLabel
        '
        Me.codeLabel.BackColor = System.Drawing.Color.White
        Me.codeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.codeLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.codeLabel.ForeColor = System.Drawing.Color.Navy
        Me.codeLabel.Location = New System.Drawing.Point(79, 305)
        Me.codeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.codeLabel.Name = "codeLabel"
        Me.codeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.codeLabel.Size = New System.Drawing.Size(221, 21)
        Me.codeLabel.TabIndex = 42
        Me.codeLabel.Text = "Provide current Password here:"
        '
        'trialLabel
        '
        Me.trialLabel.BackColor = System.Drawing.Color.White
        Me.trialLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.trialLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trialLabel.ForeColor = System.Drawing.Color.Navy
        Me.trialLabel.Location = New System.Drawing.Point(79, 375)
        Me.trialLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.trialLabel.Name = "trialLabel"
        Me.trialLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.trialLabel.Size = New System.Drawing.Size(221, 21)
        Me.trialLabel.TabIndex = 40
        Me.trialLabel.Text = "New PASSWORD to be used:"
        '
        'infoLabel
        '
        Me.infoLabel.BackColor = System.Drawing.Color.White
        Me.infoLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.infoLabel.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.infoLabel.ForeColor = System.Drawing.Color.Navy
        Me.infoLabel.Location = New System.Drawing.Point(26, 29)
        Me.infoLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.infoLabel.Name = "infoLabel"
        Me.infoLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.infoLabel.Size = New System.Drawing.Size(562, 268)
        Me.infoLabel.TabIndex = 39
        '
        'fileLabel
        '
        Me.fileLabel.BackColor = System.Drawing.Color.White
        Me.fileLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.fileLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fileLabel.ForeColor = System.Drawing.Color.Navy
        Me.fileLabel.Location = New System.Drawing.Point(214, 485)
        Me.fileLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.fileLabel.Name = "fileLabel"
        Me.fileLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fileLabel.Size = New System.Drawing.Size(251, 31)
        Me.fileLabel.TabIndex = 38
        '
        'openFileDialog
        '
        Me.openFileDialog.FileName = "Accessories.txt"
        '
        'toolTip
        '
        '
        'trialOptionRadio
        '
        Me.trialOptionRadio.BackColor = System.Drawing.Color.White
        Me.trialOptionRadio.Checked = True
        Me.trialOptionRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.trialOptionRadio.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trialOptionRadio.ForeColor = System.Drawing.Color.Navy
        Me.trialOptionRadio.Location = New System.Drawing.Point(29, 9)
        Me.trialOptionRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.trialOptionRadio.Name = "trialOptionRadio"
        Me.trialOptionRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.trialOptionRadio.Size = New System.Drawing.Size(201, 22)
        Me.trialOptionRadio.TabIndex = 20
        Me.trialOptionRadio.TabStop = True
        Me.trialOptionRadio.Text = "Note: ""familiar"" setting"
        Me.trialOptionRadio.UseVisualStyleBackColor = False
        Me.trialOptionRadio.Visible = False
        '
        'fullOptionRadio
        '
        Me.fullOptionRadio.BackColor = System.Drawing.Color.White
        Me.fullOptionRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.fullOptionRadio.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fullOptionRadio.ForeColor = System.Drawing.Color.Navy
        Me.fullOptionRadio.Location = New System.Drawing.Point(29, 30)
        Me.fullOptionRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.fullOptionRadio.Name = "fullOptionRadio"
        Me.fullOptionRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fullOptionRadio.Size = New System.Drawing.Size(201, 22)
        Me.fullOptionRadio.TabIndex = 21
        Me.fullOptionRadio.TabStop = True
        Me.fullOptionRadio.Text = "Note: ""Compact"" setting"
        Me.fullOptionRadio.UseVisualStyleBackColor = False
        Me.fullOptionRadio.Visible = False
        '
        'optionsGroup
        '
        Me.optionsGroup.BackColor = System.Drawing.Color.White
        Me.optionsGroup.Controls.Add(Me.fullOptionRadio)
        Me.optionsGroup.Controls.Add(Me.trialOptionRadio)
        Me.optionsGroup.ForeColor = System.Drawing.Color.Navy
        Me.optionsGroup.Location = New System.Drawing.Point(244, 281)
        Me.optionsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.optionsGroup.Name = "optionsGroup"
        Me.optionsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.optionsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionsGroup.Size = New System.Drawing.Size(272, 56)
        Me.optionsGroup.TabIndex = 51
        Me.optionsGroup.TabStop = False
        Me.optionsGroup.Visible = False
        '
        'mainGroup
        '
        Me.mainGroup.Controls.Add(Me.exitButton)
        Me.mainGroup.Controls.Add(Me.copyButton)
        Me.mainGroup.Controls.Add(Me.continueButton)
        Me.mainGroup.Controls.Add(Me.trialRadio)
        Me.mainGroup.Controls.Add(Me.licenseRadio)
        Me.mainGroup.Controls.Add(Me.registerButton)
        Me.mainGroup.Controls.Add(Me.nameTextBox)
        Me.mainGroup.Controls.Add(Me.buyButton)
        Me.mainGroup.Controls.Add(Me.codePartOneTextBox)
        Me.mainGroup.Controls.Add(Me.codePartTwoTextBox)
        Me.mainGroup.Controls.Add(Me.codePartThreeTextBox)
        Me.mainGroup.Controls.Add(Me.codePartFourTextBox)
        Me.mainGroup.Controls.Add(Me.loadButton)
        Me.mainGroup.Controls.Add(Me.quitButton)
        Me.mainGroup.Controls.Add(Me.licenseTextBox)
        Me.mainGroup.Controls.Add(Me.optionsGroup)
        Me.mainGroup.Controls.Add(Me.promptNoteLabel)
        Me.mainGroup.Controls.Add(Me.nameLabel)
        Me.mainGroup.Controls.Add(Me.codeLabel)
        Me.mainGroup.Controls.Add(Me.trialLabel)
        Me.mainGroup.Controls.Add(Me.infoLabel)
        Me.mainGroup.Controls.Add(Me.fileLabel)
        Me.mainGroup.Location = New System.Drawing.Point(0, 0)
        Me.mainGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.mainGroup.Name = "mainGroup"
        Me.mainGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.mainGroup.Size = New System.Drawing.Size(636, 592)
        Me.mainGroup.TabIndex = 55
        Me.mainGroup.TabStop = False
        '
        'exitButton
        '
        Me.exitButton.BackColor = System.Drawing.Color.White
        Me.exitButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.exitButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exitButton.ForeColor = System.Drawing.Color.Navy
        Me.exitButton.Location = New System.Drawing.Point(289, 468)
        Me.exitButton.Margin = New System.Windows.Forms.Padding(4)
        Me.exitButton.Name = "exitButton"
        Me.exitButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.exitButton.Size = New System.Drawing.Size(208, 31)
        Me.exitButton.TabIndex = 55
        Me.exitButton.Text = "Change licence"
        Me.exitButton.UseVisualStyleBackColor = False
        '
        'ActivationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(619, 565)
        Me.ControlBox = False
        Me.Controls.Add(Me.mainGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ActivationForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change password or licence"
        Me.optionsGroup.ResumeLayout(False)
        Me.mainGroup.ResumeLayout(False)
        Me.mainGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents copyButton As System.Windows.Forms.Button
    Public WithEvents continueButton As System.Windows.Forms.Button
    Public WithEvents licenseRadio As System.Windows.Forms.RadioButton
    Public WithEvents trialRadio As System.Windows.Forms.RadioButton
    Public WithEvents registerButton As System.Windows.Forms.Button
    Public WithEvents nameTextBox As System.Windows.Forms.TextBox
    Public WithEvents buyButton As System.Windows.Forms.Button
    Public WithEvents codePartOneTextBox As System.Windows.Forms.TextBox
    Public WithEvents codePartTwoTextBox As System.Windows.Forms.TextBox
    Public WithEvents codePartThreeTextBox As System.Windows.Forms.TextBox
    Public WithEvents codePartFourTextBox As System.Windows.Forms.TextBox
    Public WithEvents loadButton As System.Windows.Forms.Button
    Public WithEvents quitButton As System.Windows.Forms.Button
    Public WithEvents licenseTextBox As System.Windows.Forms.RichTextBox
    Public WithEvents promptNoteLabel As System.Windows.Forms.Label
    Public WithEvents nameLabel As System.Windows.Forms.Label
    Public WithEvents codeLabel As System.Windows.Forms.Label
    Public WithEvents trialLabel As System.Windows.Forms.Label
    Public WithEvents infoLabel As System.Windows.Forms.Label
    Public WithEvents fileLabel As System.Windows.Forms.Label
    Public WithEvents openFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip
    Public WithEvents trialOptionRadio As System.Windows.Forms.RadioButton
    Public WithEvents fullOptionRadio As System.Windows.Forms.RadioButton
    Public WithEvents optionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents mainGroup As System.Windows.Forms.GroupBox
    Public WithEvents exitButton As System.Windows.Forms.Button
End Class

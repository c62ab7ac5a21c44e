<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.rbAbsolute = New System.Windows.Forms.RadioButton()
        Me.rbRelative = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbPercent = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gbScore = New System.Windows.Forms.GroupBox()
        Me.lbExcludeUnderLimit = New System.Windows.Forms.Label()
        Me.cbCoordinates = New System.Windows.Forms.Label()
        Me.cbContributions = New System.Windows.Forms.Label()
        Me.gbNumWords = New System.Windows.Forms.GroupBox()
        Me.lbp_pct = New System.Windows.Forms.Label()
        Me.lbfa_pct = New System.Windows.Forms.NumericUpDown()
        Me.lb_pct = New System.Windows.Forms.Label()
        Me.lbp_num = New System.Windows.Forms.Label()
        Me.lbfa_num = New System.Windows.Forms.Label()
        Me.lb_num = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.gbSort = New System.Windows.Forms.GroupBox()
        Me.rbSortAlphabetical = New System.Windows.Forms.RadioButton()
        Me.rbSortScore = New System.Windows.Forms.RadioButton()
        Me.gbAnalysisType = New System.Windows.Forms.GroupBox()
        Me.lbScore = New System.Windows.Forms.Label()
        Me.lbType = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbPartial_BigShare1 = New System.Windows.Forms.RadioButton()
        Me.rbPartial_IRaMuTeQ = New System.Windows.Forms.RadioButton()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ChoicePanel1 = New System.Windows.Forms.Panel()
        Me.ChoiceButton1 = New System.Windows.Forms.Button()
        Me.ChoicePanel2 = New System.Windows.Forms.Panel()
        Me.ChoiceButton2 = New System.Windows.Forms.Button()
        Me.ChoiceButton3 = New System.Windows.Forms.Button()
        Me.HelpLabel = New System.Windows.Forms.Label()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.QuitButton = New System.Windows.Forms.Button()
        Me.gbScore.SuspendLayout()
        Me.gbNumWords.SuspendLayout()
        CType(Me.lbfa_pct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSort.SuspendLayout()
        Me.gbAnalysisType.SuspendLayout()
        Me.ChoicePanel1.SuspendLayout()
        Me.ChoicePanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.LightSteelBlue
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(370, 228)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(38, 37)
        Me.Button1.TabIndex = 23
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.AliceBlue
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(322, 228)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(37, 37)
        Me.Button2.TabIndex = 22
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.AliceBlue
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(271, 228)
        Me.Button3.Name = "Button3"
        Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button3.Size = New System.Drawing.Size(37, 37)
        Me.Button3.TabIndex = 21
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button3.UseVisualStyleBackColor = False
        '
        'rbAbsolute
        '
        Me.rbAbsolute.BackColor = System.Drawing.Color.LightSteelBlue
        Me.rbAbsolute.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbAbsolute.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbAbsolute.Location = New System.Drawing.Point(16, 46)
        Me.rbAbsolute.Name = "rbAbsolute"
        Me.rbAbsolute.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbAbsolute.Size = New System.Drawing.Size(17, 17)
        Me.rbAbsolute.TabIndex = 10
        Me.rbAbsolute.TabStop = True
        Me.rbAbsolute.Text = "."
        Me.rbAbsolute.UseVisualStyleBackColor = False
        '
        'rbRelative
        '
        Me.rbRelative.BackColor = System.Drawing.Color.LightSteelBlue
        Me.rbRelative.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbRelative.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbRelative.Location = New System.Drawing.Point(16, 23)
        Me.rbRelative.Name = "rbRelative"
        Me.rbRelative.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbRelative.Size = New System.Drawing.Size(17, 17)
        Me.rbRelative.TabIndex = 9
        Me.rbRelative.TabStop = True
        Me.rbRelative.Text = "."
        Me.rbRelative.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(10, 272)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(393, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Visible = False
        '
        'rbPercent
        '
        Me.rbPercent.BackColor = System.Drawing.Color.LightSteelBlue
        Me.rbPercent.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbPercent.Enabled = False
        Me.rbPercent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbPercent.Location = New System.Drawing.Point(16, 69)
        Me.rbPercent.Name = "rbPercent"
        Me.rbPercent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbPercent.Size = New System.Drawing.Size(17, 17)
        Me.rbPercent.TabIndex = 13
        Me.rbPercent.TabStop = True
        Me.rbPercent.Text = "."
        Me.rbPercent.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(184, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(200, 17)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "."
        '
        'gbScore
        '
        Me.gbScore.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gbScore.Controls.Add(Me.Label2)
        Me.gbScore.Controls.Add(Me.lbExcludeUnderLimit)
        Me.gbScore.Controls.Add(Me.cbCoordinates)
        Me.gbScore.Controls.Add(Me.cbContributions)
        Me.gbScore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.gbScore.Location = New System.Drawing.Point(15, 9)
        Me.gbScore.Name = "gbScore"
        Me.gbScore.Padding = New System.Windows.Forms.Padding(0)
        Me.gbScore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbScore.Size = New System.Drawing.Size(393, 60)
        Me.gbScore.TabIndex = 28
        Me.gbScore.TabStop = False
        '
        'lbExcludeUnderLimit
        '
        Me.lbExcludeUnderLimit.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lbExcludeUnderLimit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbExcludeUnderLimit.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExcludeUnderLimit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbExcludeUnderLimit.Location = New System.Drawing.Point(184, 40)
        Me.lbExcludeUnderLimit.Name = "lbExcludeUnderLimit"
        Me.lbExcludeUnderLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbExcludeUnderLimit.Size = New System.Drawing.Size(191, 17)
        Me.lbExcludeUnderLimit.TabIndex = 18
        Me.lbExcludeUnderLimit.Text = "."
        '
        'cbCoordinates
        '
        Me.cbCoordinates.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cbCoordinates.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbCoordinates.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCoordinates.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbCoordinates.Location = New System.Drawing.Point(8, 40)
        Me.cbCoordinates.Name = "cbCoordinates"
        Me.cbCoordinates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbCoordinates.Size = New System.Drawing.Size(183, 17)
        Me.cbCoordinates.TabIndex = 17
        Me.cbCoordinates.Text = "."
        '
        'cbContributions
        '
        Me.cbContributions.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cbContributions.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbContributions.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbContributions.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cbContributions.Location = New System.Drawing.Point(8, 16)
        Me.cbContributions.Name = "cbContributions"
        Me.cbContributions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbContributions.Size = New System.Drawing.Size(175, 17)
        Me.cbContributions.TabIndex = 16
        Me.cbContributions.Text = ""
        '
        'gbNumWords
        '
        Me.gbNumWords.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gbNumWords.Controls.Add(Me.lbp_pct)
        Me.gbNumWords.Controls.Add(Me.lbfa_pct)
        Me.gbNumWords.Controls.Add(Me.rbPercent)
        Me.gbNumWords.Controls.Add(Me.rbAbsolute)
        Me.gbNumWords.Controls.Add(Me.rbRelative)
        Me.gbNumWords.Controls.Add(Me.lb_pct)
        Me.gbNumWords.Controls.Add(Me.lbp_num)
        Me.gbNumWords.Controls.Add(Me.lbfa_num)
        Me.gbNumWords.Controls.Add(Me.lb_num)
        Me.gbNumWords.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbNumWords.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbNumWords.Location = New System.Drawing.Point(15, 72)
        Me.gbNumWords.Name = "gbNumWords"
        Me.gbNumWords.Padding = New System.Windows.Forms.Padding(0)
        Me.gbNumWords.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbNumWords.Size = New System.Drawing.Size(393, 121)
        Me.gbNumWords.TabIndex = 27
        Me.gbNumWords.TabStop = False
        Me.gbNumWords.Text = "."
        '
        'lbp_pct
        '
        Me.lbp_pct.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lbp_pct.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbp_pct.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbp_pct.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbp_pct.Location = New System.Drawing.Point(16, 94)
        Me.lbp_pct.Name = "lbp_pct"
        Me.lbp_pct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbp_pct.Size = New System.Drawing.Size(228, 17)
        Me.lbp_pct.TabIndex = 93
        Me.lbp_pct.Text = "."
        Me.lbp_pct.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbp_pct.Visible = False
        '
        'lbfa_pct
        '
        Me.lbfa_pct.BackColor = System.Drawing.Color.AliceBlue
        Me.lbfa_pct.Enabled = False
        Me.lbfa_pct.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbfa_pct.Location = New System.Drawing.Point(248, 90)
        Me.lbfa_pct.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.lbfa_pct.Name = "lbfa_pct"
        Me.lbfa_pct.Size = New System.Drawing.Size(45, 21)
        Me.lbfa_pct.TabIndex = 92
        Me.lbfa_pct.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.lbfa_pct.Visible = False
        '
        'lb_pct
        '
        Me.lb_pct.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lb_pct.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_pct.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_pct.ForeColor = System.Drawing.Color.Red
        Me.lb_pct.Location = New System.Drawing.Point(16, 94)
        Me.lb_pct.Name = "lb_pct"
        Me.lb_pct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_pct.Size = New System.Drawing.Size(369, 17)
        Me.lb_pct.TabIndex = 19
        Me.lb_pct.Text = ""
        '
        'lbp_num
        '
        Me.lbp_num.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lbp_num.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbp_num.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbp_num.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbp_num.Location = New System.Drawing.Point(37, 70)
        Me.lbp_num.Name = "lbp_num"
        Me.lbp_num.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbp_num.Size = New System.Drawing.Size(351, 17)
        Me.lbp_num.TabIndex = 14
        Me.lbp_num.Text = ""
        '
        'lbfa_num
        '
        Me.lbfa_num.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lbfa_num.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbfa_num.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbfa_num.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbfa_num.Location = New System.Drawing.Point(37, 47)
        Me.lbfa_num.Name = "lbfa_num"
        Me.lbfa_num.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbfa_num.Size = New System.Drawing.Size(351, 17)
        Me.lbfa_num.TabIndex = 12
        Me.lbfa_num.Text = ""
        '
        'lb_num
        '
        Me.lb_num.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lb_num.Cursor = System.Windows.Forms.Cursors.Default
        Me.lb_num.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_num.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lb_num.Location = New System.Drawing.Point(37, 24)
        Me.lb_num.Name = "lb_num"
        Me.lb_num.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lb_num.Size = New System.Drawing.Size(351, 17)
        Me.lb_num.TabIndex = 11
        Me.lb_num.Text = ""
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(35, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(65, 17)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = ""
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(131, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(115, 17)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = ""
        '
        'gbSort
        '
        Me.gbSort.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gbSort.Controls.Add(Me.rbSortAlphabetical)
        Me.gbSort.Controls.Add(Me.rbSortScore)
        Me.gbSort.Controls.Add(Me.Label7)
        Me.gbSort.Controls.Add(Me.Label6)
        Me.gbSort.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbSort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbSort.Location = New System.Drawing.Point(15, 217)
        Me.gbSort.Name = "gbSort"
        Me.gbSort.Padding = New System.Windows.Forms.Padding(0)
        Me.gbSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbSort.Size = New System.Drawing.Size(249, 49)
        Me.gbSort.TabIndex = 26
        Me.gbSort.TabStop = False
        Me.gbSort.Text = "."
        '
        'rbSortAlphabetical
        '
        Me.rbSortAlphabetical.BackColor = System.Drawing.Color.LightSteelBlue
        Me.rbSortAlphabetical.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbSortAlphabetical.Enabled = False
        Me.rbSortAlphabetical.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSortAlphabetical.Location = New System.Drawing.Point(110, 18)
        Me.rbSortAlphabetical.Name = "rbSortAlphabetical"
        Me.rbSortAlphabetical.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbSortAlphabetical.Size = New System.Drawing.Size(17, 17)
        Me.rbSortAlphabetical.TabIndex = 27
        Me.rbSortAlphabetical.TabStop = True
        Me.rbSortAlphabetical.Text = "."
        Me.rbSortAlphabetical.UseVisualStyleBackColor = False
        '
        'rbSortScore
        '
        Me.rbSortScore.BackColor = System.Drawing.Color.LightSteelBlue
        Me.rbSortScore.Checked = True
        Me.rbSortScore.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbSortScore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSortScore.Location = New System.Drawing.Point(16, 18)
        Me.rbSortScore.Name = "rbSortScore"
        Me.rbSortScore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbSortScore.Size = New System.Drawing.Size(17, 17)
        Me.rbSortScore.TabIndex = 26
        Me.rbSortScore.TabStop = True
        Me.rbSortScore.Text = "."
        Me.rbSortScore.UseVisualStyleBackColor = False
        '
        'gbAnalysisType
        '
        Me.gbAnalysisType.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gbAnalysisType.Controls.Add(Me.lbScore)
        Me.gbAnalysisType.Controls.Add(Me.lbType)
        Me.gbAnalysisType.Controls.Add(Me.Label1)
        Me.gbAnalysisType.Controls.Add(Me.rbPartial_BigShare1)
        Me.gbAnalysisType.Controls.Add(Me.rbPartial_IRaMuTeQ)
        Me.gbAnalysisType.Controls.Add(Me.gbSort)
        Me.gbAnalysisType.Controls.Add(Me.gbScore)
        Me.gbAnalysisType.Controls.Add(Me.gbNumWords)
        Me.gbAnalysisType.Controls.Add(Me.Button1)
        Me.gbAnalysisType.Controls.Add(Me.Button2)
        Me.gbAnalysisType.Controls.Add(Me.Button3)
        Me.gbAnalysisType.Location = New System.Drawing.Point(3, 3)
        Me.gbAnalysisType.Name = "gbAnalysisType"
        Me.gbAnalysisType.Size = New System.Drawing.Size(423, 273)
        Me.gbAnalysisType.TabIndex = 30
        Me.gbAnalysisType.TabStop = False
        '
        'lbScore
        '
        Me.lbScore.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lbScore.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbScore.ForeColor = System.Drawing.Color.Black
        Me.lbScore.Location = New System.Drawing.Point(348, 199)
        Me.lbScore.Name = "lbScore"
        Me.lbScore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbScore.Size = New System.Drawing.Size(25, 13)
        Me.lbScore.TabIndex = 78
        Me.lbScore.Text = "."
        Me.lbScore.Visible = False
        '
        'lbType
        '
        Me.lbType.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lbType.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbType.ForeColor = System.Drawing.Color.Black
        Me.lbType.Location = New System.Drawing.Point(389, 199)
        Me.lbType.Name = "lbType"
        Me.lbType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbType.Size = New System.Drawing.Size(28, 13)
        Me.lbType.TabIndex = 79
        Me.lbType.Text = ""
        Me.lbType.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(15, 199)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(311, 15)
        Me.Label1.TabIndex = 76
        Me.Label1.Text = "."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.Visible = False
        '
        'rbPartial_BigShare1
        '
        Me.rbPartial_BigShare1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.rbPartial_BigShare1.Checked = True
        Me.rbPartial_BigShare1.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbPartial_BigShare1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbPartial_BigShare1.Location = New System.Drawing.Point(373, 198)
        Me.rbPartial_BigShare1.Name = "rbPartial_BigShare1"
        Me.rbPartial_BigShare1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbPartial_BigShare1.Size = New System.Drawing.Size(13, 15)
        Me.rbPartial_BigShare1.TabIndex = 80
        Me.rbPartial_BigShare1.TabStop = True
        Me.rbPartial_BigShare1.UseVisualStyleBackColor = False
        Me.rbPartial_BigShare1.Visible = False
        '
        'rbPartial_IRaMuTeQ
        '
        Me.rbPartial_IRaMuTeQ.BackColor = System.Drawing.Color.LightSteelBlue
        Me.rbPartial_IRaMuTeQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbPartial_IRaMuTeQ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbPartial_IRaMuTeQ.Location = New System.Drawing.Point(334, 198)
        Me.rbPartial_IRaMuTeQ.Name = "rbPartial_IRaMuTeQ"
        Me.rbPartial_IRaMuTeQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rbPartial_IRaMuTeQ.Size = New System.Drawing.Size(13, 15)
        Me.rbPartial_IRaMuTeQ.TabIndex = 77
        Me.rbPartial_IRaMuTeQ.TabStop = True
        Me.rbPartial_IRaMuTeQ.UseVisualStyleBackColor = False
        Me.rbPartial_IRaMuTeQ.Visible = False
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(12, 290)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(410, 23)
        Me.TitleLabel.TabIndex = 78
        Me.TitleLabel.Visible = False
        '
        'ChoicePanel1
        '
        Me.ChoicePanel1.Controls.Add(Me.ChoiceButton1)
        Me.ChoicePanel1.Location = New System.Drawing.Point(12, 319)
        Me.ChoicePanel1.Name = "ChoicePanel1"
        Me.ChoicePanel1.Size = New System.Drawing.Size(410, 36)
        Me.ChoicePanel1.TabIndex = 79
        Me.ChoicePanel1.Visible = False
        '
        'ChoiceButton1
        '
        Me.ChoiceButton1.Location = New System.Drawing.Point(3, 3)
        Me.ChoiceButton1.Name = "ChoiceButton1"
        Me.ChoiceButton1.Size = New System.Drawing.Size(404, 30)
        Me.ChoiceButton1.TabIndex = 0
        Me.ChoiceButton1.UseVisualStyleBackColor = True
        '
        'ChoicePanel2
        '
        Me.ChoicePanel2.Controls.Add(Me.ChoiceButton2)
        Me.ChoicePanel2.Location = New System.Drawing.Point(12, 361)
        Me.ChoicePanel2.Name = "ChoicePanel2"
        Me.ChoicePanel2.Size = New System.Drawing.Size(410, 36)
        Me.ChoicePanel2.TabIndex = 80
        Me.ChoicePanel2.Visible = False
        '
        'ChoiceButton2
        '
        Me.ChoiceButton2.Location = New System.Drawing.Point(3, 3)
        Me.ChoiceButton2.Name = "ChoiceButton2"
        Me.ChoiceButton2.Size = New System.Drawing.Size(404, 30)
        Me.ChoiceButton2.TabIndex = 0
        Me.ChoiceButton2.UseVisualStyleBackColor = True
        '
        'ChoiceButton3
        '
        Me.ChoiceButton3.Location = New System.Drawing.Point(15, 403)
        Me.ChoiceButton3.Name = "ChoiceButton3"
        Me.ChoiceButton3.Size = New System.Drawing.Size(404, 30)
        Me.ChoiceButton3.TabIndex = 81
        Me.ChoiceButton3.Text = "ChoiceButton3"
        Me.ChoiceButton3.UseVisualStyleBackColor = True
        Me.ChoiceButton3.Visible = False
        '
        'HelpLabel
        '
        Me.HelpLabel.Location = New System.Drawing.Point(12, 439)
        Me.HelpLabel.Name = "HelpLabel"
        Me.HelpLabel.Size = New System.Drawing.Size(410, 23)
        Me.HelpLabel.TabIndex = 82
        Me.HelpLabel.Visible = False
        '
        'ConfirmButton
        '
        Me.ConfirmButton.Location = New System.Drawing.Point(12, 468)
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.Size = New System.Drawing.Size(200, 30)
        Me.ConfirmButton.TabIndex = 83
        Me.ConfirmButton.UseVisualStyleBackColor = True
        Me.ConfirmButton.Visible = False
        '
        'QuitButton
        '
        Me.QuitButton.Location = New System.Drawing.Point(222, 468)
        Me.QuitButton.Name = "QuitButton"
        Me.QuitButton.Size = New System.Drawing.Size(200, 30)
        Me.QuitButton.TabIndex = 84
        Me.QuitButton.UseVisualStyleBackColor = True
        Me.QuitButton.Visible = False
        '
        'OptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(434, 283)
        Me.ControlBox = False
        Me.Controls.Add(Me.QuitButton)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.HelpLabel)
        Me.Controls.Add(Me.ChoiceButton3)
        Me.Controls.Add(Me.ChoicePanel2)
        Me.Controls.Add(Me.ChoicePanel1)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.gbAnalysisType)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "?"
        Me.TopMost = True
        Me.gbScore.ResumeLayout(False)
        Me.gbNumWords.ResumeLayout(False)
        CType(Me.lbfa_pct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSort.ResumeLayout(False)
        Me.gbAnalysisType.ResumeLayout(False)
        Me.ChoicePanel1.ResumeLayout(False)
        Me.ChoicePanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents rbAbsolute As System.Windows.Forms.RadioButton
    Public WithEvents rbRelative As System.Windows.Forms.RadioButton
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents rbPercent As System.Windows.Forms.RadioButton
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents gbScore As System.Windows.Forms.GroupBox
    Public WithEvents lbExcludeUnderLimit As System.Windows.Forms.Label
    Public WithEvents cbCoordinates As System.Windows.Forms.Label
    Public WithEvents cbContributions As System.Windows.Forms.Label
    Public WithEvents gbNumWords As System.Windows.Forms.GroupBox
    Public WithEvents lb_pct As System.Windows.Forms.Label
    Public WithEvents lbp_num As System.Windows.Forms.Label
    Public WithEvents lbfa_num As System.Windows.Forms.Label
    Public WithEvents lb_num As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents gbSort As System.Windows.Forms.GroupBox
    Public WithEvents rbSortAlphabetical As System.Windows.Forms.RadioButton
    Public WithEvents rbSortScore As System.Windows.Forms.RadioButton
    Friend WithEvents gbAnalysisType As System.Windows.Forms.GroupBox
    Public WithEvents lbScore As System.Windows.Forms.Label
    Public WithEvents lbType As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents rbPartial_BigShare1 As System.Windows.Forms.RadioButton
    Public WithEvents rbPartial_IRaMuTeQ As System.Windows.Forms.RadioButton
    Friend WithEvents lbfa_pct As System.Windows.Forms.NumericUpDown
    Public WithEvents lbp_pct As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents ChoicePanel1 As System.Windows.Forms.Panel
    Friend WithEvents ChoiceButton1 As System.Windows.Forms.Button
    Friend WithEvents ChoicePanel2 As System.Windows.Forms.Panel
    Friend WithEvents ChoiceButton2 As System.Windows.Forms.Button
    Friend WithEvents ChoiceButton3 As System.Windows.Forms.Button
    Friend WithEvents HelpLabel As System.Windows.Forms.Label
    Friend WithEvents ConfirmButton As System.Windows.Forms.Button
    Friend WithEvents QuitButton As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChoiceDialog3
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChoiceDialog3))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.InfoButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.FirstOptionRadio = New System.Windows.Forms.RadioButton()
        Me.SecondOptionRadio = New System.Windows.Forms.RadioButton()
        Me.ScoreLabel = New System.Windows.Forms.Label()
        Me.StatusGroup = New System.Windows.Forms.GroupBox()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.LevelLabel = New System.Windows.Forms.Label()
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SubtitleLabel = New System.Windows.Forms.Label()
        Me.MainGroup = New System.Windows.Forms.GroupBox()
        Me.StatusGroup.SuspendLayout()
        Me.DetailsGroup.SuspendLayout()
        Me.MainGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip
        '
        Me.ToolTip.BackColor = System.Drawing.Color.LightSteelBlue
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ConfirmButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConfirmButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfirmButton.Image = CType(resources.GetObject("btnConfirm.Image"), System.Drawing.Image)
        Me.ConfirmButton.Location = New System.Drawing.Point(462, 194)
        Me.ConfirmButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmButton.Size = New System.Drawing.Size(48, 46)
        Me.ConfirmButton.TabIndex = 23
        Me.ConfirmButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'InfoButton
        '
        Me.InfoButton.BackColor = System.Drawing.Color.AliceBlue
        Me.InfoButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.InfoButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InfoButton.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.InfoButton.Location = New System.Drawing.Point(402, 194)
        Me.InfoButton.Margin = New System.Windows.Forms.Padding(4)
        Me.InfoButton.Name = "InfoButton"
        Me.InfoButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InfoButton.Size = New System.Drawing.Size(46, 46)
        Me.InfoButton.TabIndex = 22
        Me.InfoButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.InfoButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject("btnLoad.Image"), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(339, 194)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(46, 46)
        Me.CancelButton.TabIndex = 21
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'FirstOptionRadio
        '
        Me.FirstOptionRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FirstOptionRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstOptionRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstOptionRadio.Location = New System.Drawing.Point(15, 29)
        Me.FirstOptionRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.FirstOptionRadio.Name = "FirstOptionRadio"
        Me.FirstOptionRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstOptionRadio.Size = New System.Drawing.Size(21, 21)
        Me.FirstOptionRadio.TabIndex = 10
        Me.FirstOptionRadio.TabStop = True
        Me.FirstOptionRadio.Text = "O"
        Me.FirstOptionRadio.UseVisualStyleBackColor = False
        '
        'SecondOptionRadio
        '
        Me.SecondOptionRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondOptionRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondOptionRadio.Enabled = False
        Me.SecondOptionRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondOptionRadio.Location = New System.Drawing.Point(15, 57)
        Me.SecondOptionRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.SecondOptionRadio.Name = "SecondOptionRadio"
        Me.SecondOptionRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondOptionRadio.Size = New System.Drawing.Size(21, 21)
        Me.SecondOptionRadio.TabIndex = 13
        Me.SecondOptionRadio.TabStop = True
        Me.SecondOptionRadio.Text = "O"
        Me.SecondOptionRadio.UseVisualStyleBackColor = False
        '
        'ScoreLabel
        '
        Me.ScoreLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ScoreLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ScoreLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScoreLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ScoreLabel.Location = New System.Drawing.Point(230, 20)
        Me.ScoreLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ScoreLabel.Name = "ScoreLabel"
        Me.ScoreLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScoreLabel.Size = New System.Drawing.Size(250, 21)
        Me.ScoreLabel.TabIndex = 21
        Me.ScoreLabel.Text = "# of New WORDS"
        '
        'StatusGroup
        '
        Me.StatusGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.StatusGroup.Controls.Add(Me.ScoreLabel)
        Me.StatusGroup.Controls.Add(Me.SummaryLabel)
        Me.StatusGroup.Controls.Add(Me.LevelLabel)
        Me.StatusGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.StatusGroup.Location = New System.Drawing.Point(19, 11)
        Me.StatusGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.StatusGroup.Name = "StatusGroup"
        Me.StatusGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.StatusGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusGroup.Size = New System.Drawing.Size(491, 75)
        Me.StatusGroup.TabIndex = 28
        Me.StatusGroup.TabStop = False
        '
        'SummaryLabel
        '
        Me.SummaryLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SummaryLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SummaryLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SummaryLabel.Location = New System.Drawing.Point(10, 45)
        Me.SummaryLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SummaryLabel.Name = "SummaryLabel"
        Me.SummaryLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SummaryLabel.Size = New System.Drawing.Size(239, 21)
        Me.SummaryLabel.TabIndex = 18
        Me.SummaryLabel.Text = "# of ORIGINAL words"
        '
        'LevelLabel
        '
        Me.LevelLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LevelLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LevelLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LevelLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LevelLabel.Location = New System.Drawing.Point(10, 20)
        Me.LevelLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LevelLabel.Name = "LevelLabel"
        Me.LevelLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LevelLabel.Size = New System.Drawing.Size(219, 21)
        Me.LevelLabel.TabIndex = 16
        Me.LevelLabel.Text = "# of CLEANED words"
        '
        'DetailsGroup
        '
        Me.DetailsGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DetailsGroup.Controls.Add(Me.SecondOptionRadio)
        Me.DetailsGroup.Controls.Add(Me.FirstOptionRadio)
        Me.DetailsGroup.Controls.Add(Me.TitleLabel)
        Me.DetailsGroup.Controls.Add(Me.SubtitleLabel)
        Me.DetailsGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.DetailsGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailsGroup.Location = New System.Drawing.Point(19, 90)
        Me.DetailsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.DetailsGroup.Name = "DetailsGroup"
        Me.DetailsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.DetailsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailsGroup.Size = New System.Drawing.Size(491, 96)
        Me.DetailsGroup.TabIndex = 27
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = "Choose a word THRESHOLD"
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitleLabel.Location = New System.Drawing.Point(41, 59)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(439, 21)
        Me.TitleLabel.TabIndex = 14
        Me.TitleLabel.Text = "# of CLEANED words"
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SubtitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SubtitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SubtitleLabel.Location = New System.Drawing.Point(41, 30)
        Me.SubtitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SubtitleLabel.Name = "SubtitleLabel"
        Me.SubtitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SubtitleLabel.Size = New System.Drawing.Size(439, 21)
        Me.SubtitleLabel.TabIndex = 12
        Me.SubtitleLabel.Text = "# of CLEANED words"
        '
        'MainGroup
        '
        Me.MainGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MainGroup.Controls.Add(Me.StatusGroup)
        Me.MainGroup.Controls.Add(Me.DetailsGroup)
        Me.MainGroup.Controls.Add(Me.ConfirmButton)
        Me.MainGroup.Controls.Add(Me.InfoButton)
        Me.MainGroup.Controls.Add(Me.CancelButton)
        Me.MainGroup.Location = New System.Drawing.Point(4, 4)
        Me.MainGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.MainGroup.Name = "MainGroup"
        Me.MainGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.MainGroup.Size = New System.Drawing.Size(529, 249)
        Me.MainGroup.TabIndex = 30
        Me.MainGroup.TabStop = False
        '
        'ChoiceDialog3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(542, 257)
        Me.ControlBox = False
        Me.Controls.Add(Me.MainGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChoiceDialog3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "X"
        Me.TopMost = True
        Me.StatusGroup.ResumeLayout(False)
        Me.DetailsGroup.ResumeLayout(False)
        Me.MainGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents ToolTip As System.Windows.Forms.ToolTip
    Public WithEvents ConfirmButton As System.Windows.Forms.Button
    Public WithEvents InfoButton As System.Windows.Forms.Button
    Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents FirstOptionRadio As System.Windows.Forms.RadioButton
    Public WithEvents SecondOptionRadio As System.Windows.Forms.RadioButton
    Public WithEvents ScoreLabel As System.Windows.Forms.Label
    Public WithEvents StatusGroup As System.Windows.Forms.GroupBox
    Public WithEvents SummaryLabel As System.Windows.Forms.Label
    Public WithEvents LevelLabel As System.Windows.Forms.Label
    Public WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Public WithEvents TitleLabel As System.Windows.Forms.Label
    Public WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents MainGroup As System.Windows.Forms.GroupBox
End Class

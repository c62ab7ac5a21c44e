<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressForm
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
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.DetailLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.StepLabel = New System.Windows.Forms.Label()
        Me.TimeLabel = New System.Windows.Forms.Label()
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.OptionLabel1 = New System.Windows.Forms.Label()
        Me.OptionLabel2 = New System.Windows.Forms.Label()
        Me.OptionLabel3 = New System.Windows.Forms.Label()
        Me.OptionLabel4 = New System.Windows.Forms.Label()
        Me.ExtraLabel1 = New System.Windows.Forms.Label()
        Me.ExtraLabel2 = New System.Windows.Forms.Label()
        Me.ExtraLabel3 = New System.Windows.Forms.Label()
        Me.ExtraLabel4 = New System.Windows.Forms.Label()
        Me.OptionControl1 = New System.Windows.Forms.RadioButton()
        Me.OptionControl2 = New System.Windows.Forms.RadioButton()
        Me.OptionControl3 = New System.Windows.Forms.RadioButton()
        Me.OptionControl4 = New System.Windows.Forms.RadioButton()
        Me.OptionControl5 = New System.Windows.Forms.RadioButton()
        Me.OptionControl6 = New System.Windows.Forms.RadioButton()
        Me.ExtraControl1 = New System.Windows.Forms.RadioButton()
        Me.ExtraControl2 = New System.Windows.Forms.RadioButton()
        Me.ExtraControl3 = New System.Windows.Forms.RadioButton()
        Me.ExtraControl4 = New System.Windows.Forms.RadioButton()
        Me.ExtraControl5 = New System.Windows.Forms.RadioButton()
        Me.ImportProgressBar = New System.Windows.Forms.ProgressBar()
        Me.ProgressControl = New System.Windows.Forms.ProgressBar()
        Me.pbProgress = New System.Windows.Forms.ProgressBar()
        Me.ProgressPicture = New System.Windows.Forms.PictureBox()
        Me.WaitPicture = New System.Windows.Forms.PictureBox()
        Me.AnimationPicture = New System.Windows.Forms.PictureBox()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.Combo_phuongchamAgree = New System.Windows.Forms.ComboBox()
        Me.AxUltraCombo1 = New System.Windows.Forms.ComboBox()
        Me.SpecialtyBox = New System.Windows.Forms.TextBox()
        Me.ManualEntryBox = New System.Windows.Forms.TextBox()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        CType(Me.ProgressPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnimationPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(12, 12)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(200, 20)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = ""
        '
        'MessageLabel
        '
        Me.MessageLabel.Location = New System.Drawing.Point(12, 38)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(200, 20)
        Me.MessageLabel.TabIndex = 1
        Me.MessageLabel.Text = ""
        '
        'CaptionLabel
        '
        Me.CaptionLabel.Location = New System.Drawing.Point(12, 64)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.Size = New System.Drawing.Size(200, 20)
        Me.CaptionLabel.TabIndex = 2
        Me.CaptionLabel.Text = ""
        '
        'CountLabel
        '
        Me.CountLabel.Location = New System.Drawing.Point(12, 90)
        Me.CountLabel.Name = "CountLabel"
        Me.CountLabel.Size = New System.Drawing.Size(200, 20)
        Me.CountLabel.TabIndex = 3
        Me.CountLabel.Text = ""
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 116)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(200, 20)
        Me.StatusLabel.TabIndex = 4
        Me.StatusLabel.Text = ""
        '
        'DetailLabel
        '
        Me.DetailLabel.Location = New System.Drawing.Point(12, 142)
        Me.DetailLabel.Name = "DetailLabel"
        Me.DetailLabel.Size = New System.Drawing.Size(200, 20)
        Me.DetailLabel.TabIndex = 5
        Me.DetailLabel.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 194)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = ""
        '
        'StepLabel
        '
        Me.StepLabel.Location = New System.Drawing.Point(12, 220)
        Me.StepLabel.Name = "StepLabel"
        Me.StepLabel.Size = New System.Drawing.Size(200, 20)
        Me.StepLabel.TabIndex = 8
        Me.StepLabel.Text = "StepLabel"
        '
        'TimeLabel
        '
        Me.TimeLabel.Location = New System.Drawing.Point(12, 246)
        Me.TimeLabel.Name = "TimeLabel"
        Me.TimeLabel.Size = New System.Drawing.Size(200, 20)
        Me.TimeLabel.TabIndex = 9
        Me.TimeLabel.Text = "TimeLabel"
        '
        'PercentLabel
        '
        Me.PercentLabel.Location = New System.Drawing.Point(12, 272)
        Me.PercentLabel.Name = "PercentLabel"
        Me.PercentLabel.Size = New System.Drawing.Size(200, 20)
        Me.PercentLabel.TabIndex = 10
        Me.PercentLabel.Text = "PercentLabel"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 298)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 20)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Label4"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 324)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 20)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Label5"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 350)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 20)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Label6"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 376)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 20)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Label7"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 402)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 20)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Label8"
        '
        'OptionLabel1
        '
        Me.OptionLabel1.Location = New System.Drawing.Point(224, 12)
        Me.OptionLabel1.Name = "OptionLabel1"
        Me.OptionLabel1.Size = New System.Drawing.Size(200, 20)
        Me.OptionLabel1.TabIndex = 16
        Me.OptionLabel1.Text = "OptionLabel1"
        '
        'OptionLabel2
        '
        Me.OptionLabel2.Location = New System.Drawing.Point(224, 38)
        Me.OptionLabel2.Name = "OptionLabel2"
        Me.OptionLabel2.Size = New System.Drawing.Size(200, 20)
        Me.OptionLabel2.TabIndex = 17
        Me.OptionLabel2.Text = "OptionLabel2"
        '
        'OptionLabel3
        '
        Me.OptionLabel3.Location = New System.Drawing.Point(224, 64)
        Me.OptionLabel3.Name = "OptionLabel3"
        Me.OptionLabel3.Size = New System.Drawing.Size(200, 20)
        Me.OptionLabel3.TabIndex = 18
        Me.OptionLabel3.Text = "OptionLabel3"
        '
        'OptionLabel4
        '
        Me.OptionLabel4.Location = New System.Drawing.Point(224, 90)
        Me.OptionLabel4.Name = "OptionLabel4"
        Me.OptionLabel4.Size = New System.Drawing.Size(200, 20)
        Me.OptionLabel4.TabIndex = 19
        Me.OptionLabel4.Text = "OptionLabel4"
        '
        'ExtraLabel1
        '
        Me.ExtraLabel1.Location = New System.Drawing.Point(224, 116)
        Me.ExtraLabel1.Name = "ExtraLabel1"
        Me.ExtraLabel1.Size = New System.Drawing.Size(200, 20)
        Me.ExtraLabel1.TabIndex = 20
        Me.ExtraLabel1.Text = "ExtraLabel1"
        '
        'ExtraLabel2
        '
        Me.ExtraLabel2.Location = New System.Drawing.Point(224, 142)
        Me.ExtraLabel2.Name = "ExtraLabel2"
        Me.ExtraLabel2.Size = New System.Drawing.Size(200, 20)
        Me.ExtraLabel2.TabIndex = 21
        Me.ExtraLabel2.Text = "ExtraLabel2"
        '
        'ExtraLabel3
        '
        Me.ExtraLabel3.Location = New System.Drawing.Point(224, 168)
        Me.ExtraLabel3.Name = "ExtraLabel3"
        Me.ExtraLabel3.Size = New System.Drawing.Size(200, 20)
        Me.ExtraLabel3.TabIndex = 22
        Me.ExtraLabel3.Text = "ExtraLabel3"
        '
        'ExtraLabel4
        '
        Me.ExtraLabel4.Location = New System.Drawing.Point(224, 194)
        Me.ExtraLabel4.Name = "ExtraLabel4"
        Me.ExtraLabel4.Size = New System.Drawing.Size(200, 20)
        Me.ExtraLabel4.TabIndex = 23
        Me.ExtraLabel4.Text = "ExtraLabel4"
        '
        'OptionControl1
        '
        Me.OptionControl1.Location = New System.Drawing.Point(224, 220)
        Me.OptionControl1.Name = "OptionControl1"
        Me.OptionControl1.Size = New System.Drawing.Size(200, 20)
        Me.OptionControl1.TabIndex = 24
        Me.OptionControl1.Text = "OptionControl1"
        '
        'OptionControl2
        '
        Me.OptionControl2.Location = New System.Drawing.Point(224, 246)
        Me.OptionControl2.Name = "OptionControl2"
        Me.OptionControl2.Size = New System.Drawing.Size(200, 20)
        Me.OptionControl2.TabIndex = 25
        Me.OptionControl2.Text = "OptionControl2"
        '
        'OptionControl3
        '
        Me.OptionControl3.Location = New System.Drawing.Point(224, 272)
        Me.OptionControl3.Name = "OptionControl3"
        Me.OptionControl3.Size = New System.Drawing.Size(200, 20)
        Me.OptionControl3.TabIndex = 26
        Me.OptionControl3.Text = "OptionControl3"
        '
        'OptionControl4
        '
        Me.OptionControl4.Location = New System.Drawing.Point(224, 298)
        Me.OptionControl4.Name = "OptionControl4"
        Me.OptionControl4.Size = New System.Drawing.Size(200, 20)
        Me.OptionControl4.TabIndex = 27
        Me.OptionControl4.Text = "OptionControl4"
        '
        'OptionControl5
        '
        Me.OptionControl5.Location = New System.Drawing.Point(224, 324)
        Me.OptionControl5.Name = "OptionControl5"
        Me.OptionControl5.Size = New System.Drawing.Size(200, 20)
        Me.OptionControl5.TabIndex = 28
        Me.OptionControl5.Text = "OptionControl5"
        '
        'OptionControl6
        '
        Me.OptionControl6.Location = New System.Drawing.Point(224, 350)
        Me.OptionControl6.Name = "OptionControl6"
        Me.OptionControl6.Size = New System.Drawing.Size(200, 20)
        Me.OptionControl6.TabIndex = 29
        Me.OptionControl6.Text = "OptionControl6"
        '
        'ExtraControl1
        '
        Me.ExtraControl1.Location = New System.Drawing.Point(224, 376)
        Me.ExtraControl1.Name = "ExtraControl1"
        Me.ExtraControl1.Size = New System.Drawing.Size(200, 20)
        Me.ExtraControl1.TabIndex = 30
        Me.ExtraControl1.Text = "ExtraControl1"
        '
        'ExtraControl2
        '
        Me.ExtraControl2.Location = New System.Drawing.Point(224, 402)
        Me.ExtraControl2.Name = "ExtraControl2"
        Me.ExtraControl2.Size = New System.Drawing.Size(200, 20)
        Me.ExtraControl2.TabIndex = 31
        Me.ExtraControl2.Text = "ExtraControl2"
        '
        'ExtraControl3
        '
        Me.ExtraControl3.Location = New System.Drawing.Point(436, 12)
        Me.ExtraControl3.Name = "ExtraControl3"
        Me.ExtraControl3.Size = New System.Drawing.Size(200, 20)
        Me.ExtraControl3.TabIndex = 32
        Me.ExtraControl3.Text = "ExtraControl3"
        '
        'ExtraControl4
        '
        Me.ExtraControl4.Location = New System.Drawing.Point(436, 38)
        Me.ExtraControl4.Name = "ExtraControl4"
        Me.ExtraControl4.Size = New System.Drawing.Size(200, 20)
        Me.ExtraControl4.TabIndex = 33
        Me.ExtraControl4.Text = "ExtraControl4"
        '
        'ExtraControl5
        '
        Me.ExtraControl5.Location = New System.Drawing.Point(436, 64)
        Me.ExtraControl5.Name = "ExtraControl5"
        Me.ExtraControl5.Size = New System.Drawing.Size(200, 20)
        Me.ExtraControl5.TabIndex = 34
        Me.ExtraControl5.Text = "ExtraControl5"
        '
        'ImportProgressBar
        '
        Me.ImportProgressBar.Location = New System.Drawing.Point(436, 90)
        Me.ImportProgressBar.Name = "ImportProgressBar"
        Me.ImportProgressBar.Size = New System.Drawing.Size(200, 20)
        Me.ImportProgressBar.TabIndex = 35
        '
        'ProgressControl
        '
        Me.ProgressControl.Location = New System.Drawing.Point(436, 116)
        Me.ProgressControl.Name = "ProgressControl"
        Me.ProgressControl.Size = New System.Drawing.Size(200, 20)
        Me.ProgressControl.TabIndex = 36
        '
        'pbProgress
        '
        Me.pbProgress.Location = New System.Drawing.Point(436, 142)
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(200, 20)
        Me.pbProgress.TabIndex = 37
        '
        'ProgressPicture
        '
        Me.ProgressPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProgressPicture.Location = New System.Drawing.Point(436, 168)
        Me.ProgressPicture.Name = "ProgressPicture"
        Me.ProgressPicture.Size = New System.Drawing.Size(200, 32)
        Me.ProgressPicture.TabStop = False
        '
        'WaitPicture
        '
        Me.WaitPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WaitPicture.Location = New System.Drawing.Point(436, 206)
        Me.WaitPicture.Name = "WaitPicture"
        Me.WaitPicture.Size = New System.Drawing.Size(200, 32)
        Me.WaitPicture.TabStop = False
        '
        'AnimationPicture
        '
        Me.AnimationPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AnimationPicture.Location = New System.Drawing.Point(436, 244)
        Me.AnimationPicture.Name = "AnimationPicture"
        Me.AnimationPicture.Size = New System.Drawing.Size(200, 32)
        Me.AnimationPicture.TabStop = False
        '
        'ListView2
        '
        Me.ListView2.Location = New System.Drawing.Point(436, 282)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(200, 60)
        Me.ListView2.TabIndex = 41
        '
        'Combo_phuongchamAgree
        '
        Me.Combo_phuongchamAgree.Location = New System.Drawing.Point(436, 348)
        Me.Combo_phuongchamAgree.Name = "Combo_phuongchamAgree"
        Me.Combo_phuongchamAgree.Size = New System.Drawing.Size(200, 21)
        Me.Combo_phuongchamAgree.TabIndex = 42
        '
        'AxUltraCombo1
        '
        Me.AxUltraCombo1.Location = New System.Drawing.Point(436, 375)
        Me.AxUltraCombo1.Name = "AxUltraCombo1"
        Me.AxUltraCombo1.Size = New System.Drawing.Size(200, 21)
        Me.AxUltraCombo1.TabIndex = 43
        '
        'SpecialtyBox
        '
        Me.SpecialtyBox.Location = New System.Drawing.Point(436, 402)
        Me.SpecialtyBox.Name = "SpecialtyBox"
        Me.SpecialtyBox.Size = New System.Drawing.Size(200, 20)
        Me.SpecialtyBox.TabIndex = 44
        '
        'ManualEntryBox
        '
        Me.ManualEntryBox.Location = New System.Drawing.Point(436, 428)
        Me.ManualEntryBox.Name = "ManualEntryBox"
        Me.ManualEntryBox.Size = New System.Drawing.Size(200, 20)
        Me.ManualEntryBox.TabIndex = 45
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(436, 454)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(200, 24)
        Me.Command3.TabIndex = 46
        Me.Command3.Text = "Command3"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(436, 484)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(200, 24)
        Me.CloseButton.TabIndex = 47
        Me.CloseButton.Text = "CloseButton"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'ProgressForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 520)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.DetailLabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.StepLabel)
        Me.Controls.Add(Me.TimeLabel)
        Me.Controls.Add(Me.PercentLabel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.OptionLabel1)
        Me.Controls.Add(Me.OptionLabel2)
        Me.Controls.Add(Me.OptionLabel3)
        Me.Controls.Add(Me.OptionLabel4)
        Me.Controls.Add(Me.ExtraLabel1)
        Me.Controls.Add(Me.ExtraLabel2)
        Me.Controls.Add(Me.ExtraLabel3)
        Me.Controls.Add(Me.ExtraLabel4)
        Me.Controls.Add(Me.OptionControl1)
        Me.Controls.Add(Me.OptionControl2)
        Me.Controls.Add(Me.OptionControl3)
        Me.Controls.Add(Me.OptionControl4)
        Me.Controls.Add(Me.OptionControl5)
        Me.Controls.Add(Me.OptionControl6)
        Me.Controls.Add(Me.ExtraControl1)
        Me.Controls.Add(Me.ExtraControl2)
        Me.Controls.Add(Me.ExtraControl3)
        Me.Controls.Add(Me.ExtraControl4)
        Me.Controls.Add(Me.ExtraControl5)
        Me.Controls.Add(Me.ImportProgressBar)
        Me.Controls.Add(Me.ProgressControl)
        Me.Controls.Add(Me.pbProgress)
        Me.Controls.Add(Me.ProgressPicture)
        Me.Controls.Add(Me.WaitPicture)
        Me.Controls.Add(Me.AnimationPicture)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.Combo_phuongchamAgree)
        Me.Controls.Add(Me.AxUltraCombo1)
        Me.Controls.Add(Me.SpecialtyBox)
        Me.Controls.Add(Me.ManualEntryBox)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProgressForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        CType(Me.ProgressPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnimationPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents DetailLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StepLabel As System.Windows.Forms.Label
    Friend WithEvents TimeLabel As System.Windows.Forms.Label
    Friend WithEvents PercentLabel As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents OptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents OptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents OptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents OptionLabel4 As System.Windows.Forms.Label
    Friend WithEvents ExtraLabel1 As System.Windows.Forms.Label
    Friend WithEvents ExtraLabel2 As System.Windows.Forms.Label
    Friend WithEvents ExtraLabel3 As System.Windows.Forms.Label
    Friend WithEvents ExtraLabel4 As System.Windows.Forms.Label
    Friend WithEvents OptionControl1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionControl2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionControl3 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionControl4 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionControl5 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionControl6 As System.Windows.Forms.RadioButton
    Friend WithEvents ExtraControl1 As System.Windows.Forms.RadioButton
    Friend WithEvents ExtraControl2 As System.Windows.Forms.RadioButton
    Friend WithEvents ExtraControl3 As System.Windows.Forms.RadioButton
    Friend WithEvents ExtraControl4 As System.Windows.Forms.RadioButton
    Friend WithEvents ExtraControl5 As System.Windows.Forms.RadioButton
    Friend WithEvents ImportProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressControl As System.Windows.Forms.ProgressBar
    Friend WithEvents pbProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressPicture As System.Windows.Forms.PictureBox
    Friend WithEvents WaitPicture As System.Windows.Forms.PictureBox
    Friend WithEvents AnimationPicture As System.Windows.Forms.PictureBox
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents Combo_phuongchamAgree As System.Windows.Forms.ComboBox
    Friend WithEvents AxUltraCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents SpecialtyBox As System.Windows.Forms.TextBox
    Friend WithEvents ManualEntryBox As System.Windows.Forms.TextBox
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class

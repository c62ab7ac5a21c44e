<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WaitForm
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
        Me.DetailLabel = New System.Windows.Forms.Label()
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.OptionLabel1 = New System.Windows.Forms.Label()
        Me.OptionLabel2 = New System.Windows.Forms.Label()
        Me.OptionLabel3 = New System.Windows.Forms.Label()
        Me.OptionLabel4 = New System.Windows.Forms.Label()
        Me.OptionLabel5 = New System.Windows.Forms.Label()
        Me.OptionalControl1 = New System.Windows.Forms.RadioButton()
        Me.OptionalControl2 = New System.Windows.Forms.RadioButton()
        Me.OptionalControl3 = New System.Windows.Forms.RadioButton()
        Me.OptionalControl4 = New System.Windows.Forms.RadioButton()
        Me.OptionalControl5 = New System.Windows.Forms.RadioButton()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.AnimationBox = New System.Windows.Forms.PictureBox()
        Me.ProgressImage = New System.Windows.Forms.PictureBox()
        Me.WaitIndicator = New System.Windows.Forms.PictureBox()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        CType(Me.AnimationBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WaitIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(12, 12)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(220, 20)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = ""
        '
        'MessageLabel
        '
        Me.MessageLabel.Location = New System.Drawing.Point(12, 38)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(220, 20)
        Me.MessageLabel.TabIndex = 1
        Me.MessageLabel.Text = ""
        '
        'CaptionLabel
        '
        Me.CaptionLabel.Location = New System.Drawing.Point(12, 64)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.Size = New System.Drawing.Size(220, 20)
        Me.CaptionLabel.TabIndex = 2
        Me.CaptionLabel.Text = ""
        '
        'DetailLabel
        '
        Me.DetailLabel.Location = New System.Drawing.Point(12, 90)
        Me.DetailLabel.Name = "DetailLabel"
        Me.DetailLabel.Size = New System.Drawing.Size(220, 20)
        Me.DetailLabel.TabIndex = 3
        Me.DetailLabel.Text = ""
        '
        'PercentLabel
        '
        Me.PercentLabel.Location = New System.Drawing.Point(12, 116)
        Me.PercentLabel.Name = "PercentLabel"
        Me.PercentLabel.Size = New System.Drawing.Size(220, 20)
        Me.PercentLabel.TabIndex = 4
        Me.PercentLabel.Text = "PercentLabel"
        '
        'OptionLabel1
        '
        Me.OptionLabel1.Location = New System.Drawing.Point(12, 142)
        Me.OptionLabel1.Name = "OptionLabel1"
        Me.OptionLabel1.Size = New System.Drawing.Size(220, 20)
        Me.OptionLabel1.TabIndex = 5
        Me.OptionLabel1.Text = "OptionLabel1"
        '
        'OptionLabel2
        '
        Me.OptionLabel2.Location = New System.Drawing.Point(12, 168)
        Me.OptionLabel2.Name = "OptionLabel2"
        Me.OptionLabel2.Size = New System.Drawing.Size(220, 20)
        Me.OptionLabel2.TabIndex = 6
        Me.OptionLabel2.Text = "OptionLabel2"
        '
        'OptionLabel3
        '
        Me.OptionLabel3.Location = New System.Drawing.Point(12, 194)
        Me.OptionLabel3.Name = "OptionLabel3"
        Me.OptionLabel3.Size = New System.Drawing.Size(220, 20)
        Me.OptionLabel3.TabIndex = 7
        Me.OptionLabel3.Text = "OptionLabel3"
        '
        'OptionLabel4
        '
        Me.OptionLabel4.Location = New System.Drawing.Point(12, 220)
        Me.OptionLabel4.Name = "OptionLabel4"
        Me.OptionLabel4.Size = New System.Drawing.Size(220, 20)
        Me.OptionLabel4.TabIndex = 8
        Me.OptionLabel4.Text = "OptionLabel4"
        '
        'OptionLabel5
        '
        Me.OptionLabel5.Location = New System.Drawing.Point(12, 246)
        Me.OptionLabel5.Name = "OptionLabel5"
        Me.OptionLabel5.Size = New System.Drawing.Size(220, 20)
        Me.OptionLabel5.TabIndex = 9
        Me.OptionLabel5.Text = "OptionLabel5"
        '
        'OptionalControl1
        '
        Me.OptionalControl1.Location = New System.Drawing.Point(12, 272)
        Me.OptionalControl1.Name = "OptionalControl1"
        Me.OptionalControl1.Size = New System.Drawing.Size(220, 20)
        Me.OptionalControl1.TabIndex = 10
        Me.OptionalControl1.Text = "OptionalControl1"
        '
        'OptionalControl2
        '
        Me.OptionalControl2.Location = New System.Drawing.Point(244, 12)
        Me.OptionalControl2.Name = "OptionalControl2"
        Me.OptionalControl2.Size = New System.Drawing.Size(220, 20)
        Me.OptionalControl2.TabIndex = 11
        Me.OptionalControl2.Text = "OptionalControl2"
        '
        'OptionalControl3
        '
        Me.OptionalControl3.Location = New System.Drawing.Point(244, 38)
        Me.OptionalControl3.Name = "OptionalControl3"
        Me.OptionalControl3.Size = New System.Drawing.Size(220, 20)
        Me.OptionalControl3.TabIndex = 12
        Me.OptionalControl3.Text = "OptionalControl3"
        '
        'OptionalControl4
        '
        Me.OptionalControl4.Location = New System.Drawing.Point(244, 64)
        Me.OptionalControl4.Name = "OptionalControl4"
        Me.OptionalControl4.Size = New System.Drawing.Size(220, 20)
        Me.OptionalControl4.TabIndex = 13
        Me.OptionalControl4.Text = "OptionalControl4"
        '
        'OptionalControl5
        '
        Me.OptionalControl5.Location = New System.Drawing.Point(244, 90)
        Me.OptionalControl5.Name = "OptionalControl5"
        Me.OptionalControl5.Size = New System.Drawing.Size(220, 20)
        Me.OptionalControl5.TabIndex = 14
        Me.OptionalControl5.Text = "OptionalControl5"
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(244, 116)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(220, 20)
        Me.ProgressBar.TabIndex = 15
        '
        'AnimationBox
        '
        Me.AnimationBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AnimationBox.Location = New System.Drawing.Point(244, 142)
        Me.AnimationBox.Name = "AnimationBox"
        Me.AnimationBox.Size = New System.Drawing.Size(220, 32)
        Me.AnimationBox.TabStop = False
        '
        'ProgressImage
        '
        Me.ProgressImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProgressImage.Location = New System.Drawing.Point(244, 180)
        Me.ProgressImage.Name = "ProgressImage"
        Me.ProgressImage.Size = New System.Drawing.Size(220, 32)
        Me.ProgressImage.TabStop = False
        '
        'WaitIndicator
        '
        Me.WaitIndicator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WaitIndicator.Location = New System.Drawing.Point(244, 218)
        Me.WaitIndicator.Name = "WaitIndicator"
        Me.WaitIndicator.Size = New System.Drawing.Size(220, 32)
        Me.WaitIndicator.TabStop = False
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(244, 256)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(220, 24)
        Me.OkButton.TabIndex = 19
        Me.OkButton.Text = "OkButton"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(244, 286)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(220, 24)
        Me.CancelButton.TabIndex = 20
        Me.CancelButton.Text = "CancelButton"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'WaitForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(476, 322)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Controls.Add(Me.DetailLabel)
        Me.Controls.Add(Me.PercentLabel)
        Me.Controls.Add(Me.OptionLabel1)
        Me.Controls.Add(Me.OptionLabel2)
        Me.Controls.Add(Me.OptionLabel3)
        Me.Controls.Add(Me.OptionLabel4)
        Me.Controls.Add(Me.OptionLabel5)
        Me.Controls.Add(Me.OptionalControl1)
        Me.Controls.Add(Me.OptionalControl2)
        Me.Controls.Add(Me.OptionalControl3)
        Me.Controls.Add(Me.OptionalControl4)
        Me.Controls.Add(Me.OptionalControl5)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.AnimationBox)
        Me.Controls.Add(Me.ProgressImage)
        Me.Controls.Add(Me.WaitIndicator)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CancelButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WaitForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        CType(Me.AnimationBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WaitIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents DetailLabel As System.Windows.Forms.Label
    Friend WithEvents PercentLabel As System.Windows.Forms.Label
    Friend WithEvents OptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents OptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents OptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents OptionLabel4 As System.Windows.Forms.Label
    Friend WithEvents OptionLabel5 As System.Windows.Forms.Label
    Friend WithEvents OptionalControl1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionalControl2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionalControl3 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionalControl4 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionalControl5 As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents AnimationBox As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressImage As System.Windows.Forms.PictureBox
    Friend WithEvents WaitIndicator As System.Windows.Forms.PictureBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
End Class

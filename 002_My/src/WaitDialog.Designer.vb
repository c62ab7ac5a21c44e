<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WaitDialog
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
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.OptionControl1 = New System.Windows.Forms.RadioButton()
        Me.OptionControl2 = New System.Windows.Forms.RadioButton()
        Me.OptionControl3 = New System.Windows.Forms.RadioButton()
        Me.OptionControl4 = New System.Windows.Forms.RadioButton()
        Me.OptionControl5 = New System.Windows.Forms.RadioButton()
        Me.WaitPicture = New System.Windows.Forms.PictureBox()
        CType(Me.WaitPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(12, 12)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(260, 20)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "TitleLabel"
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 38)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(260, 20)
        Me.StatusLabel.TabIndex = 1
        Me.StatusLabel.Text = ""
        '
        'OptionControl1
        '
        Me.OptionControl1.Location = New System.Drawing.Point(12, 64)
        Me.OptionControl1.Name = "OptionControl1"
        Me.OptionControl1.Size = New System.Drawing.Size(260, 20)
        Me.OptionControl1.TabIndex = 2
        Me.OptionControl1.Text = "OptionControl1"
        '
        'OptionControl2
        '
        Me.OptionControl2.Location = New System.Drawing.Point(12, 90)
        Me.OptionControl2.Name = "OptionControl2"
        Me.OptionControl2.Size = New System.Drawing.Size(260, 20)
        Me.OptionControl2.TabIndex = 3
        Me.OptionControl2.Text = "OptionControl2"
        '
        'OptionControl3
        '
        Me.OptionControl3.Location = New System.Drawing.Point(12, 116)
        Me.OptionControl3.Name = "OptionControl3"
        Me.OptionControl3.Size = New System.Drawing.Size(260, 20)
        Me.OptionControl3.TabIndex = 4
        Me.OptionControl3.Text = "OptionControl3"
        '
        'OptionControl4
        '
        Me.OptionControl4.Location = New System.Drawing.Point(12, 142)
        Me.OptionControl4.Name = "OptionControl4"
        Me.OptionControl4.Size = New System.Drawing.Size(260, 20)
        Me.OptionControl4.TabIndex = 5
        Me.OptionControl4.Text = "OptionControl4"
        '
        'OptionControl5
        '
        Me.OptionControl5.Location = New System.Drawing.Point(12, 168)
        Me.OptionControl5.Name = "OptionControl5"
        Me.OptionControl5.Size = New System.Drawing.Size(260, 20)
        Me.OptionControl5.TabIndex = 6
        Me.OptionControl5.Text = "OptionControl5"
        '
        'WaitPicture
        '
        Me.WaitPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WaitPicture.Location = New System.Drawing.Point(12, 194)
        Me.WaitPicture.Name = "WaitPicture"
        Me.WaitPicture.Size = New System.Drawing.Size(260, 32)
        Me.WaitPicture.TabStop = False
        '
        'WaitDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 238)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.OptionControl1)
        Me.Controls.Add(Me.OptionControl2)
        Me.Controls.Add(Me.OptionControl3)
        Me.Controls.Add(Me.OptionControl4)
        Me.Controls.Add(Me.OptionControl5)
        Me.Controls.Add(Me.WaitPicture)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WaitDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        CType(Me.WaitPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents OptionControl1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionControl2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionControl3 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionControl4 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionControl5 As System.Windows.Forms.RadioButton
    Friend WithEvents WaitPicture As System.Windows.Forms.PictureBox
End Class

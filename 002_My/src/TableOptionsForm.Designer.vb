<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableOptionsForm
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
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.FirstOptionLabel = New System.Windows.Forms.Label()
        Me.SecondOptionLabel = New System.Windows.Forms.Label()
        Me.FirstOptionButton = New System.Windows.Forms.Button()
        Me.SecondOptionButton = New System.Windows.Forms.Button()
        Me.ThirdOptionButton = New System.Windows.Forms.Button()
        Me.CancelOptionButton = New System.Windows.Forms.Button()
        Me.ExtraOptionButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(12, 12)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.Size = New System.Drawing.Size(360, 20)
        Me.HeaderLabel.TabIndex = 0
        Me.HeaderLabel.Text = ""
        '
        'FirstOptionLabel
        '
        Me.FirstOptionLabel.Location = New System.Drawing.Point(12, 38)
        Me.FirstOptionLabel.Name = "FirstOptionLabel"
        Me.FirstOptionLabel.Size = New System.Drawing.Size(360, 20)
        Me.FirstOptionLabel.TabIndex = 1
        Me.FirstOptionLabel.Text = ""
        '
        'SecondOptionLabel
        '
        Me.SecondOptionLabel.Location = New System.Drawing.Point(12, 64)
        Me.SecondOptionLabel.Name = "SecondOptionLabel"
        Me.SecondOptionLabel.Size = New System.Drawing.Size(360, 20)
        Me.SecondOptionLabel.TabIndex = 2
        Me.SecondOptionLabel.Text = ""
        '
        'FirstOptionButton
        '
        Me.FirstOptionButton.Location = New System.Drawing.Point(12, 90)
        Me.FirstOptionButton.Name = "FirstOptionButton"
        Me.FirstOptionButton.Size = New System.Drawing.Size(360, 24)
        Me.FirstOptionButton.TabIndex = 3
        Me.FirstOptionButton.Text = ""
        Me.FirstOptionButton.UseVisualStyleBackColor = True
        '
        'SecondOptionButton
        '
        Me.SecondOptionButton.Location = New System.Drawing.Point(12, 120)
        Me.SecondOptionButton.Name = "SecondOptionButton"
        Me.SecondOptionButton.Size = New System.Drawing.Size(360, 24)
        Me.SecondOptionButton.TabIndex = 4
        Me.SecondOptionButton.Text = ""
        Me.SecondOptionButton.UseVisualStyleBackColor = True
        '
        'ThirdOptionButton
        '
        Me.ThirdOptionButton.Location = New System.Drawing.Point(12, 150)
        Me.ThirdOptionButton.Name = "ThirdOptionButton"
        Me.ThirdOptionButton.Size = New System.Drawing.Size(360, 24)
        Me.ThirdOptionButton.TabIndex = 5
        Me.ThirdOptionButton.Text = ""
        Me.ThirdOptionButton.UseVisualStyleBackColor = True
        '
        'CancelOptionButton
        '
        Me.CancelOptionButton.Location = New System.Drawing.Point(12, 180)
        Me.CancelOptionButton.Name = "CancelOptionButton"
        Me.CancelOptionButton.Size = New System.Drawing.Size(360, 24)
        Me.CancelOptionButton.TabIndex = 6
        Me.CancelOptionButton.Text = "CancelOptionButton"
        Me.CancelOptionButton.UseVisualStyleBackColor = True
        '
        'ExtraOptionButton
        '
        Me.ExtraOptionButton.Location = New System.Drawing.Point(12, 210)
        Me.ExtraOptionButton.Name = "ExtraOptionButton"
        Me.ExtraOptionButton.Size = New System.Drawing.Size(360, 24)
        Me.ExtraOptionButton.TabIndex = 7
        Me.ExtraOptionButton.Text = "ExtraOptionButton"
        Me.ExtraOptionButton.UseVisualStyleBackColor = True
        '
        'TableOptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 246)
        Me.ControlBox = False
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.FirstOptionLabel)
        Me.Controls.Add(Me.SecondOptionLabel)
        Me.Controls.Add(Me.FirstOptionButton)
        Me.Controls.Add(Me.SecondOptionButton)
        Me.Controls.Add(Me.ThirdOptionButton)
        Me.Controls.Add(Me.CancelOptionButton)
        Me.Controls.Add(Me.ExtraOptionButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TableOptionsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents FirstOptionLabel As System.Windows.Forms.Label
    Friend WithEvents SecondOptionLabel As System.Windows.Forms.Label
    Friend WithEvents FirstOptionButton As System.Windows.Forms.Button
    Friend WithEvents SecondOptionButton As System.Windows.Forms.Button
    Friend WithEvents ThirdOptionButton As System.Windows.Forms.Button
    Friend WithEvents CancelOptionButton As System.Windows.Forms.Button
    Friend WithEvents ExtraOptionButton As System.Windows.Forms.Button
End Class

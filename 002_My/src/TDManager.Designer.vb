<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TDManager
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
        Me.RepeatButton = New System.Windows.Forms.Button()
        Me.HeaderButton = New System.Windows.Forms.Button()
        Me.NumbersButton = New System.Windows.Forms.Button()
        Me.ArticlesButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.EndButton = New System.Windows.Forms.Button()
        Me.ModifyButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RepeatButton
        '
        Me.RepeatButton.Location = New System.Drawing.Point(12, 12)
        Me.RepeatButton.Name = "RepeatButton"
        Me.RepeatButton.Size = New System.Drawing.Size(260, 24)
        Me.RepeatButton.TabIndex = 0
        Me.RepeatButton.Text = ""
        Me.RepeatButton.UseVisualStyleBackColor = True
        '
        'HeaderButton
        '
        Me.HeaderButton.Location = New System.Drawing.Point(12, 42)
        Me.HeaderButton.Name = "HeaderButton"
        Me.HeaderButton.Size = New System.Drawing.Size(260, 24)
        Me.HeaderButton.TabIndex = 1
        Me.HeaderButton.Text = ""
        Me.HeaderButton.UseVisualStyleBackColor = True
        '
        'NumbersButton
        '
        Me.NumbersButton.Location = New System.Drawing.Point(12, 72)
        Me.NumbersButton.Name = "NumbersButton"
        Me.NumbersButton.Size = New System.Drawing.Size(260, 24)
        Me.NumbersButton.TabIndex = 2
        Me.NumbersButton.Text = "NumbersButton"
        Me.NumbersButton.UseVisualStyleBackColor = True
        '
        'ArticlesButton
        '
        Me.ArticlesButton.Location = New System.Drawing.Point(12, 102)
        Me.ArticlesButton.Name = "ArticlesButton"
        Me.ArticlesButton.Size = New System.Drawing.Size(260, 24)
        Me.ArticlesButton.TabIndex = 3
        Me.ArticlesButton.Text = "ArticlesButton"
        Me.ArticlesButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(12, 132)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(260, 24)
        Me.DeleteButton.TabIndex = 4
        Me.DeleteButton.Text = "DeleteButton"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'ResetButton
        '
        Me.ResetButton.Location = New System.Drawing.Point(12, 162)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(260, 24)
        Me.ResetButton.TabIndex = 5
        Me.ResetButton.Text = "ResetButton"
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'EndButton
        '
        Me.EndButton.Location = New System.Drawing.Point(12, 192)
        Me.EndButton.Name = "EndButton"
        Me.EndButton.Size = New System.Drawing.Size(260, 24)
        Me.EndButton.TabIndex = 6
        Me.EndButton.Text = "EndButton"
        Me.EndButton.UseVisualStyleBackColor = True
        '
        'ModifyButton
        '
        Me.ModifyButton.Location = New System.Drawing.Point(12, 222)
        Me.ModifyButton.Name = "ModifyButton"
        Me.ModifyButton.Size = New System.Drawing.Size(260, 24)
        Me.ModifyButton.TabIndex = 7
        Me.ModifyButton.Text = "ModifyButton"
        Me.ModifyButton.UseVisualStyleBackColor = True
        '
        'TDManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 258)
        Me.Controls.Add(Me.RepeatButton)
        Me.Controls.Add(Me.HeaderButton)
        Me.Controls.Add(Me.NumbersButton)
        Me.Controls.Add(Me.ArticlesButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.EndButton)
        Me.Controls.Add(Me.ModifyButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TDManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RepeatButton As System.Windows.Forms.Button
    Friend WithEvents HeaderButton As System.Windows.Forms.Button
    Friend WithEvents NumbersButton As System.Windows.Forms.Button
    Friend WithEvents ArticlesButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents EndButton As System.Windows.Forms.Button
    Friend WithEvents ModifyButton As System.Windows.Forms.Button
End Class

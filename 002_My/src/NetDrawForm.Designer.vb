<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NetDrawForm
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
        Me.PrimaryButton = New System.Windows.Forms.Button()
        Me.SecondaryButton = New System.Windows.Forms.Button()
        Me.RenameContextOption = New System.Windows.Forms.Button()
        Me.LexicalMaskOption = New System.Windows.Forms.Button()
        Me.DatabaseFiltersOption = New System.Windows.Forms.Button()
        Me.GoButton = New System.Windows.Forms.Button()
        Me.SaveScmButton = New System.Windows.Forms.Button()
        Me.SaveImageButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'PrimaryButton
        '
        Me.PrimaryButton.Location = New System.Drawing.Point(12, 12)
        Me.PrimaryButton.Name = "PrimaryButton"
        Me.PrimaryButton.Size = New System.Drawing.Size(260, 24)
        Me.PrimaryButton.TabIndex = 0
        Me.PrimaryButton.Text = ""
        Me.PrimaryButton.UseVisualStyleBackColor = True
        '
        'SecondaryButton
        '
        Me.SecondaryButton.Location = New System.Drawing.Point(12, 42)
        Me.SecondaryButton.Name = "SecondaryButton"
        Me.SecondaryButton.Size = New System.Drawing.Size(260, 24)
        Me.SecondaryButton.TabIndex = 1
        Me.SecondaryButton.Text = ""
        Me.SecondaryButton.UseVisualStyleBackColor = True
        '
        'RenameContextOption
        '
        Me.RenameContextOption.Location = New System.Drawing.Point(12, 72)
        Me.RenameContextOption.Name = "RenameContextOption"
        Me.RenameContextOption.Size = New System.Drawing.Size(260, 24)
        Me.RenameContextOption.TabIndex = 2
        Me.RenameContextOption.Text = ""
        Me.RenameContextOption.UseVisualStyleBackColor = True
        '
        'LexicalMaskOption
        '
        Me.LexicalMaskOption.Location = New System.Drawing.Point(12, 102)
        Me.LexicalMaskOption.Name = "LexicalMaskOption"
        Me.LexicalMaskOption.Size = New System.Drawing.Size(260, 24)
        Me.LexicalMaskOption.TabIndex = 3
        Me.LexicalMaskOption.Text = ""
        Me.LexicalMaskOption.UseVisualStyleBackColor = True
        '
        'DatabaseFiltersOption
        '
        Me.DatabaseFiltersOption.Location = New System.Drawing.Point(12, 132)
        Me.DatabaseFiltersOption.Name = "DatabaseFiltersOption"
        Me.DatabaseFiltersOption.Size = New System.Drawing.Size(260, 24)
        Me.DatabaseFiltersOption.TabIndex = 4
        Me.DatabaseFiltersOption.Text = ""
        Me.DatabaseFiltersOption.UseVisualStyleBackColor = True
        '
        'GoButton
        '
        Me.GoButton.Location = New System.Drawing.Point(12, 162)
        Me.GoButton.Name = "GoButton"
        Me.GoButton.Size = New System.Drawing.Size(260, 24)
        Me.GoButton.TabIndex = 5
        Me.GoButton.Text = ""
        Me.GoButton.UseVisualStyleBackColor = True
        '
        'SaveScmButton
        '
        Me.SaveScmButton.Location = New System.Drawing.Point(12, 192)
        Me.SaveScmButton.Name = "SaveScmButton"
        Me.SaveScmButton.Size = New System.Drawing.Size(260, 24)
        Me.SaveScmButton.TabIndex = 6
        Me.SaveScmButton.Text = "SaveScmButton"
        Me.SaveScmButton.UseVisualStyleBackColor = True
        '
        'SaveImageButton
        '
        Me.SaveImageButton.Location = New System.Drawing.Point(12, 222)
        Me.SaveImageButton.Name = "SaveImageButton"
        Me.SaveImageButton.Size = New System.Drawing.Size(260, 24)
        Me.SaveImageButton.TabIndex = 7
        Me.SaveImageButton.Text = "SaveImageButton"
        Me.SaveImageButton.UseVisualStyleBackColor = True
        '
        'NetDrawForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 258)
        Me.ControlBox = False
        Me.Controls.Add(Me.PrimaryButton)
        Me.Controls.Add(Me.SecondaryButton)
        Me.Controls.Add(Me.RenameContextOption)
        Me.Controls.Add(Me.LexicalMaskOption)
        Me.Controls.Add(Me.DatabaseFiltersOption)
        Me.Controls.Add(Me.GoButton)
        Me.Controls.Add(Me.SaveScmButton)
        Me.Controls.Add(Me.SaveImageButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NetDrawForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PrimaryButton As System.Windows.Forms.Button
    Friend WithEvents SecondaryButton As System.Windows.Forms.Button
    Friend WithEvents RenameContextOption As System.Windows.Forms.Button
    Friend WithEvents LexicalMaskOption As System.Windows.Forms.Button
    Friend WithEvents DatabaseFiltersOption As System.Windows.Forms.Button
    Friend WithEvents GoButton As System.Windows.Forms.Button
    Friend WithEvents SaveScmButton As System.Windows.Forms.Button
    Friend WithEvents SaveImageButton As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportOptionsForm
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
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.OptionsPanel = New System.Windows.Forms.Panel()
        Me.FormatOption1 = New System.Windows.Forms.RadioButton()
        Me.FormatOption2 = New System.Windows.Forms.RadioButton()
        Me.FormatOption3 = New System.Windows.Forms.RadioButton()
        Me.FormatOption4 = New System.Windows.Forms.RadioButton()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.OptionsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(12, 12)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(360, 23)
        Me.TitleLabel.TabIndex = 0
        '
        'CaptionLabel
        '
        Me.CaptionLabel.Location = New System.Drawing.Point(12, 41)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.Size = New System.Drawing.Size(360, 23)
        Me.CaptionLabel.TabIndex = 1
        '
        'OptionsPanel
        '
        Me.OptionsPanel.Controls.Add(Me.FormatOption1)
        Me.OptionsPanel.Controls.Add(Me.FormatOption2)
        Me.OptionsPanel.Controls.Add(Me.FormatOption3)
        Me.OptionsPanel.Controls.Add(Me.FormatOption4)
        Me.OptionsPanel.Location = New System.Drawing.Point(12, 70)
        Me.OptionsPanel.Name = "OptionsPanel"
        Me.OptionsPanel.Size = New System.Drawing.Size(360, 126)
        Me.OptionsPanel.TabIndex = 2
        '
        'FormatOption1
        '
        Me.FormatOption1.Location = New System.Drawing.Point(6, 6)
        Me.FormatOption1.Name = "FormatOption1"
        Me.FormatOption1.Size = New System.Drawing.Size(348, 24)
        Me.FormatOption1.TabIndex = 3
        Me.FormatOption1.Text = "FormatOption1"
        Me.FormatOption1.UseVisualStyleBackColor = True
        '
        'FormatOption2
        '
        Me.FormatOption2.Location = New System.Drawing.Point(6, 36)
        Me.FormatOption2.Name = "FormatOption2"
        Me.FormatOption2.Size = New System.Drawing.Size(348, 24)
        Me.FormatOption2.TabIndex = 4
        Me.FormatOption2.Text = "FormatOption2"
        Me.FormatOption2.UseVisualStyleBackColor = True
        '
        'FormatOption3
        '
        Me.FormatOption3.Location = New System.Drawing.Point(6, 66)
        Me.FormatOption3.Name = "FormatOption3"
        Me.FormatOption3.Size = New System.Drawing.Size(348, 24)
        Me.FormatOption3.TabIndex = 5
        Me.FormatOption3.Text = "FormatOption3"
        Me.FormatOption3.UseVisualStyleBackColor = True
        '
        'FormatOption4
        '
        Me.FormatOption4.Location = New System.Drawing.Point(6, 96)
        Me.FormatOption4.Name = "FormatOption4"
        Me.FormatOption4.Size = New System.Drawing.Size(348, 24)
        Me.FormatOption4.TabIndex = 6
        Me.FormatOption4.Text = "FormatOption4"
        Me.FormatOption4.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(12, 202)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(360, 23)
        Me.OkButton.TabIndex = 7
        Me.OkButton.Text = "OkButton"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'ExportOptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 237)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Controls.Add(Me.OptionsPanel)
        Me.Controls.Add(Me.OkButton)
        Me.Name = "ExportOptionsForm"
        Me.Text = "ExportOptionsForm"
        Me.OptionsPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents OptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents FormatOption1 As System.Windows.Forms.RadioButton
    Friend WithEvents FormatOption2 As System.Windows.Forms.RadioButton
    Friend WithEvents FormatOption3 As System.Windows.Forms.RadioButton
    Friend WithEvents FormatOption4 As System.Windows.Forms.RadioButton
    Friend WithEvents OkButton As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GroupsAnalysisList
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
        Me.CompactOption = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(12, 12)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(360, 23)
        Me.TitleLabel.TabIndex = 0
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 41)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(360, 23)
        Me.StatusLabel.TabIndex = 1
        '
        'CompactOption
        '
        Me.CompactOption.Location = New System.Drawing.Point(12, 70)
        Me.CompactOption.Name = "CompactOption"
        Me.CompactOption.Size = New System.Drawing.Size(360, 24)
        Me.CompactOption.TabIndex = 2
        Me.CompactOption.Text = "CompactOption"
        Me.CompactOption.UseVisualStyleBackColor = True
        '
        'GroupsAnalysisList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 106)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.CompactOption)
        Me.Name = "GroupsAnalysisList"
        Me.Text = "GroupsAnalysisList"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents CompactOption As System.Windows.Forms.RadioButton
End Class

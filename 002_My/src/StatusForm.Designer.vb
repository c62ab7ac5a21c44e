<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StatusForm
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
        Me.Control3 = New System.Windows.Forms.Label()
        Me.Control4 = New System.Windows.Forms.Label()
        Me.Control5 = New System.Windows.Forms.Label()
        Me.Control6 = New System.Windows.Forms.Label()
        Me.Control7 = New System.Windows.Forms.Label()
        Me.Control8 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(12, 12)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(360, 23)
        Me.TitleLabel.TabIndex = 0
        '
        'MessageLabel
        '
        Me.MessageLabel.Location = New System.Drawing.Point(12, 41)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(360, 23)
        Me.MessageLabel.TabIndex = 1
        '
        'Control3
        '
        Me.Control3.Location = New System.Drawing.Point(12, 70)
        Me.Control3.Name = "Control3"
        Me.Control3.Size = New System.Drawing.Size(360, 23)
        Me.Control3.TabIndex = 2
        Me.Control3.Text = "Control3"
        '
        'Control4
        '
        Me.Control4.Location = New System.Drawing.Point(12, 99)
        Me.Control4.Name = "Control4"
        Me.Control4.Size = New System.Drawing.Size(360, 23)
        Me.Control4.TabIndex = 3
        Me.Control4.Text = "Control4"
        '
        'Control5
        '
        Me.Control5.Location = New System.Drawing.Point(12, 128)
        Me.Control5.Name = "Control5"
        Me.Control5.Size = New System.Drawing.Size(360, 23)
        Me.Control5.TabIndex = 4
        Me.Control5.Text = "Control5"
        '
        'Control6
        '
        Me.Control6.Location = New System.Drawing.Point(12, 157)
        Me.Control6.Name = "Control6"
        Me.Control6.Size = New System.Drawing.Size(360, 23)
        Me.Control6.TabIndex = 5
        Me.Control6.Text = "Control6"
        '
        'Control7
        '
        Me.Control7.Location = New System.Drawing.Point(12, 186)
        Me.Control7.Name = "Control7"
        Me.Control7.Size = New System.Drawing.Size(360, 23)
        Me.Control7.TabIndex = 6
        Me.Control7.Text = "Control7"
        '
        'Control8
        '
        Me.Control8.Location = New System.Drawing.Point(12, 215)
        Me.Control8.Name = "Control8"
        Me.Control8.Size = New System.Drawing.Size(360, 23)
        Me.Control8.TabIndex = 7
        Me.Control8.Text = "Control8"
        '
        'StatusForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 250)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.Control3)
        Me.Controls.Add(Me.Control4)
        Me.Controls.Add(Me.Control5)
        Me.Controls.Add(Me.Control6)
        Me.Controls.Add(Me.Control7)
        Me.Controls.Add(Me.Control8)
        Me.Name = "StatusForm"
        Me.Text = ""
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents Control3 As System.Windows.Forms.Label
    Friend WithEvents Control4 As System.Windows.Forms.Label
    Friend WithEvents Control5 As System.Windows.Forms.Label
    Friend WithEvents Control6 As System.Windows.Forms.Label
    Friend WithEvents Control7 As System.Windows.Forms.Label
    Friend WithEvents Control8 As System.Windows.Forms.Label
End Class

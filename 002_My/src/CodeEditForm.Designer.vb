<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CodeEditForm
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
        Me.MAIN = New System.Windows.Forms.Label()
        Me.MINOR = New System.Windows.Forms.Label()
        Me.VOICE = New System.Windows.Forms.Label()
        Me.INTE = New System.Windows.Forms.Label()
        Me.NOTE = New System.Windows.Forms.Label()
        Me.CONDITION = New System.Windows.Forms.Label()
        Me.GROUPS = New System.Windows.Forms.GroupBox()
        Me.CHOICES = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'MAIN
        '
        Me.MAIN.Location = New System.Drawing.Point(12, 12)
        Me.MAIN.Name = "MAIN"
        Me.MAIN.Size = New System.Drawing.Size(360, 20)
        Me.MAIN.TabIndex = 0
        Me.MAIN.Text = ""
        '
        'MINOR
        '
        Me.MINOR.Location = New System.Drawing.Point(12, 38)
        Me.MINOR.Name = "MINOR"
        Me.MINOR.Size = New System.Drawing.Size(360, 20)
        Me.MINOR.TabIndex = 1
        Me.MINOR.Text = ""
        '
        'VOICE
        '
        Me.VOICE.Location = New System.Drawing.Point(12, 64)
        Me.VOICE.Name = "VOICE"
        Me.VOICE.Size = New System.Drawing.Size(360, 20)
        Me.VOICE.TabIndex = 2
        Me.VOICE.Text = ""
        '
        'INTE
        '
        Me.INTE.Location = New System.Drawing.Point(12, 90)
        Me.INTE.Name = "INTE"
        Me.INTE.Size = New System.Drawing.Size(360, 20)
        Me.INTE.TabIndex = 3
        Me.INTE.Text = ""
        '
        'NOTE
        '
        Me.NOTE.Location = New System.Drawing.Point(12, 116)
        Me.NOTE.Name = "NOTE"
        Me.NOTE.Size = New System.Drawing.Size(360, 20)
        Me.NOTE.TabIndex = 4
        Me.NOTE.Text = ""
        '
        'CONDITION
        '
        Me.CONDITION.Location = New System.Drawing.Point(12, 142)
        Me.CONDITION.Name = "CONDITION"
        Me.CONDITION.Size = New System.Drawing.Size(360, 20)
        Me.CONDITION.TabIndex = 5
        Me.CONDITION.Text = ""
        '
        'GROUPS
        '
        Me.GROUPS.Location = New System.Drawing.Point(12, 168)
        Me.GROUPS.Name = "GROUPS"
        Me.GROUPS.Size = New System.Drawing.Size(360, 40)
        Me.GROUPS.TabIndex = 6
        Me.GROUPS.Text = "GROUPS"
        '
        'CHOICES
        '
        Me.CHOICES.Location = New System.Drawing.Point(12, 214)
        Me.CHOICES.Name = "CHOICES"
        Me.CHOICES.Size = New System.Drawing.Size(360, 30)
        Me.CHOICES.TabIndex = 7
        '
        'CodeEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 256)
        Me.ControlBox = False
        Me.Controls.Add(Me.MAIN)
        Me.Controls.Add(Me.MINOR)
        Me.Controls.Add(Me.VOICE)
        Me.Controls.Add(Me.INTE)
        Me.Controls.Add(Me.NOTE)
        Me.Controls.Add(Me.CONDITION)
        Me.Controls.Add(Me.GROUPS)
        Me.Controls.Add(Me.CHOICES)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CodeEditForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MAIN As System.Windows.Forms.Label
    Friend WithEvents MINOR As System.Windows.Forms.Label
    Friend WithEvents VOICE As System.Windows.Forms.Label
    Friend WithEvents INTE As System.Windows.Forms.Label
    Friend WithEvents NOTE As System.Windows.Forms.Label
    Friend WithEvents CONDITION As System.Windows.Forms.Label
    Friend WithEvents GROUPS As System.Windows.Forms.GroupBox
    Friend WithEvents CHOICES As System.Windows.Forms.Panel
End Class

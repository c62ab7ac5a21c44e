<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupForm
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
        Me.CountLabel1 = New System.Windows.Forms.Label()
        Me.CountLabel2 = New System.Windows.Forms.Label()
        Me.CountLabel3 = New System.Windows.Forms.Label()
        Me.ItemCountLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CountLabel1
        '
        Me.CountLabel1.Location = New System.Drawing.Point(12, 12)
        Me.CountLabel1.Name = "CountLabel1"
        Me.CountLabel1.Size = New System.Drawing.Size(360, 23)
        Me.CountLabel1.TabIndex = 0
        '
        'CountLabel2
        '
        Me.CountLabel2.Location = New System.Drawing.Point(12, 41)
        Me.CountLabel2.Name = "CountLabel2"
        Me.CountLabel2.Size = New System.Drawing.Size(360, 23)
        Me.CountLabel2.TabIndex = 1
        '
        'CountLabel3
        '
        Me.CountLabel3.Location = New System.Drawing.Point(12, 70)
        Me.CountLabel3.Name = "CountLabel3"
        Me.CountLabel3.Size = New System.Drawing.Size(360, 23)
        Me.CountLabel3.TabIndex = 2
        '
        'ItemCountLabel
        '
        Me.ItemCountLabel.Location = New System.Drawing.Point(12, 99)
        Me.ItemCountLabel.Name = "ItemCountLabel"
        Me.ItemCountLabel.Size = New System.Drawing.Size(360, 23)
        Me.ItemCountLabel.TabIndex = 3
        '
        'SetupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 134)
        Me.Controls.Add(Me.CountLabel1)
        Me.Controls.Add(Me.CountLabel2)
        Me.Controls.Add(Me.CountLabel3)
        Me.Controls.Add(Me.ItemCountLabel)
        Me.Name = "SetupForm"
        Me.Text = "SetupForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CountLabel1 As System.Windows.Forms.Label
    Friend WithEvents CountLabel2 As System.Windows.Forms.Label
    Friend WithEvents CountLabel3 As System.Windows.Forms.Label
    Friend WithEvents ItemCountLabel As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class iba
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
        Me.__n8ca203f4e9ef80e8c1e06b28 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        '__n8ca203f4e9ef80e8c1e06b28
        '
        Me.__n8ca203f4e9ef80e8c1e06b28.Location = New System.Drawing.Point(12, 12)
        Me.__n8ca203f4e9ef80e8c1e06b28.Name = "__n8ca203f4e9ef80e8c1e06b28"
        Me.__n8ca203f4e9ef80e8c1e06b28.Size = New System.Drawing.Size(360, 24)
        Me.__n8ca203f4e9ef80e8c1e06b28.TabIndex = 0
        Me.__n8ca203f4e9ef80e8c1e06b28.Text = "__n8ca203f4e9ef80e8c1e06b28"
        Me.__n8ca203f4e9ef80e8c1e06b28.UseVisualStyleBackColor = True
        '
        'iba
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 60)
        Me.Controls.Add(Me.__n8ca203f4e9ef80e8c1e06b28)
        Me.Name = "iba"
        Me.Text = "iba"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents __n8ca203f4e9ef80e8c1e06b28 As System.Windows.Forms.CheckBox
End Class

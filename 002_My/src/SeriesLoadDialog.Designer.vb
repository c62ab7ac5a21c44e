<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SeriesLoadDialog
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
        Me.rlab1 = New System.Windows.Forms.Label()
        Me.rbt1 = New System.Windows.Forms.Button()
        Me.rbt2 = New System.Windows.Forms.Button()
        Me.rbt3 = New System.Windows.Forms.Button()
        Me.rbt4 = New System.Windows.Forms.Button()
        Me.rbt5 = New System.Windows.Forms.Button()
        Me.rtxt11 = New System.Windows.Forms.TextBox()
        Me.rtx1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'rlab1
        '
        Me.rlab1.Location = New System.Drawing.Point(12, 12)
        Me.rlab1.Name = "rlab1"
        Me.rlab1.Size = New System.Drawing.Size(360, 20)
        Me.rlab1.TabIndex = 0
        Me.rlab1.Text = ""
        '
        'rbt1
        '
        Me.rbt1.Location = New System.Drawing.Point(12, 38)
        Me.rbt1.Name = "rbt1"
        Me.rbt1.Size = New System.Drawing.Size(360, 24)
        Me.rbt1.TabIndex = 1
        Me.rbt1.Text = ""
        Me.rbt1.UseVisualStyleBackColor = True
        '
        'rbt2
        '
        Me.rbt2.Location = New System.Drawing.Point(12, 68)
        Me.rbt2.Name = "rbt2"
        Me.rbt2.Size = New System.Drawing.Size(360, 24)
        Me.rbt2.TabIndex = 2
        Me.rbt2.Text = ""
        Me.rbt2.UseVisualStyleBackColor = True
        '
        'rbt3
        '
        Me.rbt3.Location = New System.Drawing.Point(12, 98)
        Me.rbt3.Name = "rbt3"
        Me.rbt3.Size = New System.Drawing.Size(360, 24)
        Me.rbt3.TabIndex = 3
        Me.rbt3.Text = ""
        Me.rbt3.UseVisualStyleBackColor = True
        '
        'rbt4
        '
        Me.rbt4.Location = New System.Drawing.Point(12, 128)
        Me.rbt4.Name = "rbt4"
        Me.rbt4.Size = New System.Drawing.Size(360, 24)
        Me.rbt4.TabIndex = 4
        Me.rbt4.Text = ""
        Me.rbt4.UseVisualStyleBackColor = True
        '
        'rbt5
        '
        Me.rbt5.Location = New System.Drawing.Point(12, 158)
        Me.rbt5.Name = "rbt5"
        Me.rbt5.Size = New System.Drawing.Size(360, 24)
        Me.rbt5.TabIndex = 5
        Me.rbt5.Text = ""
        Me.rbt5.UseVisualStyleBackColor = True
        '
        'rtxt11
        '
        Me.rtxt11.Location = New System.Drawing.Point(12, 188)
        Me.rtxt11.Name = "rtxt11"
        Me.rtxt11.Size = New System.Drawing.Size(360, 20)
        Me.rtxt11.TabIndex = 6
        '
        'rtx1
        '
        Me.rtx1.Location = New System.Drawing.Point(12, 214)
        Me.rtx1.Name = "rtx1"
        Me.rtx1.Size = New System.Drawing.Size(360, 20)
        Me.rtx1.TabIndex = 7
        '
        'SeriesLoadDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 246)
        Me.ControlBox = False
        Me.Controls.Add(Me.rlab1)
        Me.Controls.Add(Me.rbt1)
        Me.Controls.Add(Me.rbt2)
        Me.Controls.Add(Me.rbt3)
        Me.Controls.Add(Me.rbt4)
        Me.Controls.Add(Me.rbt5)
        Me.Controls.Add(Me.rtxt11)
        Me.Controls.Add(Me.rtx1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SeriesLoadDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rlab1 As System.Windows.Forms.Label
    Friend WithEvents rbt1 As System.Windows.Forms.Button
    Friend WithEvents rbt2 As System.Windows.Forms.Button
    Friend WithEvents rbt3 As System.Windows.Forms.Button
    Friend WithEvents rbt4 As System.Windows.Forms.Button
    Friend WithEvents rbt5 As System.Windows.Forms.Button
    Friend WithEvents rtxt11 As System.Windows.Forms.TextBox
    Friend WithEvents rtx1 As System.Windows.Forms.TextBox
End Class

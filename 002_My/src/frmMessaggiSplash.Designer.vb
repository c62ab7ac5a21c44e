<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessaggiSplash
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
        Me._lblMessaggi_0 = New System.Windows.Forms.Label()
        Me._lblMessaggi_1 = New System.Windows.Forms.Label()
        Me._lblMessaggi_2 = New System.Windows.Forms.Label()
        Me._lblMessaggi_4 = New System.Windows.Forms.Label()
        Me._lblMessaggi_6 = New System.Windows.Forms.Label()
        Me._lblMessaggi_10 = New System.Windows.Forms.Label()
        Me._lblMessaggi_12 = New System.Windows.Forms.Label()
        Me._lblMessaggi_15 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_lblMessaggi_0
        '
        Me._lblMessaggi_0.Location = New System.Drawing.Point(12, 12)
        Me._lblMessaggi_0.Name = "_lblMessaggi_0"
        Me._lblMessaggi_0.Size = New System.Drawing.Size(360, 23)
        Me._lblMessaggi_0.TabIndex = 0
        Me._lblMessaggi_0.Text = "_lblMessaggi_0"
        '
        '_lblMessaggi_1
        '
        Me._lblMessaggi_1.Location = New System.Drawing.Point(12, 41)
        Me._lblMessaggi_1.Name = "_lblMessaggi_1"
        Me._lblMessaggi_1.Size = New System.Drawing.Size(360, 23)
        Me._lblMessaggi_1.TabIndex = 1
        '
        '_lblMessaggi_2
        '
        Me._lblMessaggi_2.Location = New System.Drawing.Point(12, 70)
        Me._lblMessaggi_2.Name = "_lblMessaggi_2"
        Me._lblMessaggi_2.Size = New System.Drawing.Size(360, 23)
        Me._lblMessaggi_2.TabIndex = 2
        Me._lblMessaggi_2.Text = "_lblMessaggi_2"
        '
        '_lblMessaggi_4
        '
        Me._lblMessaggi_4.Location = New System.Drawing.Point(12, 99)
        Me._lblMessaggi_4.Name = "_lblMessaggi_4"
        Me._lblMessaggi_4.Size = New System.Drawing.Size(360, 23)
        Me._lblMessaggi_4.TabIndex = 3
        Me._lblMessaggi_4.Text = "_lblMessaggi_4"
        '
        '_lblMessaggi_6
        '
        Me._lblMessaggi_6.Location = New System.Drawing.Point(12, 128)
        Me._lblMessaggi_6.Name = "_lblMessaggi_6"
        Me._lblMessaggi_6.Size = New System.Drawing.Size(360, 23)
        Me._lblMessaggi_6.TabIndex = 4
        Me._lblMessaggi_6.Text = "_lblMessaggi_6"
        '
        '_lblMessaggi_10
        '
        Me._lblMessaggi_10.Location = New System.Drawing.Point(12, 157)
        Me._lblMessaggi_10.Name = "_lblMessaggi_10"
        Me._lblMessaggi_10.Size = New System.Drawing.Size(360, 23)
        Me._lblMessaggi_10.TabIndex = 5
        Me._lblMessaggi_10.Text = "_lblMessaggi_10"
        '
        '_lblMessaggi_12
        '
        Me._lblMessaggi_12.Location = New System.Drawing.Point(12, 186)
        Me._lblMessaggi_12.Name = "_lblMessaggi_12"
        Me._lblMessaggi_12.Size = New System.Drawing.Size(360, 23)
        Me._lblMessaggi_12.TabIndex = 6
        Me._lblMessaggi_12.Text = "_lblMessaggi_12"
        '
        '_lblMessaggi_15
        '
        Me._lblMessaggi_15.Location = New System.Drawing.Point(12, 215)
        Me._lblMessaggi_15.Name = "_lblMessaggi_15"
        Me._lblMessaggi_15.Size = New System.Drawing.Size(360, 23)
        Me._lblMessaggi_15.TabIndex = 7
        Me._lblMessaggi_15.Text = "_lblMessaggi_15"
        '
        'frmMessaggiSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 250)
        Me.Controls.Add(Me._lblMessaggi_0)
        Me.Controls.Add(Me._lblMessaggi_1)
        Me.Controls.Add(Me._lblMessaggi_2)
        Me.Controls.Add(Me._lblMessaggi_4)
        Me.Controls.Add(Me._lblMessaggi_6)
        Me.Controls.Add(Me._lblMessaggi_10)
        Me.Controls.Add(Me._lblMessaggi_12)
        Me.Controls.Add(Me._lblMessaggi_15)
        Me.Name = "frmMessaggiSplash"
        Me.Text = ""
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _lblMessaggi_0 As System.Windows.Forms.Label
    Friend WithEvents _lblMessaggi_1 As System.Windows.Forms.Label
    Friend WithEvents _lblMessaggi_2 As System.Windows.Forms.Label
    Friend WithEvents _lblMessaggi_4 As System.Windows.Forms.Label
    Friend WithEvents _lblMessaggi_6 As System.Windows.Forms.Label
    Friend WithEvents _lblMessaggi_10 As System.Windows.Forms.Label
    Friend WithEvents _lblMessaggi_12 As System.Windows.Forms.Label
    Friend WithEvents _lblMessaggi_15 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DateTimeTextEdit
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
        Me.CaptionLabel1 = New System.Windows.Forms.Label()
        Me.CaptionLabel2 = New System.Windows.Forms.Label()
        Me.DateEditBox1 = New System.Windows.Forms.TextBox()
        Me.DateEditBox3 = New System.Windows.Forms.TextBox()
        Me.DateEditBox5 = New System.Windows.Forms.TextBox()
        Me.OptionsPanel = New System.Windows.Forms.Panel()
        Me.LinkButton1 = New System.Windows.Forms.Button()
        Me.LinkButton2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CaptionLabel1
        '
        Me.CaptionLabel1.Location = New System.Drawing.Point(12, 12)
        Me.CaptionLabel1.Name = "CaptionLabel1"
        Me.CaptionLabel1.Size = New System.Drawing.Size(300, 20)
        Me.CaptionLabel1.TabIndex = 0
        Me.CaptionLabel1.Text = ""
        '
        'CaptionLabel2
        '
        Me.CaptionLabel2.Location = New System.Drawing.Point(12, 38)
        Me.CaptionLabel2.Name = "CaptionLabel2"
        Me.CaptionLabel2.Size = New System.Drawing.Size(300, 20)
        Me.CaptionLabel2.TabIndex = 1
        Me.CaptionLabel2.Text = ""
        '
        'DateEditBox1
        '
        Me.DateEditBox1.Location = New System.Drawing.Point(12, 64)
        Me.DateEditBox1.Name = "DateEditBox1"
        Me.DateEditBox1.ReadOnly = True
        Me.DateEditBox1.Size = New System.Drawing.Size(300, 20)
        Me.DateEditBox1.TabIndex = 2
        '
        'DateEditBox3
        '
        Me.DateEditBox3.Location = New System.Drawing.Point(12, 90)
        Me.DateEditBox3.Name = "DateEditBox3"
        Me.DateEditBox3.ReadOnly = True
        Me.DateEditBox3.Size = New System.Drawing.Size(300, 20)
        Me.DateEditBox3.TabIndex = 3
        '
        'DateEditBox5
        '
        Me.DateEditBox5.Location = New System.Drawing.Point(12, 116)
        Me.DateEditBox5.Name = "DateEditBox5"
        Me.DateEditBox5.ReadOnly = True
        Me.DateEditBox5.Size = New System.Drawing.Size(300, 20)
        Me.DateEditBox5.TabIndex = 4
        '
        'OptionsPanel
        '
        Me.OptionsPanel.Location = New System.Drawing.Point(12, 142)
        Me.OptionsPanel.Name = "OptionsPanel"
        Me.OptionsPanel.Size = New System.Drawing.Size(300, 30)
        Me.OptionsPanel.TabIndex = 5
        '
        'LinkButton1
        '
        Me.LinkButton1.Location = New System.Drawing.Point(12, 178)
        Me.LinkButton1.Name = "LinkButton1"
        Me.LinkButton1.Size = New System.Drawing.Size(300, 24)
        Me.LinkButton1.TabIndex = 6
        Me.LinkButton1.Text = "LinkButton1"
        Me.LinkButton1.UseVisualStyleBackColor = True
        '
        'LinkButton2
        '
        Me.LinkButton2.Location = New System.Drawing.Point(12, 208)
        Me.LinkButton2.Name = "LinkButton2"
        Me.LinkButton2.Size = New System.Drawing.Size(300, 24)
        Me.LinkButton2.TabIndex = 7
        Me.LinkButton2.Text = "LinkButton2"
        Me.LinkButton2.UseVisualStyleBackColor = True
        '
        'DateTimeTextEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 244)
        Me.ControlBox = False
        Me.Controls.Add(Me.CaptionLabel1)
        Me.Controls.Add(Me.CaptionLabel2)
        Me.Controls.Add(Me.DateEditBox1)
        Me.Controls.Add(Me.DateEditBox3)
        Me.Controls.Add(Me.DateEditBox5)
        Me.Controls.Add(Me.OptionsPanel)
        Me.Controls.Add(Me.LinkButton1)
        Me.Controls.Add(Me.LinkButton2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DateTimeTextEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CaptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents DateEditBox1 As System.Windows.Forms.TextBox
    Friend WithEvents DateEditBox3 As System.Windows.Forms.TextBox
    Friend WithEvents DateEditBox5 As System.Windows.Forms.TextBox
    Friend WithEvents OptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents LinkButton1 As System.Windows.Forms.Button
    Friend WithEvents LinkButton2 As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pant_input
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
        Me.lbl_titolo = New System.Windows.Forms.Label()
        Me.lbl_stato = New System.Windows.Forms.Label()
        Me.opz_1 = New System.Windows.Forms.RadioButton()
        Me.opz_2 = New System.Windows.Forms.RadioButton()
        Me.opz_3 = New System.Windows.Forms.RadioButton()
        Me.opz_4 = New System.Windows.Forms.RadioButton()
        Me.opz_5 = New System.Windows.Forms.RadioButton()
        Me.img_attesa = New System.Windows.Forms.PictureBox()
        CType(Me.img_attesa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_titolo
        '
        Me.lbl_titolo.Location = New System.Drawing.Point(12, 12)
        Me.lbl_titolo.Name = "lbl_titolo"
        Me.lbl_titolo.Size = New System.Drawing.Size(260, 20)
        Me.lbl_titolo.TabIndex = 0
        Me.lbl_titolo.Text = ""
        '
        'lbl_stato
        '
        Me.lbl_stato.Location = New System.Drawing.Point(12, 38)
        Me.lbl_stato.Name = "lbl_stato"
        Me.lbl_stato.Size = New System.Drawing.Size(260, 20)
        Me.lbl_stato.TabIndex = 1
        Me.lbl_stato.Text = ""
        '
        'opz_1
        '
        Me.opz_1.Location = New System.Drawing.Point(12, 64)
        Me.opz_1.Name = "opz_1"
        Me.opz_1.Size = New System.Drawing.Size(260, 20)
        Me.opz_1.TabIndex = 2
        Me.opz_1.Text = "opz_1"
        '
        'opz_2
        '
        Me.opz_2.Location = New System.Drawing.Point(12, 90)
        Me.opz_2.Name = "opz_2"
        Me.opz_2.Size = New System.Drawing.Size(260, 20)
        Me.opz_2.TabIndex = 3
        Me.opz_2.Text = "opz_2"
        '
        'opz_3
        '
        Me.opz_3.Location = New System.Drawing.Point(12, 116)
        Me.opz_3.Name = "opz_3"
        Me.opz_3.Size = New System.Drawing.Size(260, 20)
        Me.opz_3.TabIndex = 4
        Me.opz_3.Text = "opz_3"
        '
        'opz_4
        '
        Me.opz_4.Location = New System.Drawing.Point(12, 142)
        Me.opz_4.Name = "opz_4"
        Me.opz_4.Size = New System.Drawing.Size(260, 20)
        Me.opz_4.TabIndex = 5
        Me.opz_4.Text = "opz_4"
        '
        'opz_5
        '
        Me.opz_5.Location = New System.Drawing.Point(12, 168)
        Me.opz_5.Name = "opz_5"
        Me.opz_5.Size = New System.Drawing.Size(260, 20)
        Me.opz_5.TabIndex = 6
        Me.opz_5.Text = "opz_5"
        '
        'img_attesa
        '
        Me.img_attesa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_attesa.Location = New System.Drawing.Point(12, 194)
        Me.img_attesa.Name = "img_attesa"
        Me.img_attesa.Size = New System.Drawing.Size(260, 32)
        Me.img_attesa.TabStop = False
        '
        'pant_input
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 238)
        Me.Controls.Add(Me.lbl_titolo)
        Me.Controls.Add(Me.lbl_stato)
        Me.Controls.Add(Me.opz_1)
        Me.Controls.Add(Me.opz_2)
        Me.Controls.Add(Me.opz_3)
        Me.Controls.Add(Me.opz_4)
        Me.Controls.Add(Me.opz_5)
        Me.Controls.Add(Me.img_attesa)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "pant_input"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        CType(Me.img_attesa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_titolo As System.Windows.Forms.Label
    Friend WithEvents lbl_stato As System.Windows.Forms.Label
    Friend WithEvents opz_1 As System.Windows.Forms.RadioButton
    Friend WithEvents opz_2 As System.Windows.Forms.RadioButton
    Friend WithEvents opz_3 As System.Windows.Forms.RadioButton
    Friend WithEvents opz_4 As System.Windows.Forms.RadioButton
    Friend WithEvents opz_5 As System.Windows.Forms.RadioButton
    Friend WithEvents img_attesa As System.Windows.Forms.PictureBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PictureSelectionForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ActionButton = New System.Windows.Forms.Button()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LeftPicture = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.RightPicture = New System.Windows.Forms.PictureBox()
        Me.DefaultRadio = New System.Windows.Forms.RadioButton()
        Me.AlternateRadio = New System.Windows.Forms.RadioButton()
        CType(Me.LeftPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ActionButton
        '
        Me.ActionButton.BackColor = System.Drawing.SystemColors.Control
        Me.ActionButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ActionButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ActionButton.Location = New System.Drawing.Point(296, 212)
        Me.ActionButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ActionButton.Name = "Cmd_Continua"
        Me.ActionButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ActionButton.Size = New System.Drawing.Size(141, 30)
        Me.ActionButton.TabIndex = 20
        Me.ActionButton.Text = "CONTINUE"
        Me.ActionButton.UseVisualStyleBackColor = False
        '
        'LeftPicture
        '
        Me.LeftPicture.BackColor = System.Drawing.Color.White
        Me.LeftPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LeftPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LeftPicture.Location = New System.Drawing.Point(59, 41)
        Me.LeftPicture.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.LeftPicture.Name = "PictureBox1"
        Me.LeftPicture.Size = New System.Drawing.Size(162, 162)
        Me.LeftPicture.TabIndex = 80
        Me.LeftPicture.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Location = New System.Drawing.Point(288, 41)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(162, 162)
        Me.PictureBox2.TabIndex = 81
        Me.PictureBox2.TabStop = False
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Black
        Me.TitleLabel.Location = New System.Drawing.Point(192, 9)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel.Name = "Label2"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(365, 26)
        Me.TitleLabel.TabIndex = 85
        Me.TitleLabel.Text = "Selezionare la mappa di apprendimento"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RightPicture
        '
        Me.RightPicture.BackColor = System.Drawing.Color.White
        Me.RightPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RightPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RightPicture.Location = New System.Drawing.Point(511, 41)
        Me.RightPicture.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RightPicture.Name = "PictureBox4"
        Me.RightPicture.Size = New System.Drawing.Size(162, 162)
        Me.RightPicture.TabIndex = 86
        Me.RightPicture.TabStop = False
        '
        'DefaultRadio
        '
        Me.DefaultRadio.AutoSize = True
        Me.DefaultRadio.Checked = True
        Me.DefaultRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DefaultRadio.Location = New System.Drawing.Point(455, 134)
        Me.DefaultRadio.Name = "RadioButton1"
        Me.DefaultRadio.Size = New System.Drawing.Size(49, 21)
        Me.DefaultRadio.TabIndex = 89
        Me.DefaultRadio.TabStop = True
        Me.DefaultRadio.Text = "PUP"
        Me.DefaultRadio.UseVisualStyleBackColor = True
        Me.DefaultRadio.Visible = False
        '
        'AlternateRadio
        '
        Me.AlternateRadio.AutoSize = True
        Me.AlternateRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlternateRadio.Location = New System.Drawing.Point(455, 87)
        Me.AlternateRadio.Name = "RadioButton2"
        Me.AlternateRadio.Size = New System.Drawing.Size(49, 21)
        Me.AlternateRadio.TabIndex = 88
        Me.AlternateRadio.Text = "FA"
        Me.AlternateRadio.UseVisualStyleBackColor = True
        Me.AlternateRadio.Visible = False
        '
        'PictureSelectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(716, 258)
        Me.ControlBox = False
        Me.Controls.Add(Me.DefaultRadio)
        Me.Controls.Add(Me.AlternateRadio)
        Me.Controls.Add(Me.RightPicture)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.LeftPicture)
        Me.Controls.Add(Me.ActionButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UI_WH_Ask_Model"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Learning Models (WH)"
        Me.TopMost = True
        CType(Me.LeftPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents ActionButton As Button
    Public WithEvents HelpToolTip As ToolTip
    Friend WithEvents LeftPicture As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Public WithEvents TitleLabel As Label
    Friend WithEvents RightPicture As PictureBox
    Friend WithEvents DefaultRadio As RadioButton
    Friend WithEvents AlternateRadio As RadioButton
End Class

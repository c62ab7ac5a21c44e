<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChoiceDialog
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
        Me.components = New System.ComponentModel.Container()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LeftPicture = New System.Windows.Forms.PictureBox()
        Me.RightPicture = New System.Windows.Forms.PictureBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.FirstRadio = New System.Windows.Forms.RadioButton()
        Me.SecondRadio = New System.Windows.Forms.RadioButton()
        CType(Me.LeftPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.SystemColors.Control
        Me.ExitButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExitButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExitButton.Location = New System.Drawing.Point(182, 219)
        Me.ExitButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ExitButton.Name = "m1"
        Me.ExitButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExitButton.Size = New System.Drawing.Size(141, 30)
        Me.ExitButton.TabIndex = 20
        Me.ExitButton.Text = "No"
        Me.ExitButton.UseVisualStyleBackColor = False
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
        'RightPicture
        '
        Me.RightPicture.BackColor = System.Drawing.Color.White
        Me.RightPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RightPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RightPicture.Location = New System.Drawing.Point(288, 41)
        Me.RightPicture.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RightPicture.Name = "PictureBox2"
        Me.RightPicture.Size = New System.Drawing.Size(162, 162)
        Me.RightPicture.TabIndex = 81
        Me.RightPicture.TabStop = False
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Black
        Me.TitleLabel.Location = New System.Drawing.Point(72, 9)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(365, 26)
        Me.TitleLabel.TabIndex = 85
        Me.TitleLabel.Text = "CONTINUA IN ENGLISH"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FirstRadio
        '
        Me.FirstRadio.AutoSize = True
        Me.FirstRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstRadio.Location = New System.Drawing.Point(457, 87)
        Me.FirstRadio.Name = "RadioButton1"
        Me.FirstRadio.Size = New System.Drawing.Size(49, 21)
        Me.FirstRadio.TabIndex = 86
        Me.FirstRadio.Text = "Bar"
        Me.FirstRadio.UseVisualStyleBackColor = True
        Me.FirstRadio.Visible = False
        '
        'SecondRadio
        '
        Me.SecondRadio.AutoSize = True
        Me.SecondRadio.Checked = True
        Me.SecondRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondRadio.Location = New System.Drawing.Point(457, 134)
        Me.SecondRadio.Name = "RadioButton2"
        Me.SecondRadio.Size = New System.Drawing.Size(49, 21)
        Me.SecondRadio.TabIndex = 87
        Me.SecondRadio.TabStop = True
        Me.SecondRadio.Text = "Pie"
        Me.SecondRadio.UseVisualStyleBackColor = True
        Me.SecondRadio.Visible = False
        '
        'ChoiceDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(514, 258)
        Me.ControlBox = False
        Me.Controls.Add(Me.SecondRadio)
        Me.Controls.Add(Me.FirstRadio)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.RightPicture)
        Me.Controls.Add(Me.LeftPicture)
        Me.Controls.Add(Me.ExitButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "en"
        Me.Text = "II"
        Me.TopMost = True
        CType(Me.LeftPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ExitButton As System.Windows.Forms.Button
    Public WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LeftPicture As System.Windows.Forms.PictureBox
    Friend WithEvents RightPicture As System.Windows.Forms.PictureBox
    Public WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents FirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SecondRadio As System.Windows.Forms.RadioButton
End Class

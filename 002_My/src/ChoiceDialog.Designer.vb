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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblQuestion1 = New System.Windows.Forms.Label()
        Me.radoption1 = New System.Windows.Forms.RadioButton()
        Me.radoption2 = New System.Windows.Forms.RadioButton()
        Me.radoption3 = New System.Windows.Forms.RadioButton()
        Me.radoption4 = New System.Windows.Forms.RadioButton()
        Me.radoption5 = New System.Windows.Forms.RadioButton()
        Me.buttonLeft = New System.Windows.Forms.Button()
        Me.buttonMiddle = New System.Windows.Forms.Button()
        Me.buttonRight = New System.Windows.Forms.Button()
        Me.ButtonSpinner = New System.Windows.Forms.Button()
        Me.tlp2Buttons = New System.Windows.Forms.TableLayoutPanel()
        Me.buttonLeft2 = New System.Windows.Forms.Button()
        Me.buttonRight2 = New System.Windows.Forms.Button()
        Me.tlpCustomButtons = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.LeftPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.tlp2Buttons.SuspendLayout()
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblQuestion1)
        Me.Panel1.Controls.Add(Me.radoption1)
        Me.Panel1.Controls.Add(Me.radoption2)
        Me.Panel1.Controls.Add(Me.radoption3)
        Me.Panel1.Controls.Add(Me.radoption4)
        Me.Panel1.Controls.Add(Me.radoption5)
        Me.Panel1.Location = New System.Drawing.Point(12, 262)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(490, 192)
        Me.Panel1.TabIndex = 88
        '
        'lblQuestion1
        '
        Me.lblQuestion1.Location = New System.Drawing.Point(6, 6)
        Me.lblQuestion1.Name = "lblQuestion1"
        Me.lblQuestion1.Size = New System.Drawing.Size(478, 26)
        Me.lblQuestion1.TabIndex = 0
        Me.lblQuestion1.Visible = False
        '
        'radoption1
        '
        Me.radoption1.Location = New System.Drawing.Point(6, 37)
        Me.radoption1.Name = "radoption1"
        Me.radoption1.Size = New System.Drawing.Size(478, 25)
        Me.radoption1.TabIndex = 1
        Me.radoption1.UseVisualStyleBackColor = True
        Me.radoption1.Visible = False
        '
        'radoption2
        '
        Me.radoption2.Location = New System.Drawing.Point(6, 68)
        Me.radoption2.Name = "radoption2"
        Me.radoption2.Size = New System.Drawing.Size(478, 25)
        Me.radoption2.TabIndex = 2
        Me.radoption2.UseVisualStyleBackColor = True
        Me.radoption2.Visible = False
        '
        'radoption3
        '
        Me.radoption3.Location = New System.Drawing.Point(6, 99)
        Me.radoption3.Name = "radoption3"
        Me.radoption3.Size = New System.Drawing.Size(478, 25)
        Me.radoption3.TabIndex = 3
        Me.radoption3.UseVisualStyleBackColor = True
        Me.radoption3.Visible = False
        '
        'radoption4
        '
        Me.radoption4.Location = New System.Drawing.Point(6, 130)
        Me.radoption4.Name = "radoption4"
        Me.radoption4.Size = New System.Drawing.Size(478, 25)
        Me.radoption4.TabIndex = 4
        Me.radoption4.UseVisualStyleBackColor = True
        Me.radoption4.Visible = False
        '
        'radoption5
        '
        Me.radoption5.Location = New System.Drawing.Point(6, 161)
        Me.radoption5.Name = "radoption5"
        Me.radoption5.Size = New System.Drawing.Size(478, 25)
        Me.radoption5.TabIndex = 5
        Me.radoption5.UseVisualStyleBackColor = True
        Me.radoption5.Visible = False
        '
        'buttonLeft
        '
        Me.buttonLeft.Location = New System.Drawing.Point(12, 462)
        Me.buttonLeft.Name = "buttonLeft"
        Me.buttonLeft.Size = New System.Drawing.Size(158, 30)
        Me.buttonLeft.TabIndex = 89
        Me.buttonLeft.UseVisualStyleBackColor = True
        Me.buttonLeft.Visible = False
        '
        'buttonMiddle
        '
        Me.buttonMiddle.Location = New System.Drawing.Point(178, 462)
        Me.buttonMiddle.Name = "buttonMiddle"
        Me.buttonMiddle.Size = New System.Drawing.Size(158, 30)
        Me.buttonMiddle.TabIndex = 90
        Me.buttonMiddle.UseVisualStyleBackColor = True
        Me.buttonMiddle.Visible = False
        '
        'buttonRight
        '
        Me.buttonRight.Location = New System.Drawing.Point(344, 462)
        Me.buttonRight.Name = "buttonRight"
        Me.buttonRight.Size = New System.Drawing.Size(158, 30)
        Me.buttonRight.TabIndex = 91
        Me.buttonRight.UseVisualStyleBackColor = True
        Me.buttonRight.Visible = False
        '
        'ButtonSpinner
        '
        Me.ButtonSpinner.Location = New System.Drawing.Point(12, 500)
        Me.ButtonSpinner.Name = "ButtonSpinner"
        Me.ButtonSpinner.Size = New System.Drawing.Size(158, 30)
        Me.ButtonSpinner.TabIndex = 92
        Me.ButtonSpinner.UseVisualStyleBackColor = True
        Me.ButtonSpinner.Visible = False
        '
        'tlp2Buttons
        '
        Me.tlp2Buttons.ColumnCount = 2
        Me.tlp2Buttons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp2Buttons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp2Buttons.Controls.Add(Me.buttonLeft2, 0, 0)
        Me.tlp2Buttons.Controls.Add(Me.buttonRight2, 1, 0)
        Me.tlp2Buttons.Location = New System.Drawing.Point(12, 538)
        Me.tlp2Buttons.Name = "tlp2Buttons"
        Me.tlp2Buttons.RowCount = 1
        Me.tlp2Buttons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp2Buttons.Size = New System.Drawing.Size(490, 38)
        Me.tlp2Buttons.TabIndex = 93
        Me.tlp2Buttons.Visible = False
        '
        'buttonLeft2
        '
        Me.buttonLeft2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.buttonLeft2.Name = "buttonLeft2"
        Me.buttonLeft2.TabIndex = 0
        Me.buttonLeft2.UseVisualStyleBackColor = True
        '
        'buttonRight2
        '
        Me.buttonRight2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.buttonRight2.Name = "buttonRight2"
        Me.buttonRight2.TabIndex = 1
        Me.buttonRight2.UseVisualStyleBackColor = True
        '
        'tlpCustomButtons
        '
        Me.tlpCustomButtons.ColumnCount = 1
        Me.tlpCustomButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCustomButtons.Location = New System.Drawing.Point(12, 584)
        Me.tlpCustomButtons.Name = "tlpCustomButtons"
        Me.tlpCustomButtons.RowCount = 1
        Me.tlpCustomButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCustomButtons.Size = New System.Drawing.Size(490, 38)
        Me.tlpCustomButtons.TabIndex = 94
        '
        'ChoiceDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(514, 258)
        Me.ControlBox = False
        Me.Controls.Add(Me.tlpCustomButtons)
        Me.Controls.Add(Me.tlp2Buttons)
        Me.Controls.Add(Me.ButtonSpinner)
        Me.Controls.Add(Me.buttonRight)
        Me.Controls.Add(Me.buttonMiddle)
        Me.Controls.Add(Me.buttonLeft)
        Me.Controls.Add(Me.Panel1)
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
        Me.Panel1.ResumeLayout(False)
        Me.tlp2Buttons.ResumeLayout(False)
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
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblQuestion1 As System.Windows.Forms.Label
    Friend WithEvents radoption1 As System.Windows.Forms.RadioButton
    Friend WithEvents radoption2 As System.Windows.Forms.RadioButton
    Friend WithEvents radoption3 As System.Windows.Forms.RadioButton
    Friend WithEvents radoption4 As System.Windows.Forms.RadioButton
    Friend WithEvents radoption5 As System.Windows.Forms.RadioButton
    Friend WithEvents buttonLeft As System.Windows.Forms.Button
    Friend WithEvents buttonMiddle As System.Windows.Forms.Button
    Friend WithEvents buttonRight As System.Windows.Forms.Button
    Friend WithEvents ButtonSpinner As System.Windows.Forms.Button
    Friend WithEvents tlp2Buttons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents buttonLeft2 As System.Windows.Forms.Button
    Friend WithEvents buttonRight2 As System.Windows.Forms.Button
    Friend WithEvents tlpCustomButtons As System.Windows.Forms.TableLayoutPanel
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ChoiceForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public HintTip As System.Windows.Forms.ToolTip
    Public WithEvents SkipButton As System.Windows.Forms.Button
    Public WithEvents ResultBox As System.Windows.Forms.RichTextBox
    Public WithEvents SubtitleLabel As System.Windows.Forms.Label
    Public WithEvents SeventhOptionLabel As System.Windows.Forms.Label
    Public WithEvents SixthOptionLabel As System.Windows.Forms.Label
    Public WithEvents FifthOptionLabel As System.Windows.Forms.Label
    Public WithEvents FourthOptionLabel As System.Windows.Forms.Label
    Public WithEvents ThirdOptionLabel As System.Windows.Forms.Label
    Public WithEvents SecondOptionLabel As System.Windows.Forms.Label
    Public WithEvents FirstOptionLabel As System.Windows.Forms.Label
    Public WithEvents SeventhOptionPicture As System.Windows.Forms.PictureBox
    Public WithEvents SixthOptionPicture As System.Windows.Forms.PictureBox
    Public WithEvents FifthOptionPicture As System.Windows.Forms.PictureBox
    Public WithEvents FourthOptionPicture As System.Windows.Forms.PictureBox
    Public WithEvents ThirdOptionPicture As System.Windows.Forms.PictureBox
    Public WithEvents SecondOptionPicture As System.Windows.Forms.PictureBox
    Public WithEvents FirstOptionPicture As System.Windows.Forms.PictureBox
    Public WithEvents TitleLabel As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChoiceForm))
        Me.HintTip = New System.Windows.Forms.ToolTip(components)
        Me.SkipButton = New System.Windows.Forms.Button
        Me.ResultBox = New System.Windows.Forms.RichTextBox
        Me.SubtitleLabel = New System.Windows.Forms.Label
        Me.SeventhOptionLabel = New System.Windows.Forms.Label
        Me.SixthOptionLabel = New System.Windows.Forms.Label
        Me.FifthOptionLabel = New System.Windows.Forms.Label
        Me.FourthOptionLabel = New System.Windows.Forms.Label
        Me.ThirdOptionLabel = New System.Windows.Forms.Label
        Me.SecondOptionLabel = New System.Windows.Forms.Label
        Me.FirstOptionLabel = New System.Windows.Forms.Label
        Me.SeventhOptionPicture = New System.Windows.Forms.PictureBox
        Me.SixthOptionPicture = New System.Windows.Forms.PictureBox
        Me.FifthOptionPicture = New System.Windows.Forms.PictureBox
        Me.FourthOptionPicture = New System.Windows.Forms.PictureBox
        Me.ThirdOptionPicture = New System.Windows.Forms.PictureBox
        Me.SecondOptionPicture = New System.Windows.Forms.PictureBox
        Me.FirstOptionPicture = New System.Windows.Forms.PictureBox
        Me.TitleLabel = New System.Windows.Forms.Label
        CType(Me.SeventhOptionPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SixthOptionPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FifthOptionPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FourthOptionPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThirdOptionPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondOptionPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirstOptionPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SkipButton
        '
        Me.SkipButton.BackColor = System.Drawing.SystemColors.Control
        Me.SkipButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SkipButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SkipButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SkipButton.Location = New System.Drawing.Point(31, 82)
        Me.SkipButton.Name = "Command10"
        Me.SkipButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SkipButton.Size = New System.Drawing.Size(113, 24)
        Me.SkipButton.TabIndex = 10
        Me.SkipButton.Text = "Change Language"
        Me.SkipButton.UseVisualStyleBackColor = False
        '
        'ResultBox
        '
        Me.ResultBox.BackColor = System.Drawing.Color.White
        Me.ResultBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ResultBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultBox.Location = New System.Drawing.Point(30, 138)
        Me.ResultBox.Name = "RichTextBox1"
        Me.ResultBox.ReadOnly = True
        Me.ResultBox.Size = New System.Drawing.Size(355, 223)
        Me.ResultBox.TabIndex = 8
        Me.ResultBox.Text = ""
        Me.ResultBox.Visible = False
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.SubtitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SubtitleLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SubtitleLabel.Location = New System.Drawing.Point(31, 116)
        Me.SubtitleLabel.Name = "Label8"
        Me.SubtitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SubtitleLabel.Size = New System.Drawing.Size(349, 17)
        Me.SubtitleLabel.TabIndex = 9
        Me.SubtitleLabel.Text = "Vuoi innestare una nuova lingua:"
        Me.SubtitleLabel.Visible = False
        '
        'SeventhOptionLabel
        '
        Me.SeventhOptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.SeventhOptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SeventhOptionLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SeventhOptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SeventhOptionLabel.Location = New System.Drawing.Point(349, 60)
        Me.SeventhOptionLabel.Name = "Label4"
        Me.SeventhOptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SeventhOptionLabel.Size = New System.Drawing.Size(49, 17)
        Me.SeventhOptionLabel.TabIndex = 7
        Me.SeventhOptionLabel.Text = "UK"
        '
        'SixthOptionLabel
        '
        Me.SixthOptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.SixthOptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SixthOptionLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixthOptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SixthOptionLabel.Location = New System.Drawing.Point(299, 60)
        Me.SixthOptionLabel.Name = "Label3"
        Me.SixthOptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SixthOptionLabel.Size = New System.Drawing.Size(33, 17)
        Me.SixthOptionLabel.TabIndex = 6
        Me.SixthOptionLabel.Text = "ES"
        Me.SixthOptionLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FifthOptionLabel
        '
        Me.FifthOptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.FifthOptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FifthOptionLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthOptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FifthOptionLabel.Location = New System.Drawing.Point(245, 60)
        Me.FifthOptionLabel.Name = "Label2"
        Me.FifthOptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FifthOptionLabel.Size = New System.Drawing.Size(33, 17)
        Me.FifthOptionLabel.TabIndex = 5
        Me.FifthOptionLabel.Text = "IT"
        Me.FifthOptionLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FourthOptionLabel
        '
        Me.FourthOptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.FourthOptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FourthOptionLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthOptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FourthOptionLabel.Location = New System.Drawing.Point(192, 60)
        Me.FourthOptionLabel.Name = "Label1"
        Me.FourthOptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FourthOptionLabel.Size = New System.Drawing.Size(33, 17)
        Me.FourthOptionLabel.TabIndex = 4
        Me.FourthOptionLabel.Text = "FR"
        Me.FourthOptionLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ThirdOptionLabel
        '
        Me.ThirdOptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.ThirdOptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThirdOptionLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdOptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThirdOptionLabel.Location = New System.Drawing.Point(139, 60)
        Me.ThirdOptionLabel.Name = "Label9"
        Me.ThirdOptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdOptionLabel.Size = New System.Drawing.Size(33, 17)
        Me.ThirdOptionLabel.TabIndex = 3
        Me.ThirdOptionLabel.Text = "DE"
        Me.ThirdOptionLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SecondOptionLabel
        '
        Me.SecondOptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.SecondOptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondOptionLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondOptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondOptionLabel.Location = New System.Drawing.Point(85, 60)
        Me.SecondOptionLabel.Name = "Label6"
        Me.SecondOptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondOptionLabel.Size = New System.Drawing.Size(33, 17)
        Me.SecondOptionLabel.TabIndex = 2
        Me.SecondOptionLabel.Text = "NL"
        Me.SecondOptionLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FirstOptionLabel
        '
        Me.FirstOptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.FirstOptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstOptionLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstOptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstOptionLabel.Location = New System.Drawing.Point(32, 60)
        Me.FirstOptionLabel.Name = "Label5"
        Me.FirstOptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstOptionLabel.Size = New System.Drawing.Size(33, 17)
        Me.FirstOptionLabel.TabIndex = 1
        Me.FirstOptionLabel.Text = "EN"
        Me.FirstOptionLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SeventhOptionPicture
        '
        Me.SeventhOptionPicture.Image = CType(resources.GetObject("Image11.Image"), System.Drawing.Image)
        Me.SeventhOptionPicture.Location = New System.Drawing.Point(352, 32)
        Me.SeventhOptionPicture.Name = "Image11"
        Me.SeventhOptionPicture.Size = New System.Drawing.Size(32, 32)
        Me.SeventhOptionPicture.TabIndex = 11
        Me.SeventhOptionPicture.TabStop = False
        '
        'SixthOptionPicture
        '
        Me.SixthOptionPicture.Image = CType(resources.GetObject("Image6.Image"), System.Drawing.Image)
        Me.SixthOptionPicture.Location = New System.Drawing.Point(299, 32)
        Me.SixthOptionPicture.Name = "Image6"
        Me.SixthOptionPicture.Size = New System.Drawing.Size(32, 32)
        Me.SixthOptionPicture.TabIndex = 12
        Me.SixthOptionPicture.TabStop = False
        '
        'FifthOptionPicture
        '
        Me.FifthOptionPicture.Image = CType(resources.GetObject("Image5.Image"), System.Drawing.Image)
        Me.FifthOptionPicture.Location = New System.Drawing.Point(245, 32)
        Me.FifthOptionPicture.Name = "Image5"
        Me.FifthOptionPicture.Size = New System.Drawing.Size(32, 32)
        Me.FifthOptionPicture.TabIndex = 13
        Me.FifthOptionPicture.TabStop = False
        '
        'FourthOptionPicture
        '
        Me.FourthOptionPicture.Image = CType(resources.GetObject("Image4.Image"), System.Drawing.Image)
        Me.FourthOptionPicture.Location = New System.Drawing.Point(192, 32)
        Me.FourthOptionPicture.Name = "Image4"
        Me.FourthOptionPicture.Size = New System.Drawing.Size(32, 32)
        Me.FourthOptionPicture.TabIndex = 14
        Me.FourthOptionPicture.TabStop = False
        '
        'ThirdOptionPicture
        '
        Me.ThirdOptionPicture.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
        Me.ThirdOptionPicture.Location = New System.Drawing.Point(139, 32)
        Me.ThirdOptionPicture.Name = "Image3"
        Me.ThirdOptionPicture.Size = New System.Drawing.Size(32, 32)
        Me.ThirdOptionPicture.TabIndex = 15
        Me.ThirdOptionPicture.TabStop = False
        '
        'SecondOptionPicture
        '
        Me.SecondOptionPicture.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.SecondOptionPicture.Location = New System.Drawing.Point(85, 32)
        Me.SecondOptionPicture.Name = "Image1"
        Me.SecondOptionPicture.Size = New System.Drawing.Size(32, 32)
        Me.SecondOptionPicture.TabIndex = 16
        Me.SecondOptionPicture.TabStop = False
        '
        'FirstOptionPicture
        '
        Me.FirstOptionPicture.Image = CType(resources.GetObject("Image0.Image"), System.Drawing.Image)
        Me.FirstOptionPicture.Location = New System.Drawing.Point(32, 32)
        Me.FirstOptionPicture.Name = "Image0"
        Me.FirstOptionPicture.Size = New System.Drawing.Size(32, 32)
        Me.FirstOptionPicture.TabIndex = 17
        Me.FirstOptionPicture.TabStop = False
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitleLabel.Location = New System.Drawing.Point(32, 14)
        Me.TitleLabel.Name = "Label7"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(369, 17)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "READY"
        Me.TitleLabel.Visible = False
        '
        'ChoiceForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(417, 371)
        Me.Controls.Add(Me.SkipButton)
        Me.Controls.Add(Me.ResultBox)
        Me.Controls.Add(Me.SubtitleLabel)
        Me.Controls.Add(Me.SeventhOptionLabel)
        Me.Controls.Add(Me.SixthOptionLabel)
        Me.Controls.Add(Me.FifthOptionLabel)
        Me.Controls.Add(Me.FourthOptionLabel)
        Me.Controls.Add(Me.ThirdOptionLabel)
        Me.Controls.Add(Me.SecondOptionLabel)
        Me.Controls.Add(Me.FirstOptionLabel)
        Me.Controls.Add(Me.SeventhOptionPicture)
        Me.Controls.Add(Me.SixthOptionPicture)
        Me.Controls.Add(Me.FifthOptionPicture)
        Me.Controls.Add(Me.FourthOptionPicture)
        Me.Controls.Add(Me.ThirdOptionPicture)
        Me.Controls.Add(Me.SecondOptionPicture)
        Me.Controls.Add(Me.FirstOptionPicture)
        Me.Controls.Add(Me.TitleLabel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GETLANG"
        Me.TopMost = True
        CType(Me.SeventhOptionPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SixthOptionPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FifthOptionPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FourthOptionPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThirdOptionPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondOptionPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirstOptionPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

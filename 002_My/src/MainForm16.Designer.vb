<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm16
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm16))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.FolderButton = New System.Windows.Forms.Button()
        Me.FolderTextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox0 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.FirstOptionIcon = New System.Windows.Forms.PictureBox()
        Me.SecondOptionIcon = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.ContentTextBox = New System.Windows.Forms.TextBox()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.FilePathTextBox = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.MainPanel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.FirstOptionIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondOptionIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'HeaderLabel
        '
        Me.HeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.HeaderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.HeaderLabel.Location = New System.Drawing.Point(4, 9)
        Me.HeaderLabel.Name = "RightToLeftLabel"
        Me.HeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLabel.Size = New System.Drawing.Size(552, 21)
        Me.HeaderLabel.TabIndex = 11
        Me.HeaderLabel.Text = "Right To Left"
        '
        'ContentPanel
        '
        Me.ContentPanel.Location = New System.Drawing.Point(12, 33)
        Me.ContentPanel.Name = "Panel2"
        Me.ContentPanel.Size = New System.Drawing.Size(750, 430)
        Me.ContentPanel.TabIndex = 12
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.Button6)
        Me.MainPanel.Controls.Add(Me.Label16)
        Me.MainPanel.Controls.Add(Me.Button4)
        Me.MainPanel.Controls.Add(Me.Label11)
        Me.MainPanel.Controls.Add(Me.Label9)
        Me.MainPanel.Controls.Add(Me.Label17)
        Me.MainPanel.Controls.Add(Me.FolderButton)
        Me.MainPanel.Controls.Add(Me.FolderTextBox)
        Me.MainPanel.Controls.Add(Me.Label7)
        Me.MainPanel.Controls.Add(Me.Label4)
        Me.MainPanel.Controls.Add(Me.Label2)
        Me.MainPanel.Controls.Add(Me.Button3)
        Me.MainPanel.Controls.Add(Me.TextBox1)
        Me.MainPanel.Controls.Add(Me.Button2)
        Me.MainPanel.Controls.Add(Me.TextBox0)
        Me.MainPanel.Controls.Add(Me.GroupBox1)
        Me.MainPanel.Controls.Add(Me.ContentTextBox)
        Me.MainPanel.Controls.Add(Me.BrowseButton)
        Me.MainPanel.Controls.Add(Me.FilePathTextBox)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = "Panel1"
        Me.MainPanel.Size = New System.Drawing.Size(783, 565)
        Me.MainPanel.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(74, 55)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 13)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "Language"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(574, 520)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(110, 33)
        Me.Button4.TabIndex = 40
        Me.Button4.Text = "Cancel"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(22, 90)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 17)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Output"
        Me.Label11.UseCompatibleTextRendering = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(28, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 17)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Outline"
        Me.Label9.UseCompatibleTextRendering = True
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 427)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 13)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "Open Folder"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FolderButton
        '
        Me.FolderButton.Location = New System.Drawing.Point(574, 423)
        Me.FolderButton.Name = "Button1"
        Me.FolderButton.Size = New System.Drawing.Size(110, 22)
        Me.FolderButton.TabIndex = 36
        Me.FolderButton.Text = "Select"
        Me.FolderButton.UseVisualStyleBackColor = True
        '
        'FolderTextBox
        '
        Me.FolderTextBox.Enabled = False
        Me.FolderTextBox.Location = New System.Drawing.Point(77, 423)
        Me.FolderTextBox.Name = "TextBox2"
        Me.FolderTextBox.Size = New System.Drawing.Size(462, 20)
        Me.FolderTextBox.TabIndex = 35
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(74, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Language"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(31, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Source"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(74, 378)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(177, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Directory Name (max 25 characters)"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(574, 486)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 33)
        Me.Button3.TabIndex = 29
        Me.Button3.Text = "OK"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(77, 394)
        Me.TextBox1.MaxLength = 25
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(240, 20)
        Me.TextBox1.TabIndex = 27
        Me.TextBox1.Text = "Name"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(574, 453)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(110, 33)
        Me.Button2.TabIndex = 28
        Me.Button2.Text = "Add to Processing"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox0
        '
        Me.TextBox0.AutoSize = True
        Me.TextBox0.ForeColor = System.Drawing.Color.Red
        Me.TextBox0.Location = New System.Drawing.Point(324, 400)
        Me.TextBox0.Name = "TextBox0"
        Me.TextBox0.Size = New System.Drawing.Size(98, 13)
        Me.TextBox0.TabIndex = 32
        Me.TextBox0.Text = "Species to install"
        Me.TextBox0.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.FirstOptionIcon)
        Me.GroupBox1.Controls.Add(Me.SecondOptionIcon)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Location = New System.Drawing.Point(77, 449)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(462, 104)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Corpus (Zh)"
        '
        'FirstOptionIcon
        '
        Me.FirstOptionIcon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FirstOptionIcon.Image = CType(Resources2.ResourceBitmap60(), System.Drawing.Image)
        Me.FirstOptionIcon.Location = New System.Drawing.Point(155, 26)
        Me.FirstOptionIcon.Name = "PictureBox4"
        Me.FirstOptionIcon.Size = New System.Drawing.Size(48, 32)
        Me.FirstOptionIcon.TabIndex = 29
        Me.FirstOptionIcon.TabStop = False
        '
        'SecondOptionIcon
        '
        Me.SecondOptionIcon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SecondOptionIcon.Image = CType(Resources2.ResourceBitmap12(), System.Drawing.Image)
        Me.SecondOptionIcon.Location = New System.Drawing.Point(20, 26)
        Me.SecondOptionIcon.Name = "PictureBox3"
        Me.SecondOptionIcon.Size = New System.Drawing.Size(48, 32)
        Me.SecondOptionIcon.TabIndex = 28
        Me.SecondOptionIcon.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(227, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(210, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Chinese characters are not recognized"
        Me.Label5.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton2.Location = New System.Drawing.Point(137, 60)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(84, 31)
        Me.RadioButton2.TabIndex = 21
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Traditional"
        Me.RadioButton2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton4.Location = New System.Drawing.Point(4, 60)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(79, 31)
        Me.RadioButton4.TabIndex = 2
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Simplified"
        Me.RadioButton4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'ContentTextBox
        '
        Me.ContentTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.ContentTextBox.Location = New System.Drawing.Point(77, 73)
        Me.ContentTextBox.Multiline = True
        Me.ContentTextBox.Name = "TextBox4"
        Me.ContentTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ContentTextBox.Size = New System.Drawing.Size(607, 302)
        Me.ContentTextBox.TabIndex = 7
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(568, 9)
        Me.BrowseButton.Name = "Select"
        Me.BrowseButton.Size = New System.Drawing.Size(116, 22)
        Me.BrowseButton.TabIndex = 1
        Me.BrowseButton.Text = "Select"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'FilePathTextBox
        '
        Me.FilePathTextBox.Enabled = False
        Me.FilePathTextBox.Location = New System.Drawing.Point(77, 10)
        Me.FilePathTextBox.Name = "TextBox3"
        Me.FilePathTextBox.Size = New System.Drawing.Size(479, 20)
        Me.FilePathTextBox.TabIndex = 0
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.AddExtension = False
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "Microsoft Word '97 - '2003 (*.doc)|*.doc|Microsoft Word document 2007 (*.docx)|*." &
    "docx|Rich Text Format (*.rtf)|*.rtf|Portable Document Format (*.pdf)|*.pdf|All f" &
    "iles|*.*"
        Me.OpenFileDialog1.Multiselect = True
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(647, 32)
        Me.Button6.Name = "Button6"
        Me.Button6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button6.Size = New System.Drawing.Size(37, 37)
        Me.Button6.TabIndex = 89
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button6.UseVisualStyleBackColor = False
        '
        'MainForm16
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(783, 565)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MainForm16"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selezione fonte testuale"
        Me.TopMost = True
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.FirstOptionIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondOptionIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents FilePathTextBox As System.Windows.Forms.TextBox
    Private WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Public WithEvents ContentTextBox As System.Windows.Forms.TextBox
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Button3 As System.Windows.Forms.Button
    Private WithEvents TextBox1 As System.Windows.Forms.TextBox
    Private WithEvents Button2 As System.Windows.Forms.Button
    Private WithEvents TextBox0 As System.Windows.Forms.Label
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Private WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Private WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents FolderButton As System.Windows.Forms.Button
    Friend WithEvents FolderTextBox As System.Windows.Forms.TextBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Button4 As System.Windows.Forms.Button
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents FirstOptionIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SecondOptionIcon As System.Windows.Forms.PictureBox
    Public WithEvents Button6 As System.Windows.Forms.Button
End Class

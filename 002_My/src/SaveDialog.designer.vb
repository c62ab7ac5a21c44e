Partial Class SaveDialog
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaveDialog))
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.OptionCombo = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.lbl_group = New System.Windows.Forms.Label()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox_projectName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.FolderPathTextBox = New System.Windows.Forms.TextBox()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.HelpTooltip = New Nevron.UI.WinForm.Controls.NTooltip()
        Me.Button_edit = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadioButton1
        '
        Me.RadioButton1.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton1.Image = CType(resources.GetObject("RadioButton1.Image"), System.Drawing.Image)
        Me.RadioButton1.Location = New System.Drawing.Point(5, 21)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(74, 96)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "ITA"
        Me.RadioButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.OptionCombo)
        Me.GroupBox2.Controls.Add(Me.lbl_group)
        Me.GroupBox2.Controls.Add(Me.RadioButton4)
        Me.GroupBox2.Controls.Add(Me.RadioButton9)
        Me.GroupBox2.Controls.Add(Me.RadioButton8)
        Me.GroupBox2.Controls.Add(Me.RadioButton7)
        Me.GroupBox2.Controls.Add(Me.RadioButton6)
        Me.GroupBox2.Controls.Add(Me.RadioButton5)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 120)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(729, 124)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Languages and groups"
        '
        'OptionCombo
        '
        Me.OptionCombo.Enabled = False
        Me.OptionCombo.ListProperties.CheckBoxDataMember = String.Empty
        Me.OptionCombo.ListProperties.DataSource = Nothing
        Me.OptionCombo.ListProperties.DisplayMember = String.Empty
        Me.OptionCombo.Location = New System.Drawing.Point(506, 41)
        Me.OptionCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionCombo.Name = "NComboBox1_Group"
        Me.OptionCombo.Size = New System.Drawing.Size(195, 40)
        Me.OptionCombo.TabIndex = 28
        Me.OptionCombo.Text = "insert/select tag cloud name"
        '
        'lbl_group
        '
        Me.lbl_group.AutoSize = True
        Me.lbl_group.ForeColor = System.Drawing.Color.Red
        Me.lbl_group.Location = New System.Drawing.Point(168, 20)
        Me.lbl_group.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_group.Name = "lbl_group"
        Me.lbl_group.Size = New System.Drawing.Size(233, 17)
        Me.lbl_group.TabIndex = 27
        Me.lbl_group.Text = "Obligatory field: TAGS clouds name"
        Me.lbl_group.Visible = False
        '
        'RadioButton4
        '
        Me.RadioButton4.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton4.Image = CType(resources.GetObject("RadioButton4.Image"), System.Drawing.Image)
        Me.RadioButton4.Location = New System.Drawing.Point(509, 21)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(188, 96)
        Me.RadioButton4.TabIndex = 26
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "insert/select tags clouds name"
        Me.RadioButton4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        Me.RadioButton9.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton9.Image = CType(resources.GetObject("RadioButton9.Image"), System.Drawing.Image)
        Me.RadioButton9.Location = New System.Drawing.Point(411, 21)
        Me.RadioButton9.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(74, 96)
        Me.RadioButton9.TabIndex = 25
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "GRC"
        Me.RadioButton9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton8.Image = CType(resources.GetObject("RadioButton8.Image"), System.Drawing.Image)
        Me.RadioButton8.Location = New System.Drawing.Point(330, 21)
        Me.RadioButton8.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(74, 96)
        Me.RadioButton8.TabIndex = 24
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "RUS"
        Me.RadioButton8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton7.Image = CType(resources.GetObject("RadioButton7.Image"), System.Drawing.Image)
        Me.RadioButton7.Location = New System.Drawing.Point(249, 21)
        Me.RadioButton7.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(74, 96)
        Me.RadioButton7.TabIndex = 23
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "POR"
        Me.RadioButton7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton6.Image = CType(resources.GetObject("RadioButton6.Image"), System.Drawing.Image)
        Me.RadioButton6.Location = New System.Drawing.Point(168, 21)
        Me.RadioButton6.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(74, 96)
        Me.RadioButton6.TabIndex = 22
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "FRA"
        Me.RadioButton6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton5.Image = CType(resources.GetObject("RadioButton5.Image"), System.Drawing.Image)
        Me.RadioButton5.Location = New System.Drawing.Point(86, 21)
        Me.RadioButton5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(74, 96)
        Me.RadioButton5.TabIndex = 21
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "ENG"
        Me.RadioButton5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.Location = New System.Drawing.Point(15, 250)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(138, 28)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Save"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(578, 250)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(138, 28)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox_projectName
        '
        Me.TextBox_projectName.BackColor = System.Drawing.Color.White
        Me.TextBox_projectName.Location = New System.Drawing.Point(15, 40)
        Me.TextBox_projectName.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_projectName.MaxLength = 25
        Me.TextBox_projectName.Name = "TextBox_projectName"
        Me.TextBox_projectName.Size = New System.Drawing.Size(299, 22)
        Me.TextBox_projectName.TabIndex = 1
        Me.TextBox_projectName.Text = "PROJECT-NAME"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(235, 17)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Insert a meaningful label for the project"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(324, 48)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 17)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Label5"
        Me.Label5.Visible = False
        '
        'FolderPathTextBox
        '
        Me.FolderPathTextBox.Enabled = False
        Me.FolderPathTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FolderPathTextBox.Location = New System.Drawing.Point(15, 85)
        Me.FolderPathTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.FolderPathTextBox.Name = "txt_experiment"
        Me.FolderPathTextBox.Size = New System.Drawing.Size(552, 22)
        Me.FolderPathTextBox.TabIndex = 36
        Me.FolderPathTextBox.Text = "experiment path name"
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(578, 82)
        Me.BrowseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.BrowseButton.Name = "Button3"
        Me.BrowseButton.Size = New System.Drawing.Size(138, 28)
        Me.BrowseButton.TabIndex = 37
        Me.BrowseButton.Text = "Select a folder..."
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 66)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 17)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "experiment path name"
        '
        'HelpTooltip
        '
        Me.HelpTooltip.Content.AutoSizeMask = CType(3, Nevron.UI.AutoSizeMask)
        Me.HelpTooltip.Content.Image = Resources2.ResourceBitmap54
        Me.HelpTooltip.Content.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpTooltip.Content.ImageSize = New Nevron.GraphicsCore.NSize(50.0!, 50.0!)
        Me.HelpTooltip.Content.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.HelpTooltip.Content.TreatAsOneEntity = False
        Me.HelpTooltip.Heading.AutoSizeMask = CType(3, Nevron.UI.AutoSizeMask)
        Me.HelpTooltip.Heading.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.HelpTooltip.Heading.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.HelpTooltip.Heading.TreatAsOneEntity = False
        Me.HelpTooltip.HideDelay = 100
        Me.HelpTooltip.ShowDelay = 300
        '
        'Button_edit
        '
        Me.Button_edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button_edit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_edit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_edit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_edit.Image = CType(resources.GetObject("Button_edit.Image"), System.Drawing.Image)
        Me.Button_edit.Location = New System.Drawing.Point(665, 28)
        Me.Button_edit.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_edit.Name = "Button_edit"
        Me.Button_edit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button_edit.Size = New System.Drawing.Size(49, 46)
        Me.Button_edit.TabIndex = 78
        Me.Button_edit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_edit.UseVisualStyleBackColor = False
        '
        'SaveDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(756, 319)
        Me.Controls.Add(Me.Button_edit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.FolderPathTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_projectName)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DLG_PROJECT_DATA_EDITOR"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Projects Data Editor"
        Me.TopMost = True
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents RadioButton1 As RadioButton
    Private WithEvents GroupBox2 As GroupBox
    Private WithEvents RadioButton4 As RadioButton
    Private WithEvents RadioButton9 As RadioButton
    Private WithEvents RadioButton8 As RadioButton
    Private WithEvents RadioButton7 As RadioButton
    Private WithEvents RadioButton6 As RadioButton
    Private WithEvents RadioButton5 As RadioButton
    Private WithEvents Button1 As Button
    Private WithEvents Button2 As Button
    Private WithEvents TextBox_projectName As TextBox
    Private WithEvents Label2 As Label
    Private WithEvents Label5 As Label
    Private WithEvents lbl_group As Label
    Friend WithEvents OptionCombo As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents FolderPathTextBox As TextBox
    Friend WithEvents BrowseButton As Button
    Private WithEvents Label3 As Label
    Friend WithEvents HelpTooltip As Nevron.UI.WinForm.Controls.NTooltip
    Public WithEvents Button_edit As Button
End Class

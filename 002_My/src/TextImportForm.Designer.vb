Partial Class TextImportForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TextImportForm))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.btnconferma = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TxtUrl = New System.Windows.Forms.TextBox()
        Me.btnPaste = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCopyFromUrl = New System.Windows.Forms.Button()
        Me.btnClearText = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainGroupBox = New System.Windows.Forms.GroupBox()
        Me.NarrowPanel = New System.Windows.Forms.Panel()
        Me.WidePanel = New System.Windows.Forms.Panel()
        Me.lblnewrw = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(31, 174)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(244, 39)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Select a text file"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(31, 72)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(244, 39)
        Me.Button3.TabIndex = 14
        Me.Button3.Text = "Paste from Clipboard"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(31, 20)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(186, 39)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Paste ..."
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.ComboBox1.Location = New System.Drawing.Point(220, 20)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(54, 37)
        Me.ComboBox1.TabIndex = 16
        Me.ComboBox1.Visible = False
        '
        'btnconferma
        '
        Me.btnconferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnconferma.Location = New System.Drawing.Point(31, 344)
        Me.btnconferma.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnconferma.Name = "btnconferma"
        Me.btnconferma.Size = New System.Drawing.Size(91, 36)
        Me.btnconferma.TabIndex = 17
        Me.btnconferma.Text = "Confirm"
        Me.btnconferma.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.AddExtension = False
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "File just text (*.txt,*.rtf)|*.txt;*.rtf|All files (*.*)|*.*"
        Me.OpenFileDialog1.Multiselect = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(806, 68)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'TxtUrl
        '
        Me.TxtUrl.Location = New System.Drawing.Point(344, 75)
        Me.TxtUrl.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtUrl.Multiline = True
        Me.TxtUrl.Name = "TxtUrl"
        Me.TxtUrl.Size = New System.Drawing.Size(312, 35)
        Me.TxtUrl.TabIndex = 19
        '
        'btnPaste
        '
        Me.btnPaste.Enabled = False
        Me.btnPaste.Image = CType(resources.GetObject("btnPaste.Image"), System.Drawing.Image)
        Me.btnPaste.Location = New System.Drawing.Point(725, 75)
        Me.btnPaste.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(55, 39)
        Me.btnPaste.TabIndex = 20
        Me.btnPaste.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(340, 55)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(211, 17)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Paste text into from clipboard"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Enabled = False
        Me.RichTextBox1.Location = New System.Drawing.Point(344, 138)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RichTextBox1.Multiline = True
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.RichTextBox1.Size = New System.Drawing.Size(435, 198)
        Me.RichTextBox1.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(340, 118)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 17)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Text to add in variable:"
        '
        'btnCopyFromUrl
        '
        Me.btnCopyFromUrl.Enabled = False
        Me.btnCopyFromUrl.Image = CType(resources.GetObject("btnCopyFromUrl.Image"), System.Drawing.Image)
        Me.btnCopyFromUrl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCopyFromUrl.Location = New System.Drawing.Point(550, 344)
        Me.btnCopyFromUrl.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCopyFromUrl.Name = "btnCopyFromUrl"
        Me.btnCopyFromUrl.Size = New System.Drawing.Size(91, 36)
        Me.btnCopyFromUrl.TabIndex = 24
        Me.btnCopyFromUrl.Text = "   Paste"
        Me.btnCopyFromUrl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCopyFromUrl.UseVisualStyleBackColor = True
        '
        'btnClearText
        '
        Me.btnClearText.Enabled = False
        Me.btnClearText.Image = CType(resources.GetObject("btnClearText.Image"), System.Drawing.Image)
        Me.btnClearText.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClearText.Location = New System.Drawing.Point(689, 344)
        Me.btnClearText.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnClearText.Name = "btnClearText"
        Me.btnClearText.Size = New System.Drawing.Size(91, 36)
        Me.btnClearText.TabIndex = 25
        Me.btnClearText.Text = "   Clear"
        Me.btnClearText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClearText.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(664, 75)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(54, 39)
        Me.btnDelete.TabIndex = 26
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'MainGroupBox
        '
        Me.MainGroupBox.Controls.Add(Me.NarrowPanel)
        Me.MainGroupBox.Controls.Add(Me.WidePanel)
        Me.MainGroupBox.Controls.Add(Me.lblnewrw)
        Me.MainGroupBox.Controls.Add(Me.btnDelete)
        Me.MainGroupBox.Controls.Add(Me.btnClearText)
        Me.MainGroupBox.Controls.Add(Me.btnCopyFromUrl)
        Me.MainGroupBox.Controls.Add(Me.Label2)
        Me.MainGroupBox.Controls.Add(Me.RichTextBox1)
        Me.MainGroupBox.Controls.Add(Me.Label1)
        Me.MainGroupBox.Controls.Add(Me.btnPaste)
        Me.MainGroupBox.Controls.Add(Me.TxtUrl)
        Me.MainGroupBox.Controls.Add(Me.btnconferma)
        Me.MainGroupBox.Controls.Add(Me.ComboBox1)
        Me.MainGroupBox.Controls.Add(Me.Button2)
        Me.MainGroupBox.Controls.Add(Me.Button3)
        Me.MainGroupBox.Controls.Add(Me.Button1)
        Me.MainGroupBox.Location = New System.Drawing.Point(0, 32)
        Me.MainGroupBox.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MainGroupBox.Name = "GroupBox1"
        Me.MainGroupBox.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MainGroupBox.Size = New System.Drawing.Size(795, 390)
        Me.MainGroupBox.TabIndex = 27
        Me.MainGroupBox.TabStop = False
        '
        'NarrowPanel
        '
        Me.NarrowPanel.Location = New System.Drawing.Point(0, 354)
        Me.NarrowPanel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.NarrowPanel.Name = "Panel2"
        Me.NarrowPanel.Size = New System.Drawing.Size(312, 12)
        Me.NarrowPanel.TabIndex = 29
        Me.NarrowPanel.Visible = False
        '
        'WidePanel
        '
        Me.WidePanel.Location = New System.Drawing.Point(0, 374)
        Me.WidePanel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.WidePanel.Name = "Panel1"
        Me.WidePanel.Size = New System.Drawing.Size(812, 12)
        Me.WidePanel.TabIndex = 28
        Me.WidePanel.Visible = False
        '
        'lblnewrw
        '
        Me.lblnewrw.AutoSize = True
        Me.lblnewrw.Location = New System.Drawing.Point(45, 118)
        Me.lblnewrw.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblnewrw.Name = "lblnewrw"
        Me.lblnewrw.Size = New System.Drawing.Size(220, 17)
        Me.lblnewrw.TabIndex = 27
        Me.lblnewrw.Text = "Do you want to add another row?"
        '
        'TextImportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(806, 428)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.MainGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_UpdatingVariable_from_Clipboard_or_File"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Variable - Edit"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainGroupBox.ResumeLayout(False)
        Me.MainGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents Button1 As Button
    Private WithEvents Button3 As Button
    Private WithEvents Button2 As Button
    Private WithEvents ComboBox1 As ComboBox
    Private WithEvents btnconferma As Button
    Private WithEvents OpenFileDialog1 As OpenFileDialog
    Private WithEvents PictureBox1 As PictureBox
    Private WithEvents TxtUrl As TextBox
    Private WithEvents btnPaste As Button
    Private WithEvents Label1 As Label
    Private WithEvents RichTextBox1 As TextBox
    Private WithEvents Label2 As Label
    Private WithEvents btnCopyFromUrl As Button
    Private WithEvents btnClearText As Button
    Private WithEvents btnDelete As Button
    Private WithEvents ToolTip1 As ToolTip
    Friend WithEvents MainGroupBox As GroupBox
    Private WithEvents lblnewrw As Label
    Friend WithEvents WidePanel As Panel
    Friend WithEvents NarrowPanel As Panel
End Class

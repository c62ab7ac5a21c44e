<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemSelectionForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemSelectionForm))
        Me.NotesBox = New System.Windows.Forms.TextBox()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.HelpTopicButton = New System.Windows.Forms.Button()
        Me.RightListView = New System.Windows.Forms.ListView()
        Me.LeftListView = New System.Windows.Forms.ListView()
        Me.RedListBox = New System.Windows.Forms.ListBox()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.BlueListBox = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        'NotesBox
        Me.NotesBox.AcceptsReturn = True
        Me.NotesBox.BackColor = System.Drawing.SystemColors.Control
        Me.NotesBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NotesBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.NotesBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.NotesBox.Location = New System.Drawing.Point(12, 248)
        Me.NotesBox.MaxLength = 0
        Me.NotesBox.Multiline = True
        Me.NotesBox.Name = "txt_appoggio"
        Me.NotesBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NotesBox.Size = New System.Drawing.Size(201, 59)
        Me.NotesBox.TabIndex = 13
        Me.NotesBox.Text = "Parola"
        Me.NotesBox.Visible = False
        'ConfirmButton
        Me.ConfirmButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.ConfirmButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConfirmButton.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfirmButton.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.ConfirmButton.Location = New System.Drawing.Point(408, 248)
        Me.ConfirmButton.Name = "btnOk"
        Me.ConfirmButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmButton.Size = New System.Drawing.Size(38, 37)
        Me.ConfirmButton.TabIndex = 12
        Me.ConfirmButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ConfirmButton.UseVisualStyleBackColor = False
        'CancelButton
        Me.CancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject("btn_help.Image"), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(245, 248)
        Me.CancelButton.Name = "btn_help"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(37, 37)
        Me.CancelButton.TabIndex = 10
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancelButton.UseVisualStyleBackColor = False
        'HelpTopicButton
        Me.HelpTopicButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.HelpTopicButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpTopicButton.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpTopicButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpTopicButton.Image = CType(resources.GetObject("btn_cross.Image"), System.Drawing.Image)
        Me.HelpTopicButton.Location = New System.Drawing.Point(329, 248)
        Me.HelpTopicButton.Name = "btn_cross"
        Me.HelpTopicButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpTopicButton.Size = New System.Drawing.Size(37, 37)
        Me.HelpTopicButton.TabIndex = 9
        Me.HelpTopicButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HelpTopicButton.UseVisualStyleBackColor = False
        'RightListView
        Me.RightListView.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.RightListView.BackColor = System.Drawing.SystemColors.Window
        Me.RightListView.CheckBoxes = True
        Me.RightListView.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RightListView.FullRowSelect = True
        Me.RightListView.GridLines = True
        Me.RightListView.LabelEdit = True
        Me.RightListView.Location = New System.Drawing.Point(245, 6)
        Me.RightListView.MultiSelect = False
        Me.RightListView.Name = "ListView1"
        Me.RightListView.Size = New System.Drawing.Size(201, 236)
        Me.RightListView.TabIndex = 17
        Me.RightListView.UseCompatibleStateImageBehavior = False
        Me.RightListView.View = System.Windows.Forms.View.List
        'LeftListView
        Me.LeftListView.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.LeftListView.BackColor = System.Drawing.SystemColors.Window
        Me.LeftListView.CheckBoxes = True
        Me.LeftListView.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LeftListView.FullRowSelect = True
        Me.LeftListView.GridLines = True
        Me.LeftListView.LabelEdit = True
        Me.LeftListView.Location = New System.Drawing.Point(12, 6)
        Me.LeftListView.MultiSelect = False
        Me.LeftListView.Name = "ListView2"
        Me.LeftListView.Size = New System.Drawing.Size(201, 236)
        Me.LeftListView.TabIndex = 19
        Me.LeftListView.UseCompatibleStateImageBehavior = False
        Me.LeftListView.View = System.Windows.Forms.View.List
        'RedListBox
        Me.RedListBox.BackColor = System.Drawing.Color.White
        Me.RedListBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.RedListBox.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RedListBox.ForeColor = System.Drawing.Color.Red
        Me.RedListBox.ItemHeight = 16
        Me.RedListBox.Location = New System.Drawing.Point(253, 258)
        Me.RedListBox.Name = "ListBox1"
        Me.RedListBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RedListBox.Size = New System.Drawing.Size(193, 36)
        Me.RedListBox.Sorted = True
        Me.RedListBox.TabIndex = 20
        Me.RedListBox.Visible = False
        'BlueListBox
        Me.BlueListBox.BackColor = System.Drawing.Color.White
        Me.BlueListBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.BlueListBox.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BlueListBox.ForeColor = System.Drawing.Color.Blue
        Me.BlueListBox.ItemHeight = 16
        Me.BlueListBox.Location = New System.Drawing.Point(20, 258)
        Me.BlueListBox.Name = "ListBox2"
        Me.BlueListBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BlueListBox.Size = New System.Drawing.Size(193, 36)
        Me.BlueListBox.Sorted = True
        Me.BlueListBox.TabIndex = 21
        Me.BlueListBox.Visible = False
        'ItemSelectionForm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(487, 315)
        Me.Controls.Add(Me.BlueListBox)
        Me.Controls.Add(Me.RedListBox)
        Me.Controls.Add(Me.LeftListView)
        Me.Controls.Add(Me.NotesBox)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.HelpTopicButton)
        Me.Controls.Add(Me.RightListView)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(493, 344)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(493, 344)
        Me.Name = "cd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Keywords hierarchy"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents NotesBox As System.Windows.Forms.TextBox
    Public WithEvents ConfirmButton As System.Windows.Forms.Button
    Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents HelpTopicButton As System.Windows.Forms.Button
    Public WithEvents RightListView As System.Windows.Forms.ListView
    Public WithEvents LeftListView As System.Windows.Forms.ListView
    Public WithEvents RedListBox As System.Windows.Forms.ListBox
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Public WithEvents BlueListBox As System.Windows.Forms.ListBox
End Class

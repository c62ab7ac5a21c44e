<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm2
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm2))
        Me.ResultList = New System.Windows.Forms.ListView()
        Me.HiddenIconOne = New System.Windows.Forms.PictureBox()
        Me.HiddenIconTwo = New System.Windows.Forms.PictureBox()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.HintProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.AddButton = New System.Windows.Forms.Button()
        Me.ModifyButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.SelectedList = New System.Windows.Forms.ListBox()
        Me.ColorPicker = New System.Windows.Forms.ColorDialog()
        Me.FileOpener = New System.Windows.Forms.OpenFileDialog()
        Me.FontChooser = New System.Windows.Forms.FontDialog()
        Me.FileSaver = New System.Windows.Forms.SaveFileDialog()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.PrintDialog = New System.Windows.Forms.PrintDialog()
        Me.LoadButton = New System.Windows.Forms.Button()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.EntryInput = New System.Windows.Forms.TextBox()
        Me.AddEntryButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.IndexPicker = New System.Windows.Forms.NumericUpDown()
        Me.OkButton = New System.Windows.Forms.Button()
        CType(Me.HiddenIconOne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HiddenIconTwo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OptionsGroup.SuspendLayout()
        CType(Me.IndexPicker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ResultList
        '
        Me.ResultList.AllowColumnReorder = True
        Me.ResultList.AutoArrange = False
        Me.ResultList.BackColor = System.Drawing.SystemColors.Window
        Me.ResultList.CheckBoxes = True
        Me.ResultList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ResultList.GridLines = True
        Me.ResultList.LabelWrap = False
        Me.ResultList.Location = New System.Drawing.Point(12, 49)
        Me.ResultList.MultiSelect = False
        Me.ResultList.Name = "ListView1"
        Me.ResultList.Size = New System.Drawing.Size(330, 431)
        Me.ResultList.TabIndex = 71
        Me.ResultList.UseCompatibleStateImageBehavior = False
        Me.ResultList.View = System.Windows.Forms.View.Details
        '
        'HiddenIconOne
        '
        Me.HiddenIconOne.Cursor = System.Windows.Forms.Cursors.Default
        Me.HiddenIconOne.Image = CType(resources.GetObject("PictureBox_Up.Image"), System.Drawing.Image)
        Me.HiddenIconOne.Location = New System.Drawing.Point(348, 285)
        Me.HiddenIconOne.Name = "PictureBox_Up"
        Me.HiddenIconOne.Size = New System.Drawing.Size(56, 22)
        Me.HiddenIconOne.TabIndex = 78
        Me.HiddenIconOne.TabStop = False
        Me.HiddenIconOne.Visible = False
        '
        'HiddenIconTwo
        '
        Me.HiddenIconTwo.Cursor = System.Windows.Forms.Cursors.Default
        Me.HiddenIconTwo.Image = CType(resources.GetObject("PictureBox_Down.Image"), System.Drawing.Image)
        Me.HiddenIconTwo.Location = New System.Drawing.Point(348, 101)
        Me.HiddenIconTwo.Name = "PictureBox_Down"
        Me.HiddenIconTwo.Size = New System.Drawing.Size(56, 22)
        Me.HiddenIconTwo.TabIndex = 79
        Me.HiddenIconTwo.TabStop = False
        Me.HiddenIconTwo.Visible = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject("Button_Select_None.Image"), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(517, 506)
        Me.CancelButton.Name = "Button_Select_None"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(37, 37)
        Me.CancelButton.TabIndex = 65
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'AddButton
        '
        Me.AddButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddButton.Image = CType(Resources2.ResourceBitmap20, System.Drawing.Image)
        Me.AddButton.Location = New System.Drawing.Point(414, 506)
        Me.AddButton.Name = "Button_Save"
        Me.AddButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddButton.Size = New System.Drawing.Size(37, 37)
        Me.AddButton.TabIndex = 74
        Me.AddButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HintProvider.SetToolTip(Me.AddButton, "What is SAVE ?")
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'ModifyButton
        '
        Me.ModifyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.ModifyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ModifyButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModifyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModifyButton.Image = CType(resources.GetObject("Button_Modify.Image"), System.Drawing.Image)
        Me.ModifyButton.Location = New System.Drawing.Point(465, 506)
        Me.ModifyButton.Name = "Button_Modify"
        Me.ModifyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModifyButton.Size = New System.Drawing.Size(37, 37)
        Me.ModifyButton.TabIndex = 72
        Me.ModifyButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HintProvider.SetToolTip(Me.ModifyButton, "What is MODIFY ?")
        Me.ModifyButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Image = CType(resources.GetObject("Button_Add.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(569, 506)
        Me.HelpButton.Name = "Button_Add"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(37, 37)
        Me.HelpButton.TabIndex = 66
        Me.HelpButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HintProvider.SetToolTip(Me.HelpButton, "What is ADD ?")
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'SelectedList
        '
        Me.SelectedList.BackColor = System.Drawing.Color.White
        Me.SelectedList.Cursor = System.Windows.Forms.Cursors.Default
        Me.SelectedList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectedList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SelectedList.ItemHeight = 16
        Me.SelectedList.Location = New System.Drawing.Point(413, 49)
        Me.SelectedList.Name = "ListBox_Right"
        Me.SelectedList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SelectedList.Size = New System.Drawing.Size(193, 388)
        Me.SelectedList.Sorted = True
        Me.SelectedList.TabIndex = 61
        Me.HintProvider.SetToolTip(Me.SelectedList, "Right click to delete")
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Black
        Me.TitleLabel.Location = New System.Drawing.Point(412, 29)
        Me.TitleLabel.Name = "Label_right"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(133, 17)
        Me.TitleLabel.TabIndex = 63
        Me.TitleLabel.Text = "ORIGINAL LINES"
        '
        'HintLabel
        '
        Me.HintLabel.BackColor = System.Drawing.Color.Transparent
        Me.HintLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HintLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.HintLabel.ForeColor = System.Drawing.Color.Black
        Me.HintLabel.Location = New System.Drawing.Point(12, 9)
        Me.HintLabel.Name = "Label1"
        Me.HintLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HintLabel.Size = New System.Drawing.Size(595, 15)
        Me.HintLabel.TabIndex = 62
        Me.HintLabel.Text = "Title"
        Me.HintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HintLabel.Visible = False
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.SystemColors.Control
        Me.ClearButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClearButton.Location = New System.Drawing.Point(413, 462)
        Me.ClearButton.Name = "Button_Open_File2"
        Me.ClearButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ClearButton.Size = New System.Drawing.Size(193, 20)
        Me.ClearButton.TabIndex = 77
        Me.ClearButton.Text = "Open a LIST OF LINES"
        Me.ClearButton.UseVisualStyleBackColor = False
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.SystemColors.Control
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResetButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResetButton.Location = New System.Drawing.Point(414, 441)
        Me.ResetButton.Name = "Button_Open_File1"
        Me.ResetButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResetButton.Size = New System.Drawing.Size(193, 20)
        Me.ResetButton.TabIndex = 76
        Me.ResetButton.Text = "Open an ONLY-WORDS list"
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'PrintDialog
        '
        '
        'LoadButton
        '
        Me.LoadButton.BackColor = System.Drawing.SystemColors.Control
        Me.LoadButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.LoadButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoadButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LoadButton.Location = New System.Drawing.Point(413, 483)
        Me.LoadButton.Name = "Button_Find"
        Me.LoadButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LoadButton.Size = New System.Drawing.Size(193, 20)
        Me.LoadButton.TabIndex = 75
        Me.LoadButton.Text = "FIND"
        Me.LoadButton.UseVisualStyleBackColor = False
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Controls.Add(Me.EntryInput)
        Me.OptionsGroup.Controls.Add(Me.AddEntryButton)
        Me.OptionsGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.OptionsGroup.Location = New System.Drawing.Point(12, 488)
        Me.OptionsGroup.Name = "GroupBox2"
        Me.OptionsGroup.Size = New System.Drawing.Size(330, 55)
        Me.OptionsGroup.TabIndex = 80
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "Search Item"
        '
        'EntryInput
        '
        Me.EntryInput.Location = New System.Drawing.Point(8, 13)
        Me.EntryInput.Name = "TextBox_Find"
        Me.EntryInput.Size = New System.Drawing.Size(314, 18)
        Me.EntryInput.TabIndex = 77
        '
        'AddEntryButton
        '
        Me.AddEntryButton.BackColor = System.Drawing.SystemColors.Control
        Me.AddEntryButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddEntryButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddEntryButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddEntryButton.Location = New System.Drawing.Point(8, 32)
        Me.AddEntryButton.Name = "Button_print_list"
        Me.AddEntryButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddEntryButton.Size = New System.Drawing.Size(314, 20)
        Me.AddEntryButton.TabIndex = 76
        Me.AddEntryButton.Text = "Find Item"
        Me.AddEntryButton.UseVisualStyleBackColor = False
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.SystemColors.Control
        Me.DeleteButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteButton.Location = New System.Drawing.Point(12, 545)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteButton.Size = New System.Drawing.Size(273, 22)
        Me.DeleteButton.TabIndex = 81
        Me.DeleteButton.Text = ""
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Location = New System.Drawing.Point(12, 23)
        Me.CloseButton.Name = "Button_Cancel"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(301, 25)
        Me.CloseButton.TabIndex = 82
        Me.CloseButton.Text = "CLOSE"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'IndexPicker
        '
        Me.IndexPicker.Enabled = False
        Me.IndexPicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndexPicker.Location = New System.Drawing.Point(291, 546)
        Me.IndexPicker.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IndexPicker.Name = "Button_OK"
        Me.IndexPicker.Size = New System.Drawing.Size(50, 21)
        Me.IndexPicker.TabIndex = 83
        Me.IndexPicker.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.IndexPicker.Visible = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Image = CType(resources.GetObject("Button_TopList.Image"), System.Drawing.Image)
        Me.OkButton.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.OkButton.Location = New System.Drawing.Point(313, 21)
        Me.OkButton.Name = "Button_TopList"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(29, 29)
        Me.OkButton.TabIndex = 84
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'MainForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(619, 574)
        Me.ControlBox = False
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.IndexPicker)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.OptionsGroup)
        Me.Controls.Add(Me.ResultList)
        Me.Controls.Add(Me.HiddenIconOne)
        Me.Controls.Add(Me.HiddenIconTwo)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.ModifyButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.SelectedList)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.HintLabel)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.LoadButton)
        Me.Font = New System.Drawing.Font("Times New Roman", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Form__Condition_Sensitive_Processing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Discard Lines Containing or Not Containing Specific Strings"
        CType(Me.HiddenIconOne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HiddenIconTwo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        CType(Me.IndexPicker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ResultList As System.Windows.Forms.ListView
    Public WithEvents HiddenIconOne As System.Windows.Forms.PictureBox
    Public WithEvents HiddenIconTwo As System.Windows.Forms.PictureBox
    Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents HintProvider As System.Windows.Forms.ToolTip
    Public WithEvents AddButton As System.Windows.Forms.Button
    Public WithEvents ModifyButton As System.Windows.Forms.Button
    Public Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Public WithEvents SelectedList As System.Windows.Forms.ListBox
    Public WithEvents ColorPicker As System.Windows.Forms.ColorDialog
    Public WithEvents FileOpener As System.Windows.Forms.OpenFileDialog
    Public WithEvents FontChooser As System.Windows.Forms.FontDialog
    Public WithEvents FileSaver As System.Windows.Forms.SaveFileDialog
    Public WithEvents TitleLabel As System.Windows.Forms.Label
    Public WithEvents HintLabel As System.Windows.Forms.Label
    Public WithEvents ClearButton As System.Windows.Forms.Button
    Public WithEvents ResetButton As System.Windows.Forms.Button
    Public WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Public WithEvents LoadButton As System.Windows.Forms.Button
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Public WithEvents AddEntryButton As System.Windows.Forms.Button
    Friend WithEvents EntryInput As System.Windows.Forms.TextBox
    Public WithEvents DeleteButton As System.Windows.Forms.Button
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents IndexPicker As System.Windows.Forms.NumericUpDown
    Public WithEvents OkButton As System.Windows.Forms.Button
End Class

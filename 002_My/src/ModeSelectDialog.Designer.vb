<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ModeSelectDialog
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Public HelpToolTip As System.Windows.Forms.ToolTip
    Public WithEvents ConfirmButton As System.Windows.Forms.Button
    Public WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents HelpButton As System.Windows.Forms.Button
    Public WithEvents HiddenLabel As System.Windows.Forms.Label
    Friend WithEvents ValuePicker As System.Windows.Forms.NumericUpDown
    Public WithEvents TitleLabel As System.Windows.Forms.Label
    Public WithEvents InfoGroup As System.Windows.Forms.GroupBox
    Public WithEvents L_unticked As System.Windows.Forms.Label
    Public WithEvents NameLabel As System.Windows.Forms.Label
    Public WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents SecondNoteLabel As System.Windows.Forms.Label
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Forms
    'Può essere modificata in Progettazione Windows Forms.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.HiddenLabel = New System.Windows.Forms.Label()
        Me.ValuePicker = New System.Windows.Forms.NumericUpDown()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.InfoGroup = New System.Windows.Forms.GroupBox()
        Me.L_unticked = New System.Windows.Forms.Label()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SecondNoteLabel = New System.Windows.Forms.Label()
        CType(Me.ValuePicker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InfoGroup.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.SystemColors.Control
        Me.ConfirmButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConfirmButton.Font = New System.Drawing.Font("Ms Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfirmButton.Location = New System.Drawing.Point(13, 222)
        Me.ConfirmButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmButton.Size = New System.Drawing.Size(141, 30)
        Me.ConfirmButton.TabIndex = 1
        Me.ConfirmButton.Text = "CLOSE && REPEAT"
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Ms Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Location = New System.Drawing.Point(317, 222)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(141, 30)
        Me.CancelButton.TabIndex = 3
        Me.CancelButton.Text = "DONE"
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.SystemColors.Control
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Ms Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Location = New System.Drawing.Point(165, 222)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(4)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(141, 30)
        Me.HelpButton.TabIndex = 2
        Me.HelpButton.Text = "HELP..."
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'HiddenLabel
        '
        Me.HiddenLabel.BackColor = System.Drawing.Color.Transparent
        Me.HiddenLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HiddenLabel.Font = New System.Drawing.Font("Ms Sans Serif", 7.25!, System.Drawing.FontStyle.Bold)
        Me.HiddenLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HiddenLabel.Location = New System.Drawing.Point(413, 190)
        Me.HiddenLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HiddenLabel.Name = "HiddenLabel"
        Me.HiddenLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HiddenLabel.Size = New System.Drawing.Size(72, 22)
        Me.HiddenLabel.TabIndex = 1
        Me.HiddenLabel.Text = "Label101"
        Me.HiddenLabel.Visible = False
        '
        'ValuePicker
        '
        Me.ValuePicker.BackColor = System.Drawing.Color.AliceBlue
        Me.ValuePicker.Font = New System.Drawing.Font("Ms Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValuePicker.Location = New System.Drawing.Point(280, 184)
        Me.ValuePicker.Margin = New System.Windows.Forms.Padding(4)
        Me.ValuePicker.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValuePicker.Name = "ValuePicker"
        Me.ValuePicker.ReadOnly = True
        Me.ValuePicker.Size = New System.Drawing.Size(56, 24)
        Me.ValuePicker.TabIndex = 99
        Me.ValuePicker.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ValuePicker.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.SystemColors.Control
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Ms Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitleLabel.Location = New System.Drawing.Point(20, 186)
        Me.TitleLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(255, 21)
        Me.TitleLabel.TabIndex = 100
        Me.TitleLabel.Text = "SELECT THE THRESHOLD OF REPETITION:"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InfoGroup
        '
        Me.InfoGroup.BackColor = System.Drawing.SystemColors.Control
        Me.InfoGroup.Controls.Add(Me.L_unticked)
        Me.InfoGroup.Controls.Add(Me.NameLabel)
        Me.InfoGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.InfoGroup.Location = New System.Drawing.Point(13, 2)
        Me.InfoGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.InfoGroup.Name = "InfoGroup"
        Me.InfoGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.InfoGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InfoGroup.Size = New System.Drawing.Size(472, 79)
        Me.InfoGroup.TabIndex = 101
        Me.InfoGroup.TabStop = False
        '
        'L_unticked
        '
        Me.L_unticked.BackColor = System.Drawing.SystemColors.Control
        Me.L_unticked.Cursor = System.Windows.Forms.Cursors.Default
        Me.L_unticked.Font = New System.Drawing.Font("Ms Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.L_unticked.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.L_unticked.Location = New System.Drawing.Point(20, 45)
        Me.L_unticked.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.L_unticked.Name = "L_unticked"
        Me.L_unticked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.L_unticked.Size = New System.Drawing.Size(222, 21)
        Me.L_unticked.TabIndex = 15
        Me.L_unticked.Text = "Label75"
        '
        'NameLabel
        '
        Me.NameLabel.BackColor = System.Drawing.SystemColors.Control
        Me.NameLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.NameLabel.Font = New System.Drawing.Font("Ms Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NameLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NameLabel.Location = New System.Drawing.Point(20, 15)
        Me.NameLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NameLabel.Size = New System.Drawing.Size(273, 21)
        Me.NameLabel.TabIndex = 14
        Me.NameLabel.Text = "Label74"
        '
        'OptionsGroup
        '
        Me.OptionsGroup.BackColor = System.Drawing.SystemColors.Control
        Me.OptionsGroup.Controls.Add(Me.Label2)
        Me.OptionsGroup.Controls.Add(Me.SecondNoteLabel)
        Me.OptionsGroup.Font = New System.Drawing.Font("Ms Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.OptionsGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionsGroup.Location = New System.Drawing.Point(13, 89)
        Me.OptionsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup.Name = "OptionsGroup"
        Me.OptionsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.OptionsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionsGroup.Size = New System.Drawing.Size(472, 79)
        Me.OptionsGroup.TabIndex = 102
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "Threshold of repetition:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Ms Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(20, 51)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(448, 21)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "This is the threshold of repetition of the Identikit."
        '
        'SecondNoteLabel
        '
        Me.SecondNoteLabel.BackColor = System.Drawing.Color.Transparent
        Me.SecondNoteLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondNoteLabel.Font = New System.Drawing.Font("Ms Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SecondNoteLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondNoteLabel.Location = New System.Drawing.Point(20, 28)
        Me.SecondNoteLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SecondNoteLabel.Name = "SecondNoteLabel"
        Me.SecondNoteLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondNoteLabel.Size = New System.Drawing.Size(423, 21)
        Me.SecondNoteLabel.TabIndex = 1
        Me.SecondNoteLabel.Text = "If the words are equal to/more than this value, they will be considered as frequ" &
    "ent."
        '
        'ModeSelectDialog
        '
        Me.AcceptButton = Me.ConfirmButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(497, 275)
        Me.ControlBox = False
        Me.Controls.Add(Me.OptionsGroup)
        Me.Controls.Add(Me.InfoGroup)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.ValuePicker)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.HiddenLabel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ModeSelectDialog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GALLEFEN - THRESHOLD OF REPETITION"
        Me.TopMost = True
        CType(Me.ValuePicker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InfoGroup.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class

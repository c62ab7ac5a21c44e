<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChoiceDialog2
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
        Me.OkButton = New System.Windows.Forms.Button()
        Me.OptionFourRadio = New System.Windows.Forms.RadioButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OptionThreeRadio = New System.Windows.Forms.RadioButton()
        Me.OptionTwoRadio = New System.Windows.Forms.RadioButton()
        Me.OptionOneRadio = New System.Windows.Forms.RadioButton()
        Me.OptionFourLabel = New System.Windows.Forms.Label()
        Me.OptionThreeLabel = New System.Windows.Forms.Label()
        Me.OptionTwoLabel = New System.Windows.Forms.Label()
        Me.OptionOneLabel = New System.Windows.Forms.Label()
        Me.PromptLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.SystemColors.Control
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Location = New System.Drawing.Point(275, 71)
        Me.OkButton.Name = "OK_Button"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(113, 24)
        Me.OkButton.TabIndex = 20
        Me.OkButton.Text = "   OK   "
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'OptionFourRadio
        '
        Me.OptionFourRadio.BackColor = System.Drawing.SystemColors.Control
        Me.OptionFourRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionFourRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionFourRadio.Location = New System.Drawing.Point(222, 35)
        Me.OptionFourRadio.Name = "opt_8"
        Me.OptionFourRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionFourRadio.Size = New System.Drawing.Size(13, 13)
        Me.OptionFourRadio.TabIndex = 19
        Me.OptionFourRadio.TabStop = True
        Me.OptionFourRadio.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Location = New System.Drawing.Point(17, 71)
        Me.CancelButton.Name = "Cancel_Button"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(113, 24)
        Me.CancelButton.TabIndex = 21
        Me.CancelButton.Text = "   Cancel   "
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'OptionThreeRadio
        '
        Me.OptionThreeRadio.BackColor = System.Drawing.SystemColors.Control
        Me.OptionThreeRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionThreeRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionThreeRadio.Location = New System.Drawing.Point(155, 35)
        Me.OptionThreeRadio.Name = "opt_4"
        Me.OptionThreeRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionThreeRadio.Size = New System.Drawing.Size(13, 13)
        Me.OptionThreeRadio.TabIndex = 18
        Me.OptionThreeRadio.TabStop = True
        Me.OptionThreeRadio.UseVisualStyleBackColor = False
        '
        'OptionTwoRadio
        '
        Me.OptionTwoRadio.BackColor = System.Drawing.SystemColors.Control
        Me.OptionTwoRadio.Checked = True
        Me.OptionTwoRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionTwoRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionTwoRadio.Location = New System.Drawing.Point(88, 35)
        Me.OptionTwoRadio.Name = "opt_6"
        Me.OptionTwoRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionTwoRadio.Size = New System.Drawing.Size(13, 13)
        Me.OptionTwoRadio.TabIndex = 17
        Me.OptionTwoRadio.TabStop = True
        Me.OptionTwoRadio.UseVisualStyleBackColor = False
        '
        'OptionOneRadio
        '
        Me.OptionOneRadio.BackColor = System.Drawing.SystemColors.Control
        Me.OptionOneRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionOneRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionOneRadio.Location = New System.Drawing.Point(22, 35)
        Me.OptionOneRadio.Name = "opt_3"
        Me.OptionOneRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionOneRadio.Size = New System.Drawing.Size(13, 13)
        Me.OptionOneRadio.TabIndex = 16
        Me.OptionOneRadio.TabStop = True
        Me.OptionOneRadio.UseVisualStyleBackColor = False
        '
        'OptionFourLabel
        '
        Me.OptionFourLabel.BackColor = System.Drawing.Color.Transparent
        Me.OptionFourLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionFourLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionFourLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionFourLabel.Location = New System.Drawing.Point(239, 34)
        Me.OptionFourLabel.Name = "Label1"
        Me.OptionFourLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionFourLabel.Size = New System.Drawing.Size(33, 17)
        Me.OptionFourLabel.TabIndex = 15
        Me.OptionFourLabel.Text = "8"
        Me.OptionFourLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'OptionThreeLabel
        '
        Me.OptionThreeLabel.BackColor = System.Drawing.Color.Transparent
        Me.OptionThreeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionThreeLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionThreeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionThreeLabel.Location = New System.Drawing.Point(170, 34)
        Me.OptionThreeLabel.Name = "Label16"
        Me.OptionThreeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionThreeLabel.Size = New System.Drawing.Size(33, 17)
        Me.OptionThreeLabel.TabIndex = 14
        Me.OptionThreeLabel.Text = "4"
        Me.OptionThreeLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'OptionTwoLabel
        '
        Me.OptionTwoLabel.BackColor = System.Drawing.Color.Transparent
        Me.OptionTwoLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionTwoLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionTwoLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionTwoLabel.Location = New System.Drawing.Point(106, 34)
        Me.OptionTwoLabel.Name = "lab_4"
        Me.OptionTwoLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionTwoLabel.Size = New System.Drawing.Size(36, 17)
        Me.OptionTwoLabel.TabIndex = 13
        Me.OptionTwoLabel.Text = "6"
        Me.OptionTwoLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'OptionOneLabel
        '
        Me.OptionOneLabel.BackColor = System.Drawing.Color.Transparent
        Me.OptionOneLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionOneLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionOneLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionOneLabel.Location = New System.Drawing.Point(34, 34)
        Me.OptionOneLabel.Name = "lab_3"
        Me.OptionOneLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionOneLabel.Size = New System.Drawing.Size(33, 17)
        Me.OptionOneLabel.TabIndex = 12
        Me.OptionOneLabel.Text = "3"
        Me.OptionOneLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PromptLabel
        '
        Me.PromptLabel.BackColor = System.Drawing.Color.Transparent
        Me.PromptLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.PromptLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PromptLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PromptLabel.Location = New System.Drawing.Point(20, 6)
        Me.PromptLabel.Name = "lab_2"
        Me.PromptLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PromptLabel.Size = New System.Drawing.Size(369, 17)
        Me.PromptLabel.TabIndex = 11
        Me.PromptLabel.Text = "Write the number of variables/categories for the columns"
        Me.PromptLabel.Visible = False
        '
        'Form25
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(407, 100)
        Me.ControlBox = False
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.OptionFourRadio)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OptionThreeRadio)
        Me.Controls.Add(Me.OptionTwoRadio)
        Me.Controls.Add(Me.OptionOneRadio)
        Me.Controls.Add(Me.OptionFourLabel)
        Me.Controls.Add(Me.OptionThreeLabel)
        Me.Controls.Add(Me.OptionTwoLabel)
        Me.Controls.Add(Me.OptionOneLabel)
        Me.Controls.Add(Me.PromptLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form25"
        Me.Text = "Cross-tabulation"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents OptionFourRadio As System.Windows.Forms.RadioButton
    Public WithEvents ToolTip As System.Windows.Forms.ToolTip
    Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents OptionThreeRadio As System.Windows.Forms.RadioButton
    Public WithEvents OptionTwoRadio As System.Windows.Forms.RadioButton
    Public WithEvents OptionOneRadio As System.Windows.Forms.RadioButton
    Public WithEvents OptionFourLabel As System.Windows.Forms.Label
    Public WithEvents OptionThreeLabel As System.Windows.Forms.Label
    Public WithEvents OptionTwoLabel As System.Windows.Forms.Label
    Public WithEvents OptionOneLabel As System.Windows.Forms.Label
    Public WithEvents PromptLabel As System.Windows.Forms.Label
End Class

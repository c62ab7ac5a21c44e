<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChoiceDialog4
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Public WithEvents CountBox As System.Windows.Forms.ComboBox
    Public WithEvents PrimaryOption As System.Windows.Forms.RadioButton
    Public WithEvents SecondaryOption As System.Windows.Forms.RadioButton
    Public WithEvents ConfirmButton As System.Windows.Forms.Button
    Public WithEvents CancelDialogButton As System.Windows.Forms.Button
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChoiceDialog4))
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ConfirmButton = New System.Windows.Forms.Button
        Me.CancelDialogButton = New System.Windows.Forms.Button
        Me.CountBox = New System.Windows.Forms.ComboBox
        Me.PrimaryOption = New System.Windows.Forms.RadioButton
        Me.SecondaryOption = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ConfirmButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ConfirmButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfirmButton.Image = CType(resources.GetObject("CommandButton1.Image"), System.Drawing.Image)
        Me.ConfirmButton.Location = New System.Drawing.Point(475, 60)
        Me.ConfirmButton.Name = "CommandButton1"
        Me.ConfirmButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmButton.Size = New System.Drawing.Size(38, 37)
        Me.ConfirmButton.TabIndex = 61
        Me.ConfirmButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'CancelDialogButton
        '
        Me.CancelDialogButton.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelDialogButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelDialogButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelDialogButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelDialogButton.Image = CType(resources.GetObject("CommandButton2.Image"), System.Drawing.Image)
        Me.CancelDialogButton.Location = New System.Drawing.Point(475, 13)
        Me.CancelDialogButton.Name = "CommandButton2"
        Me.CancelDialogButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelDialogButton.Size = New System.Drawing.Size(37, 37)
        Me.CancelDialogButton.TabIndex = 60
        Me.CancelDialogButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancelDialogButton.UseVisualStyleBackColor = False
        '
        'CountBox
        '
        Me.CountBox.BackColor = System.Drawing.SystemColors.Window
        Me.CountBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.CountBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CountBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CountBox.Location = New System.Drawing.Point(414, 69)
        Me.CountBox.Name = "ComboBox1"
        Me.CountBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountBox.Size = New System.Drawing.Size(55, 21)
        Me.CountBox.TabIndex = 3
        Me.CountBox.Visible = False
        '
        'PrimaryOption
        '
        Me.PrimaryOption.AutoSize = True
        Me.PrimaryOption.BackColor = System.Drawing.SystemColors.Control
        Me.PrimaryOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrimaryOption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryOption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PrimaryOption.Location = New System.Drawing.Point(22, 30)
        Me.PrimaryOption.Name = "Option1"
        Me.PrimaryOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryOption.Size = New System.Drawing.Size(82, 18)
        Me.PrimaryOption.TabIndex = 10
        Me.PrimaryOption.Text = "Option1"
        Me.PrimaryOption.UseVisualStyleBackColor = False
        '
        'SecondaryOption
        '
        Me.SecondaryOption.AutoSize = True
        Me.SecondaryOption.BackColor = System.Drawing.SystemColors.Control
        Me.SecondaryOption.Checked = True
        Me.SecondaryOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondaryOption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryOption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SecondaryOption.Location = New System.Drawing.Point(22, 73)
        Me.SecondaryOption.Name = "Option2"
        Me.SecondaryOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryOption.Size = New System.Drawing.Size(82, 18)
        Me.SecondaryOption.TabIndex = 11
        Me.SecondaryOption.TabStop = True
        Me.SecondaryOption.Text = "Option1"
        Me.SecondaryOption.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(536, 126)
        Me.ControlBox = False
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.CancelDialogButton)
        Me.Controls.Add(Me.SecondaryOption)
        Me.Controls.Add(Me.PrimaryOption)
        Me.Controls.Add(Me.CountBox)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "."
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsDialog3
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsDialog3))
        Me.ToolTipControl = New System.Windows.Forms.ToolTip(Me.components)
        Me.OkButton = New System.Windows.Forms.Button()
        Me.ExtraButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OptionGroup = New System.Windows.Forms.GroupBox()
        Me.FirstOptionRadio = New System.Windows.Forms.RadioButton()
        Me.SecondOptionRadio = New System.Windows.Forms.RadioButton()
        Me.FilterGroup = New System.Windows.Forms.GroupBox()
        Me.SecondaryLabel = New System.Windows.Forms.Label()
        Me.PrimaryLabel = New System.Windows.Forms.Label()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.SecondaryComboBox = New System.Windows.Forms.ComboBox()
        Me.PrimaryComboBox = New System.Windows.Forms.ComboBox()
        Me.AllItemsRadio = New System.Windows.Forms.RadioButton()
        Me.SpecificItemRadio = New System.Windows.Forms.RadioButton()
        Me.ContentGroup = New System.Windows.Forms.GroupBox()
        Me.OptionGroup.SuspendLayout()
        Me.FilterGroup.SuspendLayout()
        Me.ContentGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTipControl
        '
        Me.ToolTipControl.BackColor = System.Drawing.Color.LightSteelBlue
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.OkButton.Location = New System.Drawing.Point(396, 183)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(38, 37)
        Me.OkButton.TabIndex = 59
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipControl.SetToolTip(Me.OkButton, "About selected language/morhology")
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'ExtraButton
        '
        Me.ExtraButton.BackColor = System.Drawing.Color.AliceBlue
        Me.ExtraButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExtraButton.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtraButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExtraButton.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.ExtraButton.Location = New System.Drawing.Point(396, 83)
        Me.ExtraButton.Name = "ExtraButton"
        Me.ExtraButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtraButton.Size = New System.Drawing.Size(37, 37)
        Me.ExtraButton.TabIndex = 58
        Me.ExtraButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipControl.SetToolTip(Me.ExtraButton, "Online help")
        Me.ExtraButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(396, 12)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(37, 37)
        Me.CancelButton.TabIndex = 57
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipControl.SetToolTip(Me.CancelButton, "OK")
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'OptionGroup
        '
        Me.OptionGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionGroup.Controls.Add(Me.FirstOptionRadio)
        Me.OptionGroup.Controls.Add(Me.SecondOptionRadio)
        Me.OptionGroup.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionGroup.ForeColor = System.Drawing.Color.Black
        Me.OptionGroup.Location = New System.Drawing.Point(6, 12)
        Me.OptionGroup.Name = "OptionGroup"
        Me.OptionGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.OptionGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionGroup.Size = New System.Drawing.Size(384, 62)
        Me.OptionGroup.TabIndex = 61
        Me.OptionGroup.TabStop = False
        Me.OptionGroup.Text = "Press OK to return to Select documents"
        '
        'FirstOptionRadio
        '
        Me.FirstOptionRadio.AutoSize = True
        Me.FirstOptionRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FirstOptionRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstOptionRadio.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.FirstOptionRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstOptionRadio.Location = New System.Drawing.Point(16, 17)
        Me.FirstOptionRadio.Name = "FirstOptionRadio"
        Me.FirstOptionRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstOptionRadio.Size = New System.Drawing.Size(346, 17)
        Me.FirstOptionRadio.TabIndex = 29
        Me.FirstOptionRadio.TabStop = True
        Me.FirstOptionRadio.Text = "Display the documents of the selected category according to Musterization"
        Me.FirstOptionRadio.UseVisualStyleBackColor = False
        '
        'SecondOptionRadio
        '
        Me.SecondOptionRadio.AutoSize = True
        Me.SecondOptionRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondOptionRadio.Checked = True
        Me.SecondOptionRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondOptionRadio.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.SecondOptionRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondOptionRadio.Location = New System.Drawing.Point(16, 39)
        Me.SecondOptionRadio.Name = "SecondOptionRadio"
        Me.SecondOptionRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondOptionRadio.Size = New System.Drawing.Size(352, 17)
        Me.SecondOptionRadio.TabIndex = 25
        Me.SecondOptionRadio.TabStop = True
        Me.SecondOptionRadio.Text = "Display the documents of the selected category as they are"
        Me.SecondOptionRadio.UseVisualStyleBackColor = False
        '
        'FilterGroup
        '
        Me.FilterGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FilterGroup.Controls.Add(Me.SecondaryLabel)
        Me.FilterGroup.Controls.Add(Me.PrimaryLabel)
        Me.FilterGroup.Controls.Add(Me.HintLabel)
        Me.FilterGroup.Controls.Add(Me.SecondaryComboBox)
        Me.FilterGroup.Controls.Add(Me.PrimaryComboBox)
        Me.FilterGroup.Controls.Add(Me.AllItemsRadio)
        Me.FilterGroup.Controls.Add(Me.SpecificItemRadio)
        Me.FilterGroup.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterGroup.ForeColor = System.Drawing.Color.Black
        Me.FilterGroup.Location = New System.Drawing.Point(6, 80)
        Me.FilterGroup.Name = "FilterGroup"
        Me.FilterGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.FilterGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FilterGroup.Size = New System.Drawing.Size(384, 141)
        Me.FilterGroup.TabIndex = 62
        Me.FilterGroup.TabStop = False
        Me.FilterGroup.Text = "Options for displaying documents"
        '
        'SecondaryLabel
        '
        Me.SecondaryLabel.AutoSize = True
        Me.SecondaryLabel.Location = New System.Drawing.Point(179, 88)
        Me.SecondaryLabel.Name = "SecondaryLabel"
        Me.SecondaryLabel.Size = New System.Drawing.Size(39, 12)
        Me.SecondaryLabel.TabIndex = 29
        Me.SecondaryLabel.Text = "Label1"
        '
        'PrimaryLabel
        '
        Me.PrimaryLabel.AutoSize = True
        Me.PrimaryLabel.Location = New System.Drawing.Point(14, 88)
        Me.PrimaryLabel.Name = "PrimaryLabel"
        Me.PrimaryLabel.Size = New System.Drawing.Size(59, 12)
        Me.PrimaryLabel.TabIndex = 28
        Me.PrimaryLabel.Text = "Languages"
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.HintLabel.Location = New System.Drawing.Point(14, 67)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Size = New System.Drawing.Size(230, 13)
        Me.HintLabel.TabIndex = 27
        Me.HintLabel.Text = "Choose to visualize only one language:"
        '
        'SecondaryComboBox
        '
        Me.SecondaryComboBox.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondaryComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondaryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SecondaryComboBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryComboBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SecondaryComboBox.Location = New System.Drawing.Point(181, 106)
        Me.SecondaryComboBox.Name = "SecondaryComboBox"
        Me.SecondaryComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondaryComboBox.Size = New System.Drawing.Size(149, 21)
        Me.SecondaryComboBox.TabIndex = 26
        '
        'PrimaryComboBox
        '
        Me.PrimaryComboBox.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PrimaryComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.PrimaryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrimaryComboBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrimaryComboBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrimaryComboBox.Location = New System.Drawing.Point(15, 106)
        Me.PrimaryComboBox.Name = "PrimaryComboBox"
        Me.PrimaryComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrimaryComboBox.Size = New System.Drawing.Size(149, 21)
        Me.PrimaryComboBox.TabIndex = 25
        '
        'AllItemsRadio
        '
        Me.AllItemsRadio.AutoSize = True
        Me.AllItemsRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.AllItemsRadio.Checked = True
        Me.AllItemsRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.AllItemsRadio.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.AllItemsRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AllItemsRadio.Location = New System.Drawing.Point(16, 17)
        Me.AllItemsRadio.Name = "AllItemsRadio"
        Me.AllItemsRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AllItemsRadio.Size = New System.Drawing.Size(140, 17)
        Me.AllItemsRadio.TabIndex = 21
        Me.AllItemsRadio.TabStop = True
        Me.AllItemsRadio.Text = "Texts in all languages"
        Me.AllItemsRadio.UseVisualStyleBackColor = False
        '
        'SpecificItemRadio
        '
        Me.SpecificItemRadio.AutoSize = True
        Me.SpecificItemRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SpecificItemRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.SpecificItemRadio.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.SpecificItemRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SpecificItemRadio.Location = New System.Drawing.Point(16, 38)
        Me.SpecificItemRadio.Name = "SpecificItemRadio"
        Me.SpecificItemRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SpecificItemRadio.Size = New System.Drawing.Size(237, 17)
        Me.SpecificItemRadio.TabIndex = 20
        Me.SpecificItemRadio.TabStop = True
        Me.SpecificItemRadio.Text = "Only the texts written in the selected language"
        Me.SpecificItemRadio.UseVisualStyleBackColor = False
        '
        'ContentGroup
        '
        Me.ContentGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ContentGroup.Controls.Add(Me.FilterGroup)
        Me.ContentGroup.Controls.Add(Me.OptionGroup)
        Me.ContentGroup.Controls.Add(Me.OkButton)
        Me.ContentGroup.Controls.Add(Me.ExtraButton)
        Me.ContentGroup.Controls.Add(Me.CancelButton)
        Me.ContentGroup.Location = New System.Drawing.Point(0, 0)
        Me.ContentGroup.Name = "ContentGroup"
        Me.ContentGroup.Size = New System.Drawing.Size(439, 236)
        Me.ContentGroup.TabIndex = 63
        Me.ContentGroup.TabStop = False
        '
        'OptionsDialog3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(451, 248)
        Me.ControlBox = False
        Me.Controls.Add(Me.ContentGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsDialog3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "View Documents"
        Me.TopMost = True
        Me.OptionGroup.ResumeLayout(False)
        Me.OptionGroup.PerformLayout()
        Me.FilterGroup.ResumeLayout(False)
        Me.FilterGroup.PerformLayout()
        Me.ContentGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ToolTipControl As System.Windows.Forms.ToolTip
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents ExtraButton As System.Windows.Forms.Button
    Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents OptionGroup As System.Windows.Forms.GroupBox
    Public WithEvents FirstOptionRadio As System.Windows.Forms.RadioButton
    Public WithEvents SecondOptionRadio As System.Windows.Forms.RadioButton
    Public WithEvents FilterGroup As System.Windows.Forms.GroupBox
    Public WithEvents SecondaryComboBox As System.Windows.Forms.ComboBox
    Public WithEvents PrimaryComboBox As System.Windows.Forms.ComboBox
    Public WithEvents AllItemsRadio As System.Windows.Forms.RadioButton
    Public WithEvents SpecificItemRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ContentGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SecondaryLabel As Label
    Friend WithEvents PrimaryLabel As Label
    Friend WithEvents HintLabel As Label
End Class

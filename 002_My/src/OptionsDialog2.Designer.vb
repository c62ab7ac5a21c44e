<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsDialog2
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsDialog2))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OkButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ExtraRadio = New System.Windows.Forms.RadioButton()
        Me.DetailRadio = New System.Windows.Forms.RadioButton()
        Me.DefaultRadio = New System.Windows.Forms.RadioButton()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.SubtitleLabel = New System.Windows.Forms.Label()
        Me.ModeGroup = New System.Windows.Forms.GroupBox()
        Me.ModeLabel = New System.Windows.Forms.Label()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.ResultGroup = New System.Windows.Forms.GroupBox()
        Me.CountRadio = New System.Windows.Forms.RadioButton()
        Me.ManualRadio = New System.Windows.Forms.RadioButton()
        Me.LengthLabel = New System.Windows.Forms.Label()
        Me.ContentGroup = New System.Windows.Forms.GroupBox()
        Me.LimitInput = New System.Windows.Forms.NumericUpDown()
        Me.CountInput = New System.Windows.Forms.NumericUpDown()
        Me.WarningIcon = New System.Windows.Forms.PictureBox()
        Me.ThresholdInput = New System.Windows.Forms.NumericUpDown()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.LimitLabel = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ModeGroup.SuspendLayout()
        Me.ResultGroup.SuspendLayout()
        Me.ContentGroup.SuspendLayout()
        CType(Me.LimitInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ToolTip1.ForeColor = System.Drawing.SystemColors.ControlText
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.OkButton.Location = New System.Drawing.Point(322, 115)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(38, 37)
        Me.OkButton.TabIndex = 31
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.OkButton, "Press for finding a STARTER CORPUS (a collection of references sharing interests " & _
                "and methodology) which has been drafted in accordance with the definition of the" & _
                " LAW-GRAPH. ")
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.Color.AliceBlue
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(265, 115)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(37, 37)
        Me.HelpButton.TabIndex = 23
        Me.HelpButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.HelpButton, "Press for locating FURTHER REFERENCES, SUGGESTED BY THE PRESENCE IN YOUR CORPUS O" & _
                "F LEMMAS AND DENSE CO-OCCURRENCES INVOKED by the references")
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(205, 115)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(37, 37)
        Me.CancelButton.TabIndex = 22
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CancelButton, "Press for locating REFERENCES, THAT USE WORDS SIMILAR TO THOSE USED IN RECORDS of" & _
                " your corpus")
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'ExtraRadio
        '
        Me.ExtraRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ExtraRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExtraRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExtraRadio.Location = New System.Drawing.Point(152, 53)
        Me.ExtraRadio.Name = "ExtraRadio"
        Me.ExtraRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtraRadio.Size = New System.Drawing.Size(17, 13)
        Me.ExtraRadio.TabIndex = 18
        Me.ExtraRadio.TabStop = True
        Me.ExtraRadio.Text = "RadioButton3"
        Me.ExtraRadio.UseVisualStyleBackColor = False
        '
        'DetailRadio
        '
        Me.DetailRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DetailRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailRadio.Enabled = False
        Me.DetailRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailRadio.Location = New System.Drawing.Point(152, 36)
        Me.DetailRadio.Name = "DetailRadio"
        Me.DetailRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailRadio.Size = New System.Drawing.Size(17, 13)
        Me.DetailRadio.TabIndex = 15
        Me.DetailRadio.TabStop = True
        Me.DetailRadio.Text = "RadioButton2"
        Me.DetailRadio.UseVisualStyleBackColor = False
        '
        'DefaultRadio
        '
        Me.DefaultRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DefaultRadio.Checked = True
        Me.DefaultRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.DefaultRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DefaultRadio.Location = New System.Drawing.Point(152, 19)
        Me.DefaultRadio.Name = "DefaultRadio"
        Me.DefaultRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DefaultRadio.Size = New System.Drawing.Size(17, 13)
        Me.DefaultRadio.TabIndex = 14
        Me.DefaultRadio.TabStop = True
        Me.DefaultRadio.Text = "RadioButton1"
        Me.DefaultRadio.UseVisualStyleBackColor = False
        '
        'CaptionLabel
        '
        Me.CaptionLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CaptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CaptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CaptionLabel.Location = New System.Drawing.Point(8, 52)
        Me.CaptionLabel.Name = "CaptionLabel"
        Me.CaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptionLabel.Size = New System.Drawing.Size(137, 14)
        Me.CaptionLabel.TabIndex = 17
        Me.CaptionLabel.Text = "RadioButton3"
        Me.CaptionLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SubtitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SubtitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SubtitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SubtitleLabel.Location = New System.Drawing.Point(40, 35)
        Me.SubtitleLabel.Name = "SubtitleLabel"
        Me.SubtitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SubtitleLabel.Size = New System.Drawing.Size(105, 13)
        Me.SubtitleLabel.TabIndex = 2
        Me.SubtitleLabel.Text = "RadioButton2"
        Me.SubtitleLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ModeGroup
        '
        Me.ModeGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ModeGroup.Controls.Add(Me.ExtraRadio)
        Me.ModeGroup.Controls.Add(Me.DetailRadio)
        Me.ModeGroup.Controls.Add(Me.DefaultRadio)
        Me.ModeGroup.Controls.Add(Me.CaptionLabel)
        Me.ModeGroup.Controls.Add(Me.SubtitleLabel)
        Me.ModeGroup.Controls.Add(Me.ModeLabel)
        Me.ModeGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ModeGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModeGroup.Location = New System.Drawing.Point(5, 16)
        Me.ModeGroup.Name = "ModeGroup"
        Me.ModeGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.ModeGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeGroup.Size = New System.Drawing.Size(185, 73)
        Me.ModeGroup.TabIndex = 21
        Me.ModeGroup.TabStop = False
        Me.ModeGroup.Text = "RadioButton3 RadioButton2 RadioButton1"
        '
        'ModeLabel
        '
        Me.ModeLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ModeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ModeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ModeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModeLabel.Location = New System.Drawing.Point(14, 18)
        Me.ModeLabel.Name = "ModeLabel"
        Me.ModeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeLabel.Size = New System.Drawing.Size(133, 14)
        Me.ModeLabel.TabIndex = 1
        Me.ModeLabel.Text = "RadioButton1"
        Me.ModeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HeaderLabel
        '
        Me.HeaderLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.HeaderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.HeaderLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HeaderLabel.Location = New System.Drawing.Point(8, 19)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLabel.Size = New System.Drawing.Size(137, 14)
        Me.HeaderLabel.TabIndex = 9
        Me.HeaderLabel.Text = "SUBSET OF RECORDS"
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ResultGroup
        '
        Me.ResultGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ResultGroup.Controls.Add(Me.CountRadio)
        Me.ResultGroup.Controls.Add(Me.ManualRadio)
        Me.ResultGroup.Controls.Add(Me.HeaderLabel)
        Me.ResultGroup.Controls.Add(Me.LengthLabel)
        Me.ResultGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ResultGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResultGroup.Location = New System.Drawing.Point(5, 95)
        Me.ResultGroup.Name = "ResultGroup"
        Me.ResultGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.ResultGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResultGroup.Size = New System.Drawing.Size(185, 57)
        Me.ResultGroup.TabIndex = 26
        Me.ResultGroup.TabStop = False
        Me.ResultGroup.Text = "RECORDS OF YOUR CORPUS"
        '
        'CountRadio
        '
        Me.CountRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CountRadio.Checked = True
        Me.CountRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.CountRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CountRadio.Location = New System.Drawing.Point(152, 16)
        Me.CountRadio.Name = "CountRadio"
        Me.CountRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountRadio.Size = New System.Drawing.Size(17, 17)
        Me.CountRadio.TabIndex = 32
        Me.CountRadio.TabStop = True
        Me.CountRadio.Text = "RadioButton5"
        Me.CountRadio.UseVisualStyleBackColor = False
        '
        'ManualRadio
        '
        Me.ManualRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ManualRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.ManualRadio.Enabled = False
        Me.ManualRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ManualRadio.Location = New System.Drawing.Point(152, 31)
        Me.ManualRadio.Name = "ManualRadio"
        Me.ManualRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ManualRadio.Size = New System.Drawing.Size(17, 17)
        Me.ManualRadio.TabIndex = 31
        Me.ManualRadio.TabStop = True
        Me.ManualRadio.Text = "RadioButton6"
        Me.ManualRadio.UseVisualStyleBackColor = False
        '
        'LengthLabel
        '
        Me.LengthLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LengthLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LengthLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LengthLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LengthLabel.Location = New System.Drawing.Point(8, 34)
        Me.LengthLabel.Name = "LengthLabel"
        Me.LengthLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LengthLabel.Size = New System.Drawing.Size(137, 13)
        Me.LengthLabel.TabIndex = 8
        Me.LengthLabel.Text = "ENTIRE PUBLISHED CORPUS"
        Me.LengthLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ContentGroup
        '
        Me.ContentGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ContentGroup.Controls.Add(Me.LimitInput)
        Me.ContentGroup.Controls.Add(Me.CountInput)
        Me.ContentGroup.Controls.Add(Me.WarningIcon)
        Me.ContentGroup.Controls.Add(Me.ThresholdInput)
        Me.ContentGroup.Controls.Add(Me.WarningLabel)
        Me.ContentGroup.Controls.Add(Me.LimitLabel)
        Me.ContentGroup.Controls.Add(Me.Label15)
        Me.ContentGroup.Controls.Add(Me.ModeGroup)
        Me.ContentGroup.Controls.Add(Me.OkButton)
        Me.ContentGroup.Controls.Add(Me.ResultGroup)
        Me.ContentGroup.Controls.Add(Me.HelpButton)
        Me.ContentGroup.Controls.Add(Me.CancelButton)
        Me.ContentGroup.Location = New System.Drawing.Point(0, 0)
        Me.ContentGroup.Name = "ContentGroup"
        Me.ContentGroup.Size = New System.Drawing.Size(428, 169)
        Me.ContentGroup.TabIndex = 34
        Me.ContentGroup.TabStop = False
        '
        'LimitInput
        '
        Me.LimitInput.Location = New System.Drawing.Point(205, 51)
        Me.LimitInput.Name = "LimitInput"
        Me.LimitInput.ReadOnly = True
        Me.LimitInput.Size = New System.Drawing.Size(38, 20)
        Me.LimitInput.TabIndex = 39
        Me.LimitInput.Visible = False
        '
        'CountInput
        '
        Me.CountInput.Location = New System.Drawing.Point(205, 22)
        Me.CountInput.Name = "CountInput"
        Me.CountInput.ReadOnly = True
        Me.CountInput.Size = New System.Drawing.Size(38, 20)
        Me.CountInput.TabIndex = 38
        '
        'WarningIcon
        '
        Me.WarningIcon.Image = Resources2.ResourceBitmap54
        Me.WarningIcon.Location = New System.Drawing.Point(365, 16)
        Me.WarningIcon.Name = "WarningIcon"
        Me.WarningIcon.Size = New System.Drawing.Size(50, 50)
        Me.WarningIcon.TabIndex = 35
        Me.WarningIcon.TabStop = False
        Me.WarningIcon.Visible = False
        '
        'ThresholdInput
        '
        Me.ThresholdInput.Location = New System.Drawing.Point(205, 64)
        Me.ThresholdInput.Name = "ThresholdInput"
        Me.ThresholdInput.ReadOnly = True
        Me.ThresholdInput.Size = New System.Drawing.Size(38, 20)
        Me.ThresholdInput.TabIndex = 37
        Me.ThresholdInput.Visible = False
        '
        'WarningLabel
        '
        Me.WarningLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.WarningLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.WarningLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WarningLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WarningLabel.Location = New System.Drawing.Point(251, 67)
        Me.WarningLabel.Name = "WarningLabel"
        Me.WarningLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WarningLabel.Size = New System.Drawing.Size(170, 19)
        Me.WarningLabel.TabIndex = 36
        Me.WarningLabel.Text = "Suggest similar REFERENCES"
        Me.WarningLabel.Visible = False
        '
        'LimitLabel
        '
        Me.LimitLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LimitLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LimitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.LimitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LimitLabel.Location = New System.Drawing.Point(251, 54)
        Me.LimitLabel.Name = "LimitLabel"
        Me.LimitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LimitLabel.Size = New System.Drawing.Size(116, 14)
        Me.LimitLabel.TabIndex = 34
        Me.LimitLabel.Text = "Occurrences ?"
        Me.LimitLabel.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(251, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(116, 17)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "YES ? (up to x100 terms)"
        '
        'OptionsDialog2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(433, 175)
        Me.ControlBox = False
        Me.Controls.Add(Me.ContentGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsDialog2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bibliographic"
        Me.TopMost = True
        Me.ModeGroup.ResumeLayout(False)
        Me.ResultGroup.ResumeLayout(False)
        Me.ContentGroup.ResumeLayout(False)
        CType(Me.LimitInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CountInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThresholdInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents ExtraRadio As System.Windows.Forms.RadioButton
    Public WithEvents DetailRadio As System.Windows.Forms.RadioButton
    Public WithEvents DefaultRadio As System.Windows.Forms.RadioButton
    Public WithEvents CaptionLabel As System.Windows.Forms.Label
    Public WithEvents SubtitleLabel As System.Windows.Forms.Label
    Public WithEvents ModeGroup As System.Windows.Forms.GroupBox
    Public WithEvents ModeLabel As System.Windows.Forms.Label
    Public WithEvents HeaderLabel As System.Windows.Forms.Label
    Public WithEvents ResultGroup As System.Windows.Forms.GroupBox
    Public WithEvents CountRadio As System.Windows.Forms.RadioButton
    Public WithEvents ManualRadio As System.Windows.Forms.RadioButton
    Public WithEvents LengthLabel As System.Windows.Forms.Label
    Friend WithEvents ContentGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ThresholdInput As System.Windows.Forms.NumericUpDown
    Public WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents WarningIcon As System.Windows.Forms.PictureBox
    Public WithEvents LimitLabel As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LimitInput As System.Windows.Forms.NumericUpDown
    Friend WithEvents CountInput As System.Windows.Forms.NumericUpDown
End Class

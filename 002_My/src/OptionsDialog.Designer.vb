<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsDialog))
        Me.HelpTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.SummaryLabel = New System.Windows.Forms.Label
        Me.HintLabel = New System.Windows.Forms.Label
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.OptionsGroup = New System.Windows.Forms.GroupBox
        Me.CustomValueBox = New System.Windows.Forms.NumericUpDown
        Me.LimitLabel = New System.Windows.Forms.Label
        Me.PresetValueBox = New System.Windows.Forms.NumericUpDown
        Me.ThresholdLabel = New System.Windows.Forms.Label
        Me.ExtendedOption = New System.Windows.Forms.RadioButton
        Me.PresetOption = New System.Windows.Forms.RadioButton
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.OptionButton1 = New System.Windows.Forms.RadioButton
        Me.OptionButton2 = New System.Windows.Forms.RadioButton
        Me.OptionButton3 = New System.Windows.Forms.RadioButton
        Me.OptionButton4 = New System.Windows.Forms.RadioButton
        Me.OptionButton5 = New System.Windows.Forms.RadioButton
        Me.ExtraOption = New System.Windows.Forms.RadioButton
        Me.ProgressLabel = New System.Windows.Forms.Label
        Me.OptionsGroup.SuspendLayout()
        CType(Me.CustomValueBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PresetValueBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HelpTips
        '
        '
        'SummaryLabel
        '
        Me.SummaryLabel.BackColor = System.Drawing.Color.Transparent
        Me.SummaryLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SummaryLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold)
        Me.SummaryLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SummaryLabel.Location = New System.Drawing.Point(15, 14)
        Me.SummaryLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SummaryLabel.Name = "Label4"
        Me.SummaryLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SummaryLabel.Size = New System.Drawing.Size(489, 20)
        Me.SummaryLabel.TabIndex = 65
        Me.SummaryLabel.Text = "TITOLO"
        '
        'HintLabel
        '
        Me.HintLabel.BackColor = System.Drawing.Color.Transparent
        Me.HintLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HintLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold)
        Me.HintLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HintLabel.Location = New System.Drawing.Point(42, 85)
        Me.HintLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HintLabel.Name = "Label2"
        Me.HintLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HintLabel.Size = New System.Drawing.Size(492, 21)
        Me.HintLabel.TabIndex = 74
        Me.HintLabel.Text = "NOMBRE DE CONTEXTS"
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Image = CType(resources.GetObject("bthExit.Image"), System.Drawing.Image)
        Me.OkButton.Location = New System.Drawing.Point(504, 245)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(4)
        Me.OkButton.Name = "bthExit"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(48, 46)
        Me.OkButton.TabIndex = 79
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject("bthok.Image"), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(437, 245)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton.Name = "bthok"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(46, 46)
        Me.CancelButton.TabIndex = 78
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Controls.Add(Me.CustomValueBox)
        Me.OptionsGroup.Controls.Add(Me.LimitLabel)
        Me.OptionsGroup.Controls.Add(Me.PresetValueBox)
        Me.OptionsGroup.Controls.Add(Me.ThresholdLabel)
        Me.OptionsGroup.Controls.Add(Me.ExtendedOption)
        Me.OptionsGroup.Controls.Add(Me.HintLabel)
        Me.OptionsGroup.Controls.Add(Me.PresetOption)
        Me.OptionsGroup.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionsGroup.Location = New System.Drawing.Point(18, 46)
        Me.OptionsGroup.Name = "GroupBox3"
        Me.OptionsGroup.Size = New System.Drawing.Size(534, 189)
        Me.OptionsGroup.TabIndex = 81
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "EXPORT KEYWORDS"
        '
        'CustomValueBox
        '
        Me.CustomValueBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomValueBox.Location = New System.Drawing.Point(416, 143)
        Me.CustomValueBox.Margin = New System.Windows.Forms.Padding(4)
        Me.CustomValueBox.Name = "ntrKlem"
        Me.CustomValueBox.Size = New System.Drawing.Size(62, 23)
        Me.CustomValueBox.TabIndex = 84
        Me.CustomValueBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LimitLabel
        '
        Me.LimitLabel.BackColor = System.Drawing.Color.Transparent
        Me.LimitLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LimitLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold)
        Me.LimitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LimitLabel.Location = New System.Drawing.Point(42, 143)
        Me.LimitLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LimitLabel.Name = "Label1"
        Me.LimitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LimitLabel.Size = New System.Drawing.Size(366, 25)
        Me.LimitLabel.TabIndex = 83
        Me.LimitLabel.Text = "LIMITE MINIMO DI TERMINI DA VISUALIZZARE "
        Me.LimitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PresetValueBox
        '
        Me.PresetValueBox.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PresetValueBox.Location = New System.Drawing.Point(416, 57)
        Me.PresetValueBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PresetValueBox.Name = "ntrGlobal"
        Me.PresetValueBox.Size = New System.Drawing.Size(62, 23)
        Me.PresetValueBox.TabIndex = 82
        Me.PresetValueBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ThresholdLabel
        '
        Me.ThresholdLabel.BackColor = System.Drawing.Color.Transparent
        Me.ThresholdLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThresholdLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold)
        Me.ThresholdLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThresholdLabel.Location = New System.Drawing.Point(42, 57)
        Me.ThresholdLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ThresholdLabel.Name = "Label8"
        Me.ThresholdLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThresholdLabel.Size = New System.Drawing.Size(366, 25)
        Me.ThresholdLabel.TabIndex = 81
        Me.ThresholdLabel.Text = "LIMITE MASSIMO DI TERMINI NELLA MATRICE"
        Me.ThresholdLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ExtendedOption
        '
        Me.ExtendedOption.AutoSize = True
        Me.ExtendedOption.Location = New System.Drawing.Point(24, 119)
        Me.ExtendedOption.Name = "rbnAutomatic"
        Me.ExtendedOption.Size = New System.Drawing.Size(116, 21)
        Me.ExtendedOption.TabIndex = 1
        Me.ExtendedOption.Text = "AUTOMATICA"
        Me.ExtendedOption.UseVisualStyleBackColor = True
        '
        'PresetOption
        '
        Me.PresetOption.AutoSize = True
        Me.PresetOption.Checked = True
        Me.PresetOption.Location = New System.Drawing.Point(24, 33)
        Me.PresetOption.Name = "rbnKlem"
        Me.PresetOption.Size = New System.Drawing.Size(92, 21)
        Me.PresetOption.TabIndex = 0
        Me.PresetOption.TabStop = True
        Me.PresetOption.Text = "MANUALE"
        Me.PresetOption.UseVisualStyleBackColor = True
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(18, 300)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.Size = New System.Drawing.Size(534, 20)
        Me.HeaderLabel.TabIndex = 10
        Me.HeaderLabel.Visible = False
        '
        'OptionButton1
        '
        Me.OptionButton1.Location = New System.Drawing.Point(18, 326)
        Me.OptionButton1.Name = "OptionButton1"
        Me.OptionButton1.Size = New System.Drawing.Size(534, 22)
        Me.OptionButton1.TabIndex = 11
        Me.OptionButton1.Visible = False
        '
        'OptionButton2
        '
        Me.OptionButton2.Location = New System.Drawing.Point(18, 352)
        Me.OptionButton2.Name = "OptionButton2"
        Me.OptionButton2.Size = New System.Drawing.Size(534, 22)
        Me.OptionButton2.TabIndex = 12
        Me.OptionButton2.Visible = False
        '
        'OptionButton3
        '
        Me.OptionButton3.Location = New System.Drawing.Point(18, 378)
        Me.OptionButton3.Name = "OptionButton3"
        Me.OptionButton3.Size = New System.Drawing.Size(534, 22)
        Me.OptionButton3.TabIndex = 13
        Me.OptionButton3.Visible = False
        '
        'OptionButton4
        '
        Me.OptionButton4.Location = New System.Drawing.Point(18, 404)
        Me.OptionButton4.Name = "OptionButton4"
        Me.OptionButton4.Size = New System.Drawing.Size(534, 22)
        Me.OptionButton4.TabIndex = 14
        Me.OptionButton4.Visible = False
        '
        'OptionButton5
        '
        Me.OptionButton5.Location = New System.Drawing.Point(18, 430)
        Me.OptionButton5.Name = "OptionButton5"
        Me.OptionButton5.Size = New System.Drawing.Size(534, 22)
        Me.OptionButton5.TabIndex = 15
        Me.OptionButton5.Visible = False
        '
        'ExtraOption
        '
        Me.ExtraOption.Location = New System.Drawing.Point(18, 456)
        Me.ExtraOption.Name = "ExtraOption"
        Me.ExtraOption.Size = New System.Drawing.Size(534, 22)
        Me.ExtraOption.TabIndex = 16
        Me.ExtraOption.Text = "ExtraOption"
        Me.ExtraOption.Visible = False
        '
        'ProgressLabel
        '
        Me.ProgressLabel.Location = New System.Drawing.Point(18, 482)
        Me.ProgressLabel.Name = "ProgressLabel"
        Me.ProgressLabel.Size = New System.Drawing.Size(534, 20)
        Me.ProgressLabel.TabIndex = 17
        Me.ProgressLabel.Text = "ProgressLabel"
        Me.ProgressLabel.Visible = False
        '
        'OptionsDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(573, 328)
        Me.ControlBox = False
        Me.Controls.Add(Me.OptionsGroup)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.SummaryLabel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.OptionButton1)
        Me.Controls.Add(Me.OptionButton2)
        Me.Controls.Add(Me.OptionButton3)
        Me.Controls.Add(Me.OptionButton4)
        Me.Controls.Add(Me.OptionButton5)
        Me.Controls.Add(Me.ExtraOption)
        Me.Controls.Add(Me.ProgressLabel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsDialog"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Now"
        Me.TopMost = True
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        CType(Me.CustomValueBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PresetValueBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public HelpTips As System.Windows.Forms.ToolTip
    Public WithEvents SummaryLabel As System.Windows.Forms.Label
    Public WithEvents HintLabel As System.Windows.Forms.Label
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CustomValueBox As System.Windows.Forms.NumericUpDown
    Public WithEvents LimitLabel As System.Windows.Forms.Label
    Friend WithEvents PresetValueBox As System.Windows.Forms.NumericUpDown
    Public WithEvents ThresholdLabel As System.Windows.Forms.Label
    Friend WithEvents ExtendedOption As System.Windows.Forms.RadioButton
    Friend WithEvents PresetOption As System.Windows.Forms.RadioButton
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents OptionButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents ExtraOption As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressLabel As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class RecordExportForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RecordExportForm))
        Me.RecordView = New System.Windows.Forms.ListView()
        Me.ExtraListBox = New System.Windows.Forms.ListBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.ToolTipComponent = New System.Windows.Forms.ToolTip(Me.components)
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.CheckedRadio = New System.Windows.Forms.RadioButton()
        Me.UncheckedRadio = New System.Windows.Forms.RadioButton()
        Me.ExcludedListBox = New System.Windows.Forms.ListBox()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.RunButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RecordView
        '
        Me.RecordView.AllowColumnReorder = True
        Me.RecordView.AutoArrange = False
        Me.RecordView.BackColor = System.Drawing.SystemColors.Window
        Me.RecordView.CheckBoxes = True
        Me.RecordView.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RecordView.GridLines = True
        Me.RecordView.LabelWrap = False
        Me.RecordView.Location = New System.Drawing.Point(12, 36)
        Me.RecordView.MultiSelect = False
        Me.RecordView.Name = "ListView1"
        Me.RecordView.Size = New System.Drawing.Size(330, 449)
        Me.RecordView.TabIndex = 72
        Me.RecordView.UseCompatibleStateImageBehavior = False
        Me.RecordView.View = System.Windows.Forms.View.Details
        '
        'ExtraListBox
        '
        Me.ExtraListBox.BackColor = System.Drawing.Color.White
        Me.ExtraListBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExtraListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ExtraListBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ExtraListBox.ItemHeight = 16
        Me.ExtraListBox.Location = New System.Drawing.Point(410, 36)
        Me.ExtraListBox.Name = "ListBox1"
        Me.ExtraListBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtraListBox.Size = New System.Drawing.Size(193, 164)
        Me.ExtraListBox.Sorted = True
        Me.ExtraListBox.TabIndex = 82
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Black
        Me.TitleLabel.Location = New System.Drawing.Point(10, 3)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(593, 15)
        Me.TitleLabel.TabIndex = 83
        Me.TitleLabel.Text = "Label1"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HeaderLabel
        '
        Me.HeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.HeaderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.HeaderLabel.Location = New System.Drawing.Point(12, 18)
        Me.HeaderLabel.Name = "Label2"
        Me.HeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLabel.Size = New System.Drawing.Size(180, 15)
        Me.HeaderLabel.TabIndex = 91
        Me.HeaderLabel.Text = "Label1"
        '
        'CountLabel
        '
        Me.CountLabel.BackColor = System.Drawing.Color.Transparent
        Me.CountLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CountLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountLabel.ForeColor = System.Drawing.Color.Black
        Me.CountLabel.Location = New System.Drawing.Point(150, 18)
        Me.CountLabel.Name = "Label3"
        Me.CountLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountLabel.Size = New System.Drawing.Size(50, 15)
        Me.CountLabel.TabIndex = 92
        Me.CountLabel.Text = "Label3"
        '
        'RefreshButton
        '
        Me.RefreshButton.BackColor = System.Drawing.SystemColors.Control
        Me.RefreshButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RefreshButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RefreshButton.Location = New System.Drawing.Point(12, 473)
        Me.RefreshButton.Name = "Button4"
        Me.RefreshButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RefreshButton.Size = New System.Drawing.Size(193, 18)
        Me.RefreshButton.TabIndex = 84
        Me.RefreshButton.Text = "Button4"
        Me.RefreshButton.UseVisualStyleBackColor = False
        '
        'ExportButton
        '
        Me.ExportButton.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ExportButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExportButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExportButton.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.ExportButton.Location = New System.Drawing.Point(492, 448)
        Me.ExportButton.Name = "Button6"
        Me.ExportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExportButton.Size = New System.Drawing.Size(37, 37)
        Me.ExportButton.TabIndex = 99
        Me.ExportButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipComponent.SetToolTip(Me.ExportButton, "Save to TXT")
        Me.ExportButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(566, 448)
        Me.HelpButton.Name = "Button7"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(37, 37)
        Me.HelpButton.TabIndex = 97
        Me.HelpButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipComponent.SetToolTip(Me.HelpButton, "Print")
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.CloseButton.Location = New System.Drawing.Point(410, 448)
        Me.CloseButton.Name = "Button8"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(37, 37)
        Me.CloseButton.TabIndex = 100
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'CheckedRadio
        '
        Me.CheckedRadio.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.CheckedRadio.Checked = True
        Me.CheckedRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckedRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.CheckedRadio.ForeColor = System.Drawing.Color.Black
        Me.CheckedRadio.Location = New System.Drawing.Point(415, 18)
        Me.CheckedRadio.Name = "RadioButton1"
        Me.CheckedRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckedRadio.Size = New System.Drawing.Size(124, 15)
        Me.CheckedRadio.TabIndex = 101
        Me.CheckedRadio.TabStop = True
        Me.CheckedRadio.Text = "RadioButton1"
        Me.CheckedRadio.UseVisualStyleBackColor = False
        '
        'UncheckedRadio
        '
        Me.UncheckedRadio.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.UncheckedRadio.Checked = False
        Me.UncheckedRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.UncheckedRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.UncheckedRadio.ForeColor = System.Drawing.Color.Black
        Me.UncheckedRadio.Location = New System.Drawing.Point(415, 210)
        Me.UncheckedRadio.Name = "RadioButton2"
        Me.UncheckedRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UncheckedRadio.Size = New System.Drawing.Size(124, 15)
        Me.UncheckedRadio.TabIndex = 102
        Me.UncheckedRadio.TabStop = True
        Me.UncheckedRadio.Text = "RadioButton2"
        Me.UncheckedRadio.UseVisualStyleBackColor = False
        '
        'ExcludedListBox
        '
        Me.ExcludedListBox.BackColor = System.Drawing.Color.White
        Me.ExcludedListBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExcludedListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ExcludedListBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExcludedListBox.ItemHeight = 16
        Me.ExcludedListBox.Location = New System.Drawing.Point(410, 230)
        Me.ExcludedListBox.Name = "ListBox2"
        Me.ExcludedListBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExcludedListBox.Size = New System.Drawing.Size(193, 164)
        Me.ExcludedListBox.Sorted = True
        Me.ExcludedListBox.TabIndex = 103
        '
        'ClearButton
        '
        Me.ClearButton.BackColor = System.Drawing.SystemColors.Control
        Me.ClearButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ClearButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClearButton.Location = New System.Drawing.Point(411, 398)
        Me.ClearButton.Name = "Button9"
        Me.ClearButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ClearButton.Size = New System.Drawing.Size(192, 20)
        Me.ClearButton.TabIndex = 105
        Me.ClearButton.Text = "Button9"
        Me.ClearButton.UseVisualStyleBackColor = False
        '
        'RunButton
        '
        Me.RunButton.BackColor = System.Drawing.SystemColors.Control
        Me.RunButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RunButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RunButton.Location = New System.Drawing.Point(411, 422)
        Me.RunButton.Name = "Button10"
        Me.RunButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RunButton.Size = New System.Drawing.Size(192, 20)
        Me.RunButton.TabIndex = 104
        Me.RunButton.Text = "Button10"
        Me.RunButton.UseVisualStyleBackColor = False
        '
        'RecordExportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(609, 498)
        Me.ControlBox = False
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.ExcludedListBox)
        Me.Controls.Add(Me.UncheckedRadio)
        Me.Controls.Add(Me.CheckedRadio)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.ExtraListBox)
        Me.Controls.Add(Me.RecordView)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "fp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "fp"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents RecordView As System.Windows.Forms.ListView
    Public WithEvents ExtraListBox As System.Windows.Forms.ListBox
    Public WithEvents TitleLabel As System.Windows.Forms.Label
    Public WithEvents HeaderLabel As System.Windows.Forms.Label
    Public WithEvents CountLabel As System.Windows.Forms.Label
    Public WithEvents RefreshButton As System.Windows.Forms.Button
    Friend WithEvents ToolTipComponent As System.Windows.Forms.ToolTip
    Public WithEvents ExportButton As System.Windows.Forms.Button
    Public Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents CheckedRadio As System.Windows.Forms.RadioButton
    Public WithEvents UncheckedRadio As System.Windows.Forms.RadioButton
    Public WithEvents ExcludedListBox As System.Windows.Forms.ListBox
    Public WithEvents ClearButton As System.Windows.Forms.Button
    Public WithEvents RunButton As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ItemManagerForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public WithEvents ExitButton As System.Windows.Forms.Button
    Public Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Public WithEvents TargetList As System.Windows.Forms.ListView
    Public WithEvents SourceList As System.Windows.Forms.ListView
    Friend WithEvents ToolTipHelper As System.Windows.Forms.ToolTip
    Public WithEvents ExportButton As System.Windows.Forms.Button
    Public WithEvents ViewComboBox As System.Windows.Forms.ComboBox
    Public WithEvents ResetButton As System.Windows.Forms.Button
    Public WithEvents ToggleButton As System.Windows.Forms.Button
    Public WithEvents RenameButton As System.Windows.Forms.Button
    Public WithEvents SourceNameBox As System.Windows.Forms.TextBox
    Public WithEvents InsertButton As System.Windows.Forms.Button
    Public WithEvents TargetNameBox As System.Windows.Forms.TextBox
    Public WithEvents DeleteButton As System.Windows.Forms.Button
    Public WithEvents ResultListBox As System.Windows.Forms.ListBox
    Public WithEvents StatusLabel As System.Windows.Forms.Label
    Public WithEvents FontChooser As System.Windows.Forms.FontDialog
    Public WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Public WithEvents PrintChooser As System.Windows.Forms.PrintDialog
    Public WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Public WithEvents ColorChooser As System.Windows.Forms.ColorDialog
    Public WithEvents ChartButton As System.Windows.Forms.Button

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

    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemManagerForm))
        Me.ExitButton = New System.Windows.Forms.Button
        Me.HelpButton = New System.Windows.Forms.Button
        Me.TargetList = New System.Windows.Forms.ListView
        Me.SourceList = New System.Windows.Forms.ListView
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.ExportButton = New System.Windows.Forms.Button
        Me.DeleteButton = New System.Windows.Forms.Button
        Me.ViewComboBox = New System.Windows.Forms.ComboBox
        Me.ResetButton = New System.Windows.Forms.Button
        Me.ToggleButton = New System.Windows.Forms.Button
        Me.RenameButton = New System.Windows.Forms.Button
        Me.SourceNameBox = New System.Windows.Forms.TextBox
        Me.InsertButton = New System.Windows.Forms.Button
        Me.TargetNameBox = New System.Windows.Forms.TextBox
        Me.ResultListBox = New System.Windows.Forms.ListBox
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.FontChooser = New System.Windows.Forms.FontDialog
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog
        Me.PrintChooser = New System.Windows.Forms.PrintDialog
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog
        Me.ColorChooser = New System.Windows.Forms.ColorDialog
        Me.ChartButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.SystemColors.Control
        Me.ExitButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExitButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExitButton.Image = CType(resources.GetObject("ButtonCancel.Image"), System.Drawing.Image)
        Me.ExitButton.Location = New System.Drawing.Point(247, 328)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExitButton.Size = New System.Drawing.Size(37, 37)
        Me.ExitButton.TabIndex = 10
        Me.ExitButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ExitButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Image = CType(resources.GetObject("ButtonOK.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(357, 328)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(37, 37)
        Me.HelpButton.TabIndex = 9
        Me.HelpButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'TargetList
        '
        Me.TargetList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.TargetList.BackColor = System.Drawing.SystemColors.Window
        Me.TargetList.CheckBoxes = True
        Me.TargetList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TargetList.FullRowSelect = True
        Me.TargetList.GridLines = True
        Me.TargetList.LabelEdit = True
        Me.TargetList.Location = New System.Drawing.Point(245, 6)
        Me.TargetList.MultiSelect = False
        Me.TargetList.Name = "TargetList"
        Me.TargetList.Size = New System.Drawing.Size(201, 236)
        Me.TargetList.TabIndex = 17
        Me.TargetList.UseCompatibleStateImageBehavior = False
        Me.TargetList.View = System.Windows.Forms.View.List
        '
        'SourceList
        '
        Me.SourceList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.SourceList.BackColor = System.Drawing.SystemColors.Window
        Me.SourceList.CheckBoxes = True
        Me.SourceList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SourceList.FullRowSelect = True
        Me.SourceList.GridLines = True
        Me.SourceList.HotTracking = True
        Me.SourceList.HoverSelection = True
        Me.SourceList.LabelEdit = True
        Me.SourceList.Location = New System.Drawing.Point(12, 6)
        Me.SourceList.MultiSelect = False
        Me.SourceList.Name = "SourceList"
        Me.SourceList.Size = New System.Drawing.Size(201, 236)
        Me.SourceList.TabIndex = 19
        Me.SourceList.UseCompatibleStateImageBehavior = False
        Me.SourceList.View = System.Windows.Forms.View.List
        '
        'ExportButton
        '
        Me.ExportButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.ExportButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExportButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExportButton.Image = CType(resources.GetObject("ButtonEXCEL_OPERA.Image"), System.Drawing.Image)
        Me.ExportButton.Location = New System.Drawing.Point(411, 327)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExportButton.Size = New System.Drawing.Size(37, 37)
        Me.ExportButton.TabIndex = 20
        Me.ExportButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipHelper.SetToolTip(Me.ExportButton, "Open EXCEL Working File...Utility to edit data...")
        Me.ExportButton.UseVisualStyleBackColor = False
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.DeleteButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteButton.Enabled = False
        Me.DeleteButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteButton.Image = CType(resources.GetObject("ButtonAdd.Image"), System.Drawing.Image)
        Me.DeleteButton.Location = New System.Drawing.Point(17, 385)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteButton.Size = New System.Drawing.Size(38, 37)
        Me.DeleteButton.TabIndex = 29
        Me.DeleteButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipHelper.SetToolTip(Me.DeleteButton, "SET UNKNOWN VALUE TO NUMERICAL VALUE: click to change numeric value")
        Me.DeleteButton.UseVisualStyleBackColor = False
        Me.DeleteButton.Visible = False
        '
        'ViewComboBox
        '
        Me.ViewComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.ViewComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.ViewComboBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ViewComboBox.Location = New System.Drawing.Point(253, 400)
        Me.ViewComboBox.Name = "ViewComboBox"
        Me.ViewComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ViewComboBox.Size = New System.Drawing.Size(193, 21)
        Me.ViewComboBox.TabIndex = 21
        Me.ViewComboBox.Text = "Position"
        Me.ViewComboBox.Visible = False
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.SystemColors.Control
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResetButton.Enabled = False
        Me.ResetButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResetButton.Location = New System.Drawing.Point(14, 343)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResetButton.Size = New System.Drawing.Size(201, 21)
        Me.ResetButton.TabIndex = 25
        Me.ResetButton.Text = "... selected numerical variables"
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'ToggleButton
        '
        Me.ToggleButton.BackColor = System.Drawing.SystemColors.Control
        Me.ToggleButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ToggleButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToggleButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToggleButton.Location = New System.Drawing.Point(13, 320)
        Me.ToggleButton.Name = "ToggleButton"
        Me.ToggleButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToggleButton.Size = New System.Drawing.Size(201, 21)
        Me.ToggleButton.TabIndex = 24
        Me.ToggleButton.Text = "Name of unknown variable"
        Me.ToggleButton.UseVisualStyleBackColor = False
        '
        'RenameButton
        '
        Me.RenameButton.BackColor = System.Drawing.SystemColors.Control
        Me.RenameButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RenameButton.Enabled = False
        Me.RenameButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RenameButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RenameButton.Location = New System.Drawing.Point(13, 297)
        Me.RenameButton.Name = "RenameButton"
        Me.RenameButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RenameButton.Size = New System.Drawing.Size(201, 21)
        Me.RenameButton.TabIndex = 23
        Me.RenameButton.Text = "SET NUMERIC VALUE: insert new value"
        Me.RenameButton.UseVisualStyleBackColor = False
        '
        'SourceNameBox
        '
        Me.SourceNameBox.AcceptsReturn = True
        Me.SourceNameBox.BackColor = System.Drawing.Color.White
        Me.SourceNameBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SourceNameBox.Enabled = False
        Me.SourceNameBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceNameBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SourceNameBox.Location = New System.Drawing.Point(12, 262)
        Me.SourceNameBox.MaxLength = 12
        Me.SourceNameBox.Name = "SourceNameBox"
        Me.SourceNameBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SourceNameBox.Size = New System.Drawing.Size(201, 23)
        Me.SourceNameBox.TabIndex = 22
        '
        'InsertButton
        '
        Me.InsertButton.BackColor = System.Drawing.SystemColors.Control
        Me.InsertButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.InsertButton.Enabled = False
        Me.InsertButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsertButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InsertButton.Location = New System.Drawing.Point(246, 297)
        Me.InsertButton.Name = "InsertButton"
        Me.InsertButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InsertButton.Size = New System.Drawing.Size(201, 21)
        Me.InsertButton.TabIndex = 27
        Me.InsertButton.Text = "Change to numeric variable"
        Me.InsertButton.UseVisualStyleBackColor = False
        '
        'TargetNameBox
        '
        Me.TargetNameBox.AcceptsReturn = True
        Me.TargetNameBox.BackColor = System.Drawing.Color.White
        Me.TargetNameBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TargetNameBox.Enabled = False
        Me.TargetNameBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TargetNameBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TargetNameBox.Location = New System.Drawing.Point(245, 262)
        Me.TargetNameBox.MaxLength = 12
        Me.TargetNameBox.Name = "TargetNameBox"
        Me.TargetNameBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TargetNameBox.Size = New System.Drawing.Size(201, 23)
        Me.TargetNameBox.TabIndex = 26
        '
        'ResultListBox
        '
        Me.ResultListBox.BackColor = System.Drawing.Color.White
        Me.ResultListBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResultListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultListBox.ForeColor = System.Drawing.Color.Red
        Me.ResultListBox.ItemHeight = 16
        Me.ResultListBox.Location = New System.Drawing.Point(61, 397)
        Me.ResultListBox.Name = "ResultListBox"
        Me.ResultListBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResultListBox.Size = New System.Drawing.Size(193, 20)
        Me.ResultListBox.Sorted = True
        Me.ResultListBox.TabIndex = 28
        Me.ResultListBox.Visible = False
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.StatusLabel.Location = New System.Drawing.Point(105, 385)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(189, 17)
        Me.StatusLabel.TabIndex = 30
        Me.StatusLabel.Text = "Label1"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.StatusLabel.Visible = False
        '
        'ChartButton
        '
        Me.ChartButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.ChartButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChartButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChartButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChartButton.Image = CType(resources.GetObject("ButtonDELETE_VAR.Image"), System.Drawing.Image)
        Me.ChartButton.Location = New System.Drawing.Point(303, 328)
        Me.ChartButton.Name = "ChartButton"
        Me.ChartButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChartButton.Size = New System.Drawing.Size(37, 37)
        Me.ChartButton.TabIndex = 31
        Me.ChartButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ChartButton.UseVisualStyleBackColor = False
        '
        'ItemManagerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(454, 377)
        Me.Controls.Add(Me.ChartButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.ResultListBox)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.InsertButton)
        Me.Controls.Add(Me.TargetNameBox)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.ToggleButton)
        Me.Controls.Add(Me.RenameButton)
        Me.Controls.Add(Me.SourceNameBox)
        Me.Controls.Add(Me.ViewComboBox)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.SourceList)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.TargetList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ItemManagerForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Define and edit UNKNOWN Variable ..."
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

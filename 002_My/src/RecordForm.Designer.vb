<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecordForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FontPicker = New System.Windows.Forms.FontDialog()
        Me.HoverTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ExportDialog = New System.Windows.Forms.SaveFileDialog()
        Me.ColorPicker = New System.Windows.Forms.ColorDialog()
        Me.ImportDialog = New System.Windows.Forms.OpenFileDialog()
        Me.PrintSetup = New System.Windows.Forms.PrintDialog()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.BackupPrintDialog = New System.Windows.Forms.PrintDialog()
        Me.AccentColorDialog = New System.Windows.Forms.ColorDialog()
        Me.AltFontPicker = New System.Windows.Forms.FontDialog()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.BackupDialog = New System.Windows.Forms.SaveFileDialog()
        Me.DisplayBox = New System.Windows.Forms.TextBox()
        Me.RestoreDialog = New System.Windows.Forms.OpenFileDialog()
        Me.CodeBox = New System.Windows.Forms.TextBox()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.RecordGrid = New System.Windows.Forms.DataGridView()
        Me.LayoutPanel.SuspendLayout()
        CType(Me.RecordGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Black
        Me.TitleLabel.Location = New System.Drawing.Point(305, 71)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(189, 15)
        Me.TitleLabel.TabIndex = 16
        Me.TitleLabel.Text = "～扩展停用词库词语 :"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'HeaderLabel
        '
        Me.HeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.HeaderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeaderLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.HeaderLabel.Location = New System.Drawing.Point(305, 25)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLabel.Size = New System.Drawing.Size(189, 15)
        Me.HeaderLabel.TabIndex = 15
        Me.HeaderLabel.Text = "～无用或不重要的词语 :"
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold)
        Me.StatusLabel.ForeColor = System.Drawing.Color.Black
        Me.StatusLabel.Location = New System.Drawing.Point(1, 2)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(504, 21)
        Me.StatusLabel.TabIndex = 11
        Me.StatusLabel.Text = "TEXTS TO EXCLUDE FROM CORPUS :"
        '
        'InfoLabel
        '
        Me.InfoLabel.BackColor = System.Drawing.Color.Transparent
        Me.InfoLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.InfoLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLabel.ForeColor = System.Drawing.Color.Black
        Me.InfoLabel.Location = New System.Drawing.Point(1, 23)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InfoLabel.Size = New System.Drawing.Size(285, 17)
        Me.InfoLabel.TabIndex = 12
        Me.InfoLabel.Text = "CREATE A CORPUS BY EXCLUDING THE SEGMENTS :"
        Me.InfoLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ConfirmButton
        '
        Me.ConfirmButton.BackColor = System.Drawing.Color.LightGreen
        Me.ConfirmButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfirmButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold)
        Me.ConfirmButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ConfirmButton.Location = New System.Drawing.Point(305, 170)
        Me.ConfirmButton.Name = "ConfirmButton"
        Me.ConfirmButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmButton.Size = New System.Drawing.Size(193, 21)
        Me.ConfirmButton.TabIndex = 21
        Me.ConfirmButton.Text = "SAVE LIST OF EXCLUDED WORDS"
        Me.ConfirmButton.UseVisualStyleBackColor = False
        '
        'ApplyButton
        '
        Me.ApplyButton.BackColor = System.Drawing.Color.Aqua
        Me.ApplyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ApplyButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold)
        Me.ApplyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ApplyButton.Location = New System.Drawing.Point(305, 146)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ApplyButton.Size = New System.Drawing.Size(193, 21)
        Me.ApplyButton.TabIndex = 20
        Me.ApplyButton.Text = "LOAD LIST OF EXCLUDED WORDS"
        Me.ApplyButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold)
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Location = New System.Drawing.Point(305, 195)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(193, 21)
        Me.CancelButton.TabIndex = 19
        Me.CancelButton.Text = "UPDATE THESAURI"
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'AddButton
        '
        Me.AddButton.BackColor = System.Drawing.SystemColors.Control
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold)
        Me.AddButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddButton.Location = New System.Drawing.Point(305, 120)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddButton.Size = New System.Drawing.Size(193, 21)
        Me.AddButton.TabIndex = 18
        Me.AddButton.Text = "ADD TO THESAURI"
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'DisplayBox
        '
        Me.DisplayBox.AcceptsReturn = True
        Me.DisplayBox.BackColor = System.Drawing.Color.White
        Me.DisplayBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DisplayBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DisplayBox.Enabled = False
        Me.DisplayBox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisplayBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DisplayBox.Location = New System.Drawing.Point(305, 41)
        Me.DisplayBox.MaxLength = 0
        Me.DisplayBox.Name = "DisplayBox"
        Me.DisplayBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DisplayBox.Size = New System.Drawing.Size(193, 23)
        Me.DisplayBox.TabIndex = 14
        '
        'CodeBox
        '
        Me.CodeBox.AcceptsReturn = True
        Me.CodeBox.BackColor = System.Drawing.Color.White
        Me.CodeBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CodeBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CodeBox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CodeBox.Location = New System.Drawing.Point(305, 92)
        Me.CodeBox.MaxLength = 15
        Me.CodeBox.Name = "CodeBox"
        Me.CodeBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CodeBox.Size = New System.Drawing.Size(193, 23)
        Me.CodeBox.TabIndex = 13
        '
        'LayoutPanel
        '
        Me.LayoutPanel.ColumnCount = 1
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.LayoutPanel.Controls.Add(Me.RecordGrid, 0, 0)
        Me.LayoutPanel.Location = New System.Drawing.Point(1, 39)
        Me.LayoutPanel.Name = "LayoutPanel"
        Me.LayoutPanel.RowCount = 1
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(287, 177)
        Me.LayoutPanel.TabIndex = 22
        '
        'RecordGrid
        '
        Me.RecordGrid.AllowUserToAddRows = False
        Me.RecordGrid.AllowUserToDeleteRows = False
        Me.RecordGrid.AllowUserToResizeRows = False
        Me.RecordGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.RecordGrid.BackgroundColor = System.Drawing.Color.White
        Me.RecordGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RecordGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.RecordGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RecordGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.RecordGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RecordGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.RecordGrid.EnableHeadersVisualStyles = False
        Me.RecordGrid.Location = New System.Drawing.Point(3, 3)
        Me.RecordGrid.MultiSelect = False
        Me.RecordGrid.Name = "RecordGrid"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RecordGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.RecordGrid.RowHeadersWidth = 25
        Me.RecordGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.RecordGrid.Size = New System.Drawing.Size(281, 171)
        Me.RecordGrid.TabIndex = 0
        '
        'RecordForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(511, 226)
        Me.ControlBox = False
        Me.Controls.Add(Me.LayoutPanel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.DisplayBox)
        Me.Controls.Add(Me.CodeBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "RecordForm"
        Me.Text = "MODIFY THESAURI AND GROUPS OF WORDS"
        Me.TopMost = True
        Me.LayoutPanel.ResumeLayout(False)
        CType(Me.RecordGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents FontPicker As FontDialog
    Public WithEvents HoverTip As ToolTip
    Public WithEvents ExportDialog As SaveFileDialog
    Public WithEvents ColorPicker As ColorDialog
    Public WithEvents ImportDialog As OpenFileDialog
    Public WithEvents PrintSetup As PrintDialog
    Public WithEvents TitleLabel As Label
    Public WithEvents HeaderLabel As Label
    Public WithEvents StatusLabel As Label
    Public WithEvents InfoLabel As Label
    Public WithEvents BackupPrintDialog As PrintDialog
    Public WithEvents AccentColorDialog As ColorDialog
    Public WithEvents AltFontPicker As FontDialog
    Public WithEvents ConfirmButton As Button
    Public WithEvents ApplyButton As Button
    Public WithEvents CancelButton As Button
    Public WithEvents AddButton As Button
    Public WithEvents BackupDialog As SaveFileDialog
    Public WithEvents DisplayBox As TextBox
    Public WithEvents RestoreDialog As OpenFileDialog
    Public WithEvents CodeBox As TextBox
    Friend WithEvents LayoutPanel As TableLayoutPanel
    Friend WithEvents RecordGrid As DataGridView
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectionForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectionForm))
        Me.ItemList = New System.Windows.Forms.ListView()
        Me.Tips = New System.Windows.Forms.ToolTip(Me.components)
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.InfoButton = New System.Windows.Forms.Button()
        Me.ClearCheck_Button = New System.Windows.Forms.Button()
        Me.HiddenList = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'ItemList
        '
        Me.ItemList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ItemList.BackColor = System.Drawing.SystemColors.Window
        Me.ItemList.CheckBoxes = True
        Me.ItemList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ItemList.FullRowSelect = True
        Me.ItemList.GridLines = True
        Me.ItemList.LabelEdit = True
        Me.ItemList.Location = New System.Drawing.Point(40, 22)
        Me.ItemList.MultiSelect = False
        Me.ItemList.Name = "ListView1"
        Me.ItemList.Size = New System.Drawing.Size(201, 236)
        Me.ItemList.TabIndex = 19
        Me.ItemList.UseCompatibleStateImageBehavior = False
        Me.ItemList.View = System.Windows.Forms.View.List
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Image = CType(resources.GetObject("OK_Button.Image"), System.Drawing.Image)
        Me.CloseButton.Location = New System.Drawing.Point(40, 264)
        Me.CloseButton.Name = "OK_Button"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(37, 37)
        Me.CloseButton.TabIndex = 98
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'InfoButton
        '
        Me.InfoButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.InfoButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.InfoButton.Enabled = False
        Me.InfoButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InfoButton.Image = CType(resources.GetObject("Cancel_Button.Image"), System.Drawing.Image)
        Me.InfoButton.Location = New System.Drawing.Point(122, 264)
        Me.InfoButton.Name = "Cancel_Button"
        Me.InfoButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InfoButton.Size = New System.Drawing.Size(37, 37)
        Me.InfoButton.TabIndex = 99
        Me.InfoButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.InfoButton.UseVisualStyleBackColor = False
        '
        'ClearCheck_Button
        '
        Me.ClearCheck_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClearCheck_Button.Cursor = System.Windows.Forms.Cursors.Default
        Me.ClearCheck_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearCheck_Button.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClearCheck_Button.Image = CType(resources.GetObject("ClearCheck_Button.Image"), System.Drawing.Image)
        Me.ClearCheck_Button.Location = New System.Drawing.Point(203, 264)
        Me.ClearCheck_Button.Name = "ClearCheck_Button"
        Me.ClearCheck_Button.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ClearCheck_Button.Size = New System.Drawing.Size(38, 37)
        Me.ClearCheck_Button.TabIndex = 100
        Me.ClearCheck_Button.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ClearCheck_Button.UseVisualStyleBackColor = False
        '
        'HiddenList
        '
        Me.HiddenList.BackColor = System.Drawing.Color.White
        Me.HiddenList.Cursor = System.Windows.Forms.Cursors.Default
        Me.HiddenList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HiddenList.ForeColor = System.Drawing.Color.Blue
        Me.HiddenList.ItemHeight = 16
        Me.HiddenList.Location = New System.Drawing.Point(48, 276)
        Me.HiddenList.Name = "ListBox1"
        Me.HiddenList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HiddenList.Size = New System.Drawing.Size(193, 36)
        Me.HiddenList.Sorted = True
        Me.HiddenList.TabIndex = 101
        Me.HiddenList.Visible = False
        '
        'SelectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(294, 315)
        Me.Controls.Add(Me.HiddenList)
        Me.Controls.Add(Me.ClearCheck_Button)
        Me.Controls.Add(Me.InfoButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.ItemList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(493, 344)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 344)
        Me.Name = "ContextCondition"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CONTEXT CONDITION"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents ItemList As System.Windows.Forms.ListView
    Friend WithEvents Tips As System.Windows.Forms.ToolTip
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents InfoButton As System.Windows.Forms.Button
    Public WithEvents ClearCheck_Button As System.Windows.Forms.Button
    Public WithEvents HiddenList As System.Windows.Forms.ListBox

End Class

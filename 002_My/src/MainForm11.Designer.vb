<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm11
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm11))
        Me.Click_Close_B = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ShowInfoButton = New System.Windows.Forms.Button()
        Me.ResultList = New System.Windows.Forms.ListView()
        Me.SourceList = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'Click_Close_B
        '
        Me.Click_Close_B.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Click_Close_B.Cursor = System.Windows.Forms.Cursors.Default
        Me.Click_Close_B.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Click_Close_B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Click_Close_B.Image = CType(resources.GetObject("Click_Close_B.Image"), System.Drawing.Image)
        Me.Click_Close_B.Location = New System.Drawing.Point(427, 212)
        Me.Click_Close_B.Name = "Click_Close_B"
        Me.Click_Close_B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Click_Close_B.Size = New System.Drawing.Size(38, 37)
        Me.Click_Close_B.TabIndex = 12
        Me.Click_Close_B.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Click_Close_B.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject("Click_Canc_B.Image"), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(245, 212)
        Me.CancelButton.Name = "Click_Canc_B"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(37, 37)
        Me.CancelButton.TabIndex = 10
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'ShowInfoButton
        '
        Me.ShowInfoButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.ShowInfoButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ShowInfoButton.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowInfoButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowInfoButton.Image = CType(resources.GetObject("Click_Hel_B.Image"), System.Drawing.Image)
        Me.ShowInfoButton.Location = New System.Drawing.Point(336, 212)
        Me.ShowInfoButton.Name = "Click_Hel_B"
        Me.ShowInfoButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInfoButton.Size = New System.Drawing.Size(37, 37)
        Me.ShowInfoButton.TabIndex = 9
        Me.ShowInfoButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ShowInfoButton.UseVisualStyleBackColor = False
        '
        'ResultList
        '
        Me.ResultList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ResultList.BackColor = System.Drawing.SystemColors.Window
        Me.ResultList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ResultList.FullRowSelect = True
        Me.ResultList.GridLines = True
        Me.ResultList.LabelEdit = True
        Me.ResultList.Location = New System.Drawing.Point(245, 6)
        Me.ResultList.MultiSelect = False
        Me.ResultList.Name = "Wei_Dic_Details"
        Me.ResultList.Size = New System.Drawing.Size(220, 200)
        Me.ResultList.TabIndex = 17
        Me.ResultList.UseCompatibleStateImageBehavior = False
        Me.ResultList.View = System.Windows.Forms.View.List
        '
        'SourceList
        '
        Me.SourceList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.SourceList.BackColor = System.Drawing.SystemColors.Window
        Me.SourceList.CheckBoxes = True
        Me.SourceList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SourceList.FullRowSelect = True
        Me.SourceList.GridLines = True
        Me.SourceList.LabelEdit = True
        Me.SourceList.Location = New System.Drawing.Point(12, 6)
        Me.SourceList.MultiSelect = False
        Me.SourceList.Name = "List_terms"
        Me.SourceList.Size = New System.Drawing.Size(220, 200)
        Me.SourceList.TabIndex = 19
        Me.SourceList.UseCompatibleStateImageBehavior = False
        Me.SourceList.View = System.Windows.Forms.View.List
        '
        'MainForm11
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(487, 261)
        Me.ControlBox = False
        Me.Controls.Add(Me.SourceList)
        Me.Controls.Add(Me.Click_Close_B)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ShowInfoButton)
        Me.Controls.Add(Me.ResultList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(493, 290)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(493, 290)
        Me.Name = "dlg_weight_dictionary"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "dlg_weight_dictionary"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents Click_Close_B As System.Windows.Forms.Button
    Public WithEvents ShowInfoButton As System.Windows.Forms.Button
    Public WithEvents ResultList As System.Windows.Forms.ListView
    Public WithEvents SourceList As System.Windows.Forms.ListView
End Class

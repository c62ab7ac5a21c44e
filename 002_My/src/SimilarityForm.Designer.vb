<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SimilarityForm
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
	Public Hints As System.Windows.Forms.ToolTip
	Public WithEvents TopButton As System.Windows.Forms.Button
	Public WithEvents BottomButton As System.Windows.Forms.Button
	Public WithEvents ResultList As System.Windows.Forms.ListBox
	Public OpenDialog As System.Windows.Forms.OpenFileDialog
	Public SaveDialog As System.Windows.Forms.SaveFileDialog
	Public FontChooser As System.Windows.Forms.FontDialog
	Public ColorChooser As System.Windows.Forms.ColorDialog
	Public PrintChooser As System.Windows.Forms.PrintDialog
	Public WithEvents InputBox As System.Windows.Forms.TextBox

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.Hints = New System.Windows.Forms.ToolTip(Me.components)
		Me.TopButton = New System.Windows.Forms.Button()
		Me.BottomButton = New System.Windows.Forms.Button()
		Me.ResultList = New System.Windows.Forms.ListBox()
		Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
		Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
		Me.FontChooser = New System.Windows.Forms.FontDialog()
		Me.ColorChooser = New System.Windows.Forms.ColorDialog()
		Me.PrintChooser = New System.Windows.Forms.PrintDialog()
		Me.InputBox = New System.Windows.Forms.TextBox()
		Me.SuspendLayout()
		'
		'TopButton
		'
		Me.TopButton.BackColor = System.Drawing.SystemColors.Control
		Me.TopButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.TopButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold)
		Me.TopButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TopButton.Location = New System.Drawing.Point(5, 222)
		Me.TopButton.Name = "CMD_F_14_CANCEL"
		Me.TopButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TopButton.Size = New System.Drawing.Size(193, 19)
		Me.TopButton.TabIndex = 3
		Me.TopButton.Text = "OK"
		Me.TopButton.UseVisualStyleBackColor = False
		'
		'BottomButton
		'
		Me.BottomButton.BackColor = System.Drawing.SystemColors.Control
		Me.BottomButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.BottomButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BottomButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BottomButton.Location = New System.Drawing.Point(5, 202)
		Me.BottomButton.Name = "CMD_F_14_COMPUTE"
		Me.BottomButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BottomButton.Size = New System.Drawing.Size(193, 19)
		Me.BottomButton.TabIndex = 2
		Me.BottomButton.Text = "Classical / Nonmetric MDS"
		Me.BottomButton.UseVisualStyleBackColor = False
		'
		'ResultList
		'
		Me.ResultList.BackColor = System.Drawing.Color.White
		Me.ResultList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ResultList.Cursor = System.Windows.Forms.Cursors.Default
		Me.ResultList.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ResultList.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ResultList.ItemHeight = 16
		Me.ResultList.Location = New System.Drawing.Point(4, 3)
		Me.ResultList.Name = "LstF_10"
		Me.ResultList.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ResultList.Size = New System.Drawing.Size(193, 162)
		Me.ResultList.TabIndex = 0
		'
		'InputBox
		'
		Me.InputBox.AcceptsReturn = True
		Me.InputBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.InputBox.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.InputBox.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.InputBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.InputBox.Location = New System.Drawing.Point(4, 170)
		Me.InputBox.MaxLength = 0
		Me.InputBox.Name = "Lbl_F_14_B"
		Me.InputBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.InputBox.Size = New System.Drawing.Size(193, 23)
		Me.InputBox.TabIndex = 1
		'
		'SimilarityForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoSize = True
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(201, 245)
		Me.Controls.Add(Me.TopButton)
		Me.Controls.Add(Me.BottomButton)
		Me.Controls.Add(Me.ResultList)
		Me.Controls.Add(Me.InputBox)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "F_14_Multidimensional_scaling"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Form_Pivot"
		Me.TopMost = True
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Friend Function GetResultList() As System.Windows.Forms.ListBox
		Return ResultList
	End Function

	' Callers size the result list under this name too.
	Friend ReadOnly Property DetailsPanel() As System.Windows.Forms.ListBox
		Get
			Return ResultList
		End Get
	End Property
End Class

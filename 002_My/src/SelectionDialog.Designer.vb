<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SelectionDialog
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public HelpTips As System.Windows.Forms.ToolTip
    Public WithEvents ValueBox As System.Windows.Forms.ComboBox
    Public WithEvents DismissButton As System.Windows.Forms.Button
    Public WithEvents ExtraButton As System.Windows.Forms.Button
    Public WithEvents ApplyButton As System.Windows.Forms.Button
    Public WithEvents OptionButton As System.Windows.Forms.Button
    Public WithEvents MarkerBox As System.Windows.Forms.PictureBox
    Public WithEvents DetailLabel As System.Windows.Forms.Label
    Public WithEvents HelpIcon As System.Windows.Forms.PictureBox
    Public WithEvents SubheadingLabel As System.Windows.Forms.Label
    Public WithEvents HeadingLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents F_AutoCode As System.Windows.Forms.GroupBox
    Friend WithEvents F_Lib As System.Windows.Forms.GroupBox
    Friend WithEvents att As System.Windows.Forms.Label
    Friend WithEvents att1 As System.Windows.Forms.Label
    Friend WithEvents att2 As System.Windows.Forms.Label
    Friend WithEvents wh As System.Windows.Forms.Label
    Friend WithEvents key As System.Windows.Forms.Label
    Friend WithEvents meth As System.Windows.Forms.Label
    Friend WithEvents bun As System.Windows.Forms.Label
    Friend WithEvents sear As System.Windows.Forms.Label

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectionDialog))
        Me.HelpTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpIcon = New System.Windows.Forms.PictureBox()
        Me.ValueBox = New System.Windows.Forms.ComboBox()
        Me.DismissButton = New System.Windows.Forms.Button()
        Me.ExtraButton = New System.Windows.Forms.Button()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.OptionButton = New System.Windows.Forms.Button()
        Me.MarkerBox = New System.Windows.Forms.PictureBox()
        Me.DetailLabel = New System.Windows.Forms.Label()
        Me.SubheadingLabel = New System.Windows.Forms.Label()
        Me.HeadingLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.F_AutoCode = New System.Windows.Forms.GroupBox()
        Me.F_Lib = New System.Windows.Forms.GroupBox()
        Me.att = New System.Windows.Forms.Label()
        Me.att1 = New System.Windows.Forms.Label()
        Me.att2 = New System.Windows.Forms.Label()
        Me.wh = New System.Windows.Forms.Label()
        Me.key = New System.Windows.Forms.Label()
        Me.meth = New System.Windows.Forms.Label()
        Me.bun = New System.Windows.Forms.Label()
        Me.sear = New System.Windows.Forms.Label()
        CType(Me.HelpIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarkerBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HelpIcon
        '
        Me.HelpIcon.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.HelpIcon.Location = New System.Drawing.Point(6, 4)
        Me.HelpIcon.Name = "Image1"
        Me.HelpIcon.Size = New System.Drawing.Size(32, 32)
        Me.HelpIcon.TabIndex = 9
        Me.HelpIcon.TabStop = False
        Me.HelpTips.SetToolTip(Me.HelpIcon, "OK")
        '
        'ValueBox
        '
        Me.ValueBox.BackColor = System.Drawing.SystemColors.Window
        Me.ValueBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValueBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ValueBox.Location = New System.Drawing.Point(36, 81)
        Me.ValueBox.Name = "ComboBoxJOLLY"
        Me.ValueBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueBox.Size = New System.Drawing.Size(111, 21)
        Me.ValueBox.TabIndex = 3
        Me.ValueBox.Visible = False
        '
        'DismissButton
        '
        Me.DismissButton.BackColor = System.Drawing.SystemColors.Control
        Me.DismissButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.DismissButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DismissButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DismissButton.Location = New System.Drawing.Point(33, 81)
        Me.DismissButton.Name = "_Command1_0"
        Me.DismissButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DismissButton.Size = New System.Drawing.Size(113, 24)
        Me.DismissButton.TabIndex = 1
        Me.DismissButton.Text = "OK"
        Me.DismissButton.UseVisualStyleBackColor = False
        '
        'ExtraButton
        '
        Me.ExtraButton.BackColor = System.Drawing.SystemColors.Control
        Me.ExtraButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExtraButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExtraButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExtraButton.Location = New System.Drawing.Point(272, 81)
        Me.ExtraButton.Name = "_Command1_1"
        Me.ExtraButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtraButton.Size = New System.Drawing.Size(113, 24)
        Me.ExtraButton.TabIndex = 3
        Me.ExtraButton.Text = "Guide (ITA)"
        Me.ExtraButton.UseVisualStyleBackColor = False
        '
        'ApplyButton
        '
        Me.ApplyButton.BackColor = System.Drawing.SystemColors.Control
        Me.ApplyButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ApplyButton.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ApplyButton.Location = New System.Drawing.Point(152, 81)
        Me.ApplyButton.Name = "_Command1_2"
        Me.ApplyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ApplyButton.Size = New System.Drawing.Size(113, 24)
        Me.ApplyButton.TabIndex = 2
        Me.ApplyButton.Text = "Guide (ENG)"
        Me.ApplyButton.UseVisualStyleBackColor = False
        '
        'OptionButton
        '
        Me.OptionButton.BackColor = System.Drawing.SystemColors.Control
        Me.OptionButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionButton.Image = CType(resources.GetObject("_Command1_3.Image"), System.Drawing.Image)
        Me.OptionButton.Location = New System.Drawing.Point(355, 4)
        Me.OptionButton.Name = "_Command1_3"
        Me.OptionButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionButton.Size = New System.Drawing.Size(30, 30)
        Me.OptionButton.TabIndex = 4
        Me.OptionButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OptionButton.UseVisualStyleBackColor = False
        Me.OptionButton.Visible = False
        '
        'MarkerBox
        '
        Me.MarkerBox.BackColor = System.Drawing.Color.Transparent
        Me.MarkerBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.MarkerBox.Image = CType(resources.GetObject("_ImmaginiGuidaColab_227.Image"), System.Drawing.Image)
        Me.MarkerBox.Location = New System.Drawing.Point(192, 64)
        Me.MarkerBox.Name = "_ImmaginiGuidaColab_227"
        Me.MarkerBox.Size = New System.Drawing.Size(32, 32)
        Me.MarkerBox.TabIndex = 8
        Me.MarkerBox.TabStop = False
        Me.MarkerBox.Visible = False
        '
        'DetailLabel
        '
        Me.DetailLabel.BackColor = System.Drawing.Color.Transparent
        Me.DetailLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.DetailLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailLabel.Location = New System.Drawing.Point(40, 56)
        Me.DetailLabel.Name = "_ImmaginiGuidaColab_228"
        Me.DetailLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DetailLabel.Size = New System.Drawing.Size(369, 17)
        Me.DetailLabel.TabIndex = 2
        Me.DetailLabel.Text = "Label8"
        Me.DetailLabel.Visible = False
        '
        'SubheadingLabel
        '
        Me.SubheadingLabel.BackColor = System.Drawing.Color.Transparent
        Me.SubheadingLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SubheadingLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubheadingLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SubheadingLabel.Location = New System.Drawing.Point(40, 32)
        Me.SubheadingLabel.Name = "_colore_testo_6"
        Me.SubheadingLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SubheadingLabel.Size = New System.Drawing.Size(369, 17)
        Me.SubheadingLabel.TabIndex = 1
        Me.SubheadingLabel.Text = "Label8"
        Me.SubheadingLabel.Visible = False
        '
        'HeadingLabel
        '
        Me.HeadingLabel.BackColor = System.Drawing.Color.Transparent
        Me.HeadingLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeadingLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeadingLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HeadingLabel.Location = New System.Drawing.Point(40, 8)
        Me.HeadingLabel.Name = "_colore_testo_7"
        Me.HeadingLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeadingLabel.Size = New System.Drawing.Size(369, 17)
        Me.HeadingLabel.TabIndex = 0
        Me.HeadingLabel.Text = "Label8"
        Me.HeadingLabel.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 114)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(393, 20)
        Me.Label1.TabIndex = 10
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 138)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(393, 20)
        Me.Label2.TabIndex = 11
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(393, 20)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Label3"
        Me.Label3.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 186)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(393, 20)
        Me.Label6.TabIndex = 13
        Me.Label6.Visible = False
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(12, 210)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(393, 20)
        Me.Text1.TabIndex = 14
        Me.Text1.Visible = False
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(12, 236)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(393, 20)
        Me.Text2.TabIndex = 15
        Me.Text2.Visible = False
        '
        'F_AutoCode
        '
        Me.F_AutoCode.Location = New System.Drawing.Point(12, 262)
        Me.F_AutoCode.Name = "F_AutoCode"
        Me.F_AutoCode.Size = New System.Drawing.Size(393, 40)
        Me.F_AutoCode.TabIndex = 16
        Me.F_AutoCode.TabStop = False
        Me.F_AutoCode.Text = "F_AutoCode"
        Me.F_AutoCode.Visible = False
        '
        'F_Lib
        '
        Me.F_Lib.Location = New System.Drawing.Point(12, 308)
        Me.F_Lib.Name = "F_Lib"
        Me.F_Lib.Size = New System.Drawing.Size(393, 40)
        Me.F_Lib.TabIndex = 17
        Me.F_Lib.TabStop = False
        Me.F_Lib.Text = "F_Lib"
        Me.F_Lib.Visible = False
        '
        'att
        '
        Me.att.Location = New System.Drawing.Point(12, 354)
        Me.att.Name = "att"
        Me.att.Size = New System.Drawing.Size(393, 20)
        Me.att.TabIndex = 18
        Me.att.Visible = False
        '
        'att1
        '
        Me.att1.Location = New System.Drawing.Point(12, 378)
        Me.att1.Name = "att1"
        Me.att1.Size = New System.Drawing.Size(393, 20)
        Me.att1.TabIndex = 19
        Me.att1.Visible = False
        '
        'att2
        '
        Me.att2.Location = New System.Drawing.Point(12, 402)
        Me.att2.Name = "att2"
        Me.att2.Size = New System.Drawing.Size(393, 20)
        Me.att2.TabIndex = 20
        Me.att2.Visible = False
        '
        'wh
        '
        Me.wh.Location = New System.Drawing.Point(12, 426)
        Me.wh.Name = "wh"
        Me.wh.Size = New System.Drawing.Size(393, 20)
        Me.wh.TabIndex = 21
        Me.wh.Visible = False
        '
        'key
        '
        Me.key.Location = New System.Drawing.Point(12, 450)
        Me.key.Name = "key"
        Me.key.Size = New System.Drawing.Size(393, 20)
        Me.key.TabIndex = 22
        Me.key.Text = "key"
        Me.key.Visible = False
        '
        'meth
        '
        Me.meth.Location = New System.Drawing.Point(12, 474)
        Me.meth.Name = "meth"
        Me.meth.Size = New System.Drawing.Size(393, 20)
        Me.meth.TabIndex = 23
        Me.meth.Text = "meth"
        Me.meth.Visible = False
        '
        'bun
        '
        Me.bun.Location = New System.Drawing.Point(12, 498)
        Me.bun.Name = "bun"
        Me.bun.Size = New System.Drawing.Size(393, 20)
        Me.bun.TabIndex = 24
        Me.bun.Text = "bun"
        Me.bun.Visible = False
        '
        'sear
        '
        Me.sear.Location = New System.Drawing.Point(12, 522)
        Me.sear.Name = "sear"
        Me.sear.Size = New System.Drawing.Size(393, 20)
        Me.sear.TabIndex = 25
        Me.sear.Text = "sear"
        Me.sear.Visible = False
        '
        'Form4
        '
        Me.AcceptButton = Me.DismissButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(417, 110)
        Me.ControlBox = False
        Me.Controls.Add(Me.DismissButton)
        Me.Controls.Add(Me.ExtraButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.OptionButton)
        Me.Controls.Add(Me.MarkerBox)
        Me.Controls.Add(Me.DetailLabel)
        Me.Controls.Add(Me.HelpIcon)
        Me.Controls.Add(Me.SubheadingLabel)
        Me.Controls.Add(Me.HeadingLabel)
        Me.Controls.Add(Me.ValueBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.F_AutoCode)
        Me.Controls.Add(Me.F_Lib)
        Me.Controls.Add(Me.att)
        Me.Controls.Add(Me.att1)
        Me.Controls.Add(Me.att2)
        Me.Controls.Add(Me.wh)
        Me.Controls.Add(Me.key)
        Me.Controls.Add(Me.meth)
        Me.Controls.Add(Me.bun)
        Me.Controls.Add(Me.sear)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form4"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LANGUAGE OPTIONS"
        Me.TopMost = True
        CType(Me.HelpIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarkerBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class

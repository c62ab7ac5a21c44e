<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public HelpTips As System.Windows.Forms.ToolTip
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents FourthLinkButton As System.Windows.Forms.Button
    Public WithEvents ThirdLinkButton As System.Windows.Forms.Button
    Public WithEvents SecondLinkButton As System.Windows.Forms.Button
    Public WithEvents TopLinkButton As System.Windows.Forms.Button
    Public WithEvents OptOutCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents FooterLabel As System.Windows.Forms.Label
    Public WithEvents TitleLabel As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InfoForm))
        Me.HelpTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.FourthLinkButton = New System.Windows.Forms.Button()
        Me.ThirdLinkButton = New System.Windows.Forms.Button()
        Me.SecondLinkButton = New System.Windows.Forms.Button()
        Me.TopLinkButton = New System.Windows.Forms.Button()
        Me.OptOutCheckBox = New System.Windows.Forms.CheckBox()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Location = New System.Drawing.Point(329, 224)
        Me.CloseButton.Name = "BtOkTopicMgt"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(67, 25)
        Me.CloseButton.TabIndex = 7
        Me.CloseButton.Text = "OK"
        Me.CloseButton.UseVisualStyleBackColor = False
        Me.CloseButton.Visible = False
        '
        'FourthLinkButton
        '
        Me.FourthLinkButton.BackColor = System.Drawing.SystemColors.Control
        Me.FourthLinkButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FourthLinkButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthLinkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FourthLinkButton.Location = New System.Drawing.Point(179, 184)
        Me.FourthLinkButton.Name = "bt_PrintFile"
        Me.FourthLinkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FourthLinkButton.Size = New System.Drawing.Size(217, 25)
        Me.FourthLinkButton.TabIndex = 6
        Me.FourthLinkButton.Text = "Print cluster assignment"
        Me.FourthLinkButton.UseVisualStyleBackColor = False
        '
        'ThirdLinkButton
        '
        Me.ThirdLinkButton.BackColor = System.Drawing.SystemColors.Control
        Me.ThirdLinkButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThirdLinkButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdLinkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThirdLinkButton.Location = New System.Drawing.Point(179, 144)
        Me.ThirdLinkButton.Name = "BtCancelThes"
        Me.ThirdLinkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdLinkButton.Size = New System.Drawing.Size(217, 25)
        Me.ThirdLinkButton.TabIndex = 5
        Me.ThirdLinkButton.Text = "Print cluster assignment"
        Me.ThirdLinkButton.UseVisualStyleBackColor = False
        '
        'SecondLinkButton
        '
        Me.SecondLinkButton.BackColor = System.Drawing.SystemColors.Control
        Me.SecondLinkButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SecondLinkButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondLinkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondLinkButton.Location = New System.Drawing.Point(17, 88)
        Me.SecondLinkButton.Name = "Btn_Open_Forma"
        Me.SecondLinkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondLinkButton.Size = New System.Drawing.Size(217, 25)
        Me.SecondLinkButton.TabIndex = 4
        Me.SecondLinkButton.Text = "Edit the .iql file"
        Me.SecondLinkButton.UseVisualStyleBackColor = False
        '
        'TopLinkButton
        '
        Me.TopLinkButton.BackColor = System.Drawing.SystemColors.Control
        Me.TopLinkButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TopLinkButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopLinkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TopLinkButton.Location = New System.Drawing.Point(16, 47)
        Me.TopLinkButton.Name = "Btn_Open_File"
        Me.TopLinkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TopLinkButton.Size = New System.Drawing.Size(217, 25)
        Me.TopLinkButton.TabIndex = 3
        Me.TopLinkButton.Text = "Open cluster assignment"
        Me.TopLinkButton.UseVisualStyleBackColor = False
        '
        'OptOutCheckBox
        '
        Me.OptOutCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.OptOutCheckBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptOutCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptOutCheckBox.Location = New System.Drawing.Point(17, 232)
        Me.OptOutCheckBox.Name = "OtherOptions"
        Me.OptOutCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptOutCheckBox.Size = New System.Drawing.Size(15, 15)
        Me.OptOutCheckBox.TabIndex = 1
        Me.OptOutCheckBox.Text = "CheckBox1"
        Me.OptOutCheckBox.UseVisualStyleBackColor = True
        Me.OptOutCheckBox.Visible = False
        '
        'FooterLabel
        '
        Me.FooterLabel.BackColor = System.Drawing.Color.Transparent
        Me.FooterLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FooterLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FooterLabel.Location = New System.Drawing.Point(40, 232)
        Me.FooterLabel.Name = "LblInstruction1"
        Me.FooterLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FooterLabel.Size = New System.Drawing.Size(241, 25)
        Me.FooterLabel.TabIndex = 2
        Me.FooterLabel.Text = "Other Options"
        Me.FooterLabel.Visible = False
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TitleLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TitleLabel.Location = New System.Drawing.Point(17, 16)
        Me.TitleLabel.Name = "LblNoteInstruction"
        Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleLabel.Size = New System.Drawing.Size(201, 25)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "Files *.iql"
        '
        'InfoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightCyan
        Me.ClientSize = New System.Drawing.Size(411, 224)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.FourthLinkButton)
        Me.Controls.Add(Me.ThirdLinkButton)
        Me.Controls.Add(Me.SecondLinkButton)
        Me.Controls.Add(Me.TopLinkButton)
        Me.Controls.Add(Me.OptOutCheckBox)
        Me.Controls.Add(Me.FooterLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InfoForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "K-MEDOIDS OPTIONS"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class

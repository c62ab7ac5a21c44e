<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm17
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm17))
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.GetOkButton = New System.Windows.Forms.Button
        Me.InfoBox = New System.Windows.Forms.Button
        Me.GetHelpButton = New System.Windows.Forms.Button
        Me.GetTargetList = New System.Windows.Forms.ListView
        Me.GetStatusLabel = New System.Windows.Forms.Label
        Me.GetSelectedNameBox = New System.Windows.Forms.TextBox
        Me.GetSourceList = New System.Windows.Forms.ListView
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(12, 230)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = EnvironmentProbe.dgh(-354029764)
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(174, 68)
        Me.TextBox1.TabIndex = 13
        Me.TextBox1.Text = EnvironmentProbe.dgh(-354199716)
        '
        'GetOkButton
        '
        Me.GetOkButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.GetOkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.GetOkButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetOkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetOkButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-354029914)), System.Drawing.Image)
        Me.GetOkButton.Location = New System.Drawing.Point(427, 262)
        Me.GetOkButton.Name = EnvironmentProbe.dgh(-354029889)
        Me.GetOkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetOkButton.Size = New System.Drawing.Size(38, 37)
        Me.GetOkButton.TabIndex = 12
        Me.GetOkButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GetOkButton.UseVisualStyleBackColor = False
        '
        'InfoBox
        '
        Me.InfoBox.BackColor = System.Drawing.SystemColors.Control
        Me.InfoBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.InfoBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.InfoBox.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-354030006)), System.Drawing.Image)
        Me.InfoBox.Location = New System.Drawing.Point(245, 262)
        Me.InfoBox.Name = EnvironmentProbe.dgh(-354029981)
        Me.InfoBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.InfoBox.Size = New System.Drawing.Size(37, 37)
        Me.InfoBox.TabIndex = 10
        Me.InfoBox.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.InfoBox.UseVisualStyleBackColor = False
        '
        'GetHelpButton
        '
        Me.GetHelpButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.GetHelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.GetHelpButton.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetHelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetHelpButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-354029954)), System.Drawing.Image)
        Me.GetHelpButton.Location = New System.Drawing.Point(336, 262)
        Me.GetHelpButton.Name = EnvironmentProbe.dgh(-354030060)
        Me.GetHelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetHelpButton.Size = New System.Drawing.Size(37, 37)
        Me.GetHelpButton.TabIndex = 9
        Me.GetHelpButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GetHelpButton.UseVisualStyleBackColor = False
        '
        'GetTargetList
        '
        Me.GetTargetList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.GetTargetList.BackColor = System.Drawing.SystemColors.Window
        Me.GetTargetList.CheckBoxes = True
        Me.GetTargetList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GetTargetList.FullRowSelect = True
        Me.GetTargetList.GridLines = True
        Me.GetTargetList.LabelEdit = True
        Me.GetTargetList.Location = New System.Drawing.Point(245, 6)
        Me.GetTargetList.MultiSelect = False
        Me.GetTargetList.Name = EnvironmentProbe.dgh(-354037284)
        Me.GetTargetList.Size = New System.Drawing.Size(220, 200)
        Me.GetTargetList.TabIndex = 17
        Me.GetTargetList.UseCompatibleStateImageBehavior = False
        Me.GetTargetList.View = System.Windows.Forms.View.List
        '
        'GetStatusLabel
        '
        Me.GetStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.GetStatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.GetStatusLabel.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354029936), 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetStatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GetStatusLabel.Location = New System.Drawing.Point(253, 212)
        Me.GetStatusLabel.Name = EnvironmentProbe.dgh(-354199771)
        Me.GetStatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetStatusLabel.Size = New System.Drawing.Size(202, 15)
        Me.GetStatusLabel.TabIndex = 14
        Me.GetStatusLabel.Text = EnvironmentProbe.dgh(-354199758)
        Me.GetStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GetSelectedNameBox
        '
        Me.GetSelectedNameBox.Enabled = False
        Me.GetSelectedNameBox.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354055518), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetSelectedNameBox.ForeColor = System.Drawing.Color.Blue
        Me.GetSelectedNameBox.Location = New System.Drawing.Point(245, 230)
        Me.GetSelectedNameBox.Name = EnvironmentProbe.dgh(-354037308)
        Me.GetSelectedNameBox.Size = New System.Drawing.Size(220, 20)
        Me.GetSelectedNameBox.TabIndex = 18
        '
        'GetSourceList
        '
        Me.GetSourceList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.GetSourceList.BackColor = System.Drawing.SystemColors.Window
        Me.GetSourceList.CheckBoxes = True
        Me.GetSourceList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GetSourceList.FullRowSelect = True
        Me.GetSourceList.GridLines = True
        Me.GetSourceList.LabelEdit = True
        Me.GetSourceList.Location = New System.Drawing.Point(12, 6)
        Me.GetSourceList.MultiSelect = False
        Me.GetSourceList.Name = EnvironmentProbe.dgh(-353958481)
        Me.GetSourceList.Size = New System.Drawing.Size(220, 200)
        Me.GetSourceList.TabIndex = 19
        Me.GetSourceList.UseCompatibleStateImageBehavior = False
        Me.GetSourceList.View = System.Windows.Forms.View.List
        '
        'MainForm17
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(487, 314)
        Me.Controls.Add(Me.GetSourceList)
        Me.Controls.Add(Me.GetSelectedNameBox)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.GetOkButton)
        Me.Controls.Add(Me.InfoBox)
        Me.Controls.Add(Me.GetHelpButton)
        Me.Controls.Add(Me.GetTargetList)
        Me.Controls.Add(Me.GetStatusLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(493, 343)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(493, 343)
        Me.Name = EnvironmentProbe.dgh(-354199855)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = EnvironmentProbe.dgh(-354199855)
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents GetOkButton As System.Windows.Forms.Button
    Public WithEvents InfoBox As System.Windows.Forms.Button
    Public WithEvents GetHelpButton As System.Windows.Forms.Button
    Public WithEvents GetTargetList As System.Windows.Forms.ListView
    Public WithEvents GetStatusLabel As System.Windows.Forms.Label
    Friend WithEvents GetSelectedNameBox As System.Windows.Forms.TextBox
    Public WithEvents GetSourceList As System.Windows.Forms.ListView
End Class

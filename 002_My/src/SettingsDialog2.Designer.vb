<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsDialog2
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsDialog2))
        Me.Tooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.FirstInfoLabel = New System.Windows.Forms.Label()
        Me.SecondInfoLabel = New System.Windows.Forms.Label()
        Me.ThirdInfoLabel = New System.Windows.Forms.Label()
        Me.FourthInfoLabel = New System.Windows.Forms.Label()
        Me.FirstNumeric = New System.Windows.Forms.NumericUpDown()
        Me.SecondNumeric = New System.Windows.Forms.NumericUpDown()
        Me.ThirdNumeric = New System.Windows.Forms.NumericUpDown()
        Me.FirstNumericLabel = New System.Windows.Forms.Label()
        Me.SecondNumericLabel = New System.Windows.Forms.Label()
        Me.ThirdNumericLabel = New System.Windows.Forms.Label()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.FourthNumericLabel = New System.Windows.Forms.Label()
        Me.FourthNumeric = New System.Windows.Forms.NumericUpDown()
        CType(Me.FirstNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThirdNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FourthNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject(EnvironmentProbe.GetString(-353939910)), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(524, 11)
        Me.CancelButton.Name = EnvironmentProbe.GetString(-353904917)
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(37, 37)
        Me.CancelButton.TabIndex = 62
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Image = CType(resources.GetObject(EnvironmentProbe.GetString(-354029914)), System.Drawing.Image)
        Me.OkButton.Location = New System.Drawing.Point(523, 56)
        Me.OkButton.Name = EnvironmentProbe.GetString(-354029889)
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(38, 37)
        Me.OkButton.TabIndex = 63
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'FirstInfoLabel
        '
        Me.FirstInfoLabel.BackColor = System.Drawing.Color.Transparent
        Me.FirstInfoLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstInfoLabel.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.FirstInfoLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstInfoLabel.Location = New System.Drawing.Point(12, 11)
        Me.FirstInfoLabel.Name = EnvironmentProbe.GetString(-353995330)
        Me.FirstInfoLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstInfoLabel.Size = New System.Drawing.Size(200, 17)
        Me.FirstInfoLabel.TabIndex = 64
        Me.FirstInfoLabel.Text = EnvironmentProbe.GetString(-353584274)
        '
        'SecondInfoLabel
        '
        Me.SecondInfoLabel.BackColor = System.Drawing.Color.Transparent
        Me.SecondInfoLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondInfoLabel.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.SecondInfoLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondInfoLabel.Location = New System.Drawing.Point(231, 11)
        Me.SecondInfoLabel.Name = EnvironmentProbe.GetString(-353996125)
        Me.SecondInfoLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondInfoLabel.Size = New System.Drawing.Size(200, 17)
        Me.SecondInfoLabel.TabIndex = 65
        Me.SecondInfoLabel.Text = EnvironmentProbe.GetString(-354166994)
        '
        'ThirdInfoLabel
        '
        Me.ThirdInfoLabel.BackColor = System.Drawing.Color.Transparent
        Me.ThirdInfoLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThirdInfoLabel.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.ThirdInfoLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThirdInfoLabel.Location = New System.Drawing.Point(12, 41)
        Me.ThirdInfoLabel.Name = EnvironmentProbe.GetString(-353995279)
        Me.ThirdInfoLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdInfoLabel.Size = New System.Drawing.Size(200, 17)
        Me.ThirdInfoLabel.TabIndex = 66
        Me.ThirdInfoLabel.Text = EnvironmentProbe.GetString(-353584262)
        '
        'FourthInfoLabel
        '
        Me.FourthInfoLabel.BackColor = System.Drawing.Color.Transparent
        Me.FourthInfoLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FourthInfoLabel.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.FourthInfoLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FourthInfoLabel.Location = New System.Drawing.Point(231, 41)
        Me.FourthInfoLabel.Name = EnvironmentProbe.GetString(-353584369)
        Me.FourthInfoLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FourthInfoLabel.Size = New System.Drawing.Size(200, 17)
        Me.FourthInfoLabel.TabIndex = 67
        Me.FourthInfoLabel.Text = EnvironmentProbe.GetString(-353584365)
        '
        'FirstNumeric
        '
        Me.FirstNumeric.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354055518), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstNumeric.Location = New System.Drawing.Point(176, 73)
        Me.FirstNumeric.Name = EnvironmentProbe.GetString(-353584352)
        Me.FirstNumeric.ReadOnly = True
        Me.FirstNumeric.Size = New System.Drawing.Size(50, 20)
        Me.FirstNumeric.TabIndex = 68
        Me.FirstNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SecondNumeric
        '
        Me.SecondNumeric.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354055518), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondNumeric.Location = New System.Drawing.Point(286, 73)
        Me.SecondNumeric.Name = EnvironmentProbe.GetString(-353584330)
        Me.SecondNumeric.ReadOnly = True
        Me.SecondNumeric.Size = New System.Drawing.Size(50, 20)
        Me.SecondNumeric.TabIndex = 69
        Me.SecondNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ThirdNumeric
        '
        Me.ThirdNumeric.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354055518), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdNumeric.Location = New System.Drawing.Point(436, 73)
        Me.ThirdNumeric.Name = EnvironmentProbe.GetString(-353584443)
        Me.ThirdNumeric.ReadOnly = True
        Me.ThirdNumeric.Size = New System.Drawing.Size(50, 20)
        Me.ThirdNumeric.TabIndex = 70
        Me.ThirdNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FirstNumericLabel
        '
        Me.FirstNumericLabel.BackColor = System.Drawing.Color.Transparent
        Me.FirstNumericLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstNumericLabel.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.FirstNumericLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstNumericLabel.Location = New System.Drawing.Point(129, 73)
        Me.FirstNumericLabel.Name = EnvironmentProbe.GetString(-354058200)
        Me.FirstNumericLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstNumericLabel.Size = New System.Drawing.Size(40, 20)
        Me.FirstNumericLabel.TabIndex = 71
        Me.FirstNumericLabel.Text = EnvironmentProbe.GetString(-353584428)
        Me.FirstNumericLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SecondNumericLabel
        '
        Me.SecondNumericLabel.BackColor = System.Drawing.Color.Transparent
        Me.SecondNumericLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondNumericLabel.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.SecondNumericLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondNumericLabel.Location = New System.Drawing.Point(236, 73)
        Me.SecondNumericLabel.Name = EnvironmentProbe.GetString(-354057307)
        Me.SecondNumericLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondNumericLabel.Size = New System.Drawing.Size(48, 20)
        Me.SecondNumericLabel.TabIndex = 72
        Me.SecondNumericLabel.Text = EnvironmentProbe.GetString(-353584417)
        Me.SecondNumericLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ThirdNumericLabel
        '
        Me.ThirdNumericLabel.BackColor = System.Drawing.Color.Transparent
        Me.ThirdNumericLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThirdNumericLabel.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.ThirdNumericLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThirdNumericLabel.Location = New System.Drawing.Point(353, 73)
        Me.ThirdNumericLabel.Name = EnvironmentProbe.GetString(-354057343)
        Me.ThirdNumericLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdNumericLabel.Size = New System.Drawing.Size(78, 20)
        Me.ThirdNumericLabel.TabIndex = 73
        Me.ThirdNumericLabel.Text = EnvironmentProbe.GetString(-353584413)
        Me.ThirdNumericLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WarningLabel
        '
        Me.WarningLabel.BackColor = System.Drawing.Color.Transparent
        Me.WarningLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.WarningLabel.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.WarningLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.WarningLabel.Location = New System.Drawing.Point(12, 111)
        Me.WarningLabel.Name = EnvironmentProbe.GetString(-354166982)
        Me.WarningLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WarningLabel.Size = New System.Drawing.Size(557, 19)
        Me.WarningLabel.TabIndex = 74
        Me.WarningLabel.Text = EnvironmentProbe.GetString(-354167095)
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.StatusLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.StatusLabel.Location = New System.Drawing.Point(12, 127)
        Me.StatusLabel.Name = EnvironmentProbe.GetString(-353584388)
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(549, 19)
        Me.StatusLabel.TabIndex = 75
        Me.StatusLabel.Text = EnvironmentProbe.GetString(-353584500)
        '
        'FourthNumericLabel
        '
        Me.FourthNumericLabel.BackColor = System.Drawing.Color.Transparent
        Me.FourthNumericLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FourthNumericLabel.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.75!, System.Drawing.FontStyle.Bold)
        Me.FourthNumericLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FourthNumericLabel.Location = New System.Drawing.Point(12, 73)
        Me.FourthNumericLabel.Name = EnvironmentProbe.GetString(-354057234)
        Me.FourthNumericLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FourthNumericLabel.Size = New System.Drawing.Size(50, 20)
        Me.FourthNumericLabel.TabIndex = 77
        Me.FourthNumericLabel.Text = EnvironmentProbe.GetString(-353584484)
        Me.FourthNumericLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FourthNumeric
        '
        Me.FourthNumeric.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354055518), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthNumeric.Location = New System.Drawing.Point(66, 73)
        Me.FourthNumeric.Name = EnvironmentProbe.GetString(-354167124)
        Me.FourthNumeric.ReadOnly = True
        Me.FourthNumeric.Size = New System.Drawing.Size(50, 20)
        Me.FourthNumeric.TabIndex = 76
        Me.FourthNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SettingsDialog2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(573, 149)
        Me.ControlBox = False
        Me.Controls.Add(Me.FourthNumericLabel)
        Me.Controls.Add(Me.FourthNumeric)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.WarningLabel)
        Me.Controls.Add(Me.ThirdNumericLabel)
        Me.Controls.Add(Me.SecondNumericLabel)
        Me.Controls.Add(Me.FirstNumericLabel)
        Me.Controls.Add(Me.ThirdNumeric)
        Me.Controls.Add(Me.SecondNumeric)
        Me.Controls.Add(Me.FirstNumeric)
        Me.Controls.Add(Me.FourthInfoLabel)
        Me.Controls.Add(Me.ThirdInfoLabel)
        Me.Controls.Add(Me.SecondInfoLabel)
        Me.Controls.Add(Me.FirstInfoLabel)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = EnvironmentProbe.GetString(-353584479)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = EnvironmentProbe.GetString(-354167244)
        Me.TopMost = True
        CType(Me.FirstNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThirdNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FourthNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public Tooltip As System.Windows.Forms.ToolTip
    Public WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public WithEvents FirstInfoLabel As System.Windows.Forms.Label
    Public WithEvents SecondInfoLabel As System.Windows.Forms.Label
    Public WithEvents ThirdInfoLabel As System.Windows.Forms.Label
    Public WithEvents FourthInfoLabel As System.Windows.Forms.Label
    Friend WithEvents FirstNumeric As NumericUpDown
    Friend WithEvents SecondNumeric As NumericUpDown
    Friend WithEvents ThirdNumeric As NumericUpDown
    Public WithEvents FirstNumericLabel As Label
    Public WithEvents SecondNumericLabel As Label
    Public WithEvents ThirdNumericLabel As Label
    Public WithEvents WarningLabel As Label
    Public WithEvents StatusLabel As Label
    Public WithEvents FourthNumericLabel As Label
    Friend WithEvents FourthNumeric As NumericUpDown
End Class

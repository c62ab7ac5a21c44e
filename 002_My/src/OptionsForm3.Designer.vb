<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class OptionsForm3
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm3))
        Me.ToolTipHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.OkButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.SecondModeRadio = New System.Windows.Forms.RadioButton()
        Me.FirstModeRadio = New System.Windows.Forms.RadioButton()
        Me.ThirdModeRadio = New System.Windows.Forms.RadioButton()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.SummaryGroup = New System.Windows.Forms.GroupBox()
        Me.FirstValueLabel = New System.Windows.Forms.Label()
        Me.SecondValueLabel = New System.Windows.Forms.Label()
        Me.ThirdValueLabel = New System.Windows.Forms.Label()
        Me.ModeGroup = New System.Windows.Forms.GroupBox()
        Me.FirstModeLabel = New System.Windows.Forms.Label()
        Me.SecondModeLabel = New System.Windows.Forms.Label()
        Me.ThirdModeLabel = New System.Windows.Forms.Label()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.ThirdOptionRadio = New System.Windows.Forms.RadioButton()
        Me.ThirdOptionLabel = New System.Windows.Forms.Label()
        Me.SecondOptionRadio = New System.Windows.Forms.RadioButton()
        Me.FirstOptionRadio = New System.Windows.Forms.RadioButton()
        Me.FirstOptionLabel = New System.Windows.Forms.Label()
        Me.SecondOptionLabel = New System.Windows.Forms.Label()
        Me.ContentPanel = New System.Windows.Forms.GroupBox()
        Me.SummaryGroup.SuspendLayout()
        Me.ModeGroup.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTipHelp
        '
        Me.ToolTipHelp.BackColor = System.Drawing.Color.LightSteelBlue
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.OkButton.Location = New System.Drawing.Point(461, 353)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(4)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(48, 46)
        Me.OkButton.TabIndex = 23
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.Color.AliceBlue
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(401, 353)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(4)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(46, 46)
        Me.HelpButton.TabIndex = 22
        Me.HelpButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(338, 353)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(46, 46)
        Me.CancelButton.TabIndex = 21
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'SecondModeRadio
        '
        Me.SecondModeRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondModeRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondModeRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondModeRadio.Location = New System.Drawing.Point(20, 58)
        Me.SecondModeRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.SecondModeRadio.Name = "SecondModeRadio"
        Me.SecondModeRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondModeRadio.Size = New System.Drawing.Size(21, 21)
        Me.SecondModeRadio.TabIndex = 10
        Me.SecondModeRadio.TabStop = True
        Me.SecondModeRadio.Text = "*"
        Me.SecondModeRadio.UseVisualStyleBackColor = False
        '
        'FirstModeRadio
        '
        Me.FirstModeRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FirstModeRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstModeRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstModeRadio.Location = New System.Drawing.Point(20, 29)
        Me.FirstModeRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.FirstModeRadio.Name = "FirstModeRadio"
        Me.FirstModeRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstModeRadio.Size = New System.Drawing.Size(21, 21)
        Me.FirstModeRadio.TabIndex = 9
        Me.FirstModeRadio.TabStop = True
        Me.FirstModeRadio.Text = "*"
        Me.FirstModeRadio.UseVisualStyleBackColor = False
        '
        'ThirdModeRadio
        '
        Me.ThirdModeRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ThirdModeRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThirdModeRadio.Enabled = False
        Me.ThirdModeRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThirdModeRadio.Location = New System.Drawing.Point(20, 86)
        Me.ThirdModeRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.ThirdModeRadio.Name = "ThirdModeRadio"
        Me.ThirdModeRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdModeRadio.Size = New System.Drawing.Size(21, 21)
        Me.ThirdModeRadio.TabIndex = 13
        Me.ThirdModeRadio.TabStop = True
        Me.ThirdModeRadio.Text = "*"
        Me.ThirdModeRadio.UseVisualStyleBackColor = False
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.StatusLabel.Location = New System.Drawing.Point(230, 20)
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(250, 21)
        Me.StatusLabel.TabIndex = 21
        Me.StatusLabel.Text = "20 or less"
        '
        'SummaryGroup
        '
        Me.SummaryGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SummaryGroup.Controls.Add(Me.StatusLabel)
        Me.SummaryGroup.Controls.Add(Me.FirstValueLabel)
        Me.SummaryGroup.Controls.Add(Me.SecondValueLabel)
        Me.SummaryGroup.Controls.Add(Me.ThirdValueLabel)
        Me.SummaryGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SummaryGroup.Location = New System.Drawing.Point(19, 11)
        Me.SummaryGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.SummaryGroup.Name = "SummaryGroup"
        Me.SummaryGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.SummaryGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SummaryGroup.Size = New System.Drawing.Size(546, 75)
        Me.SummaryGroup.TabIndex = 28
        Me.SummaryGroup.TabStop = False
        '
        'FirstValueLabel
        '
        Me.FirstValueLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FirstValueLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstValueLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FirstValueLabel.Location = New System.Drawing.Point(230, 50)
        Me.FirstValueLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FirstValueLabel.Name = "FirstValueLabel"
        Me.FirstValueLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstValueLabel.Size = New System.Drawing.Size(239, 21)
        Me.FirstValueLabel.TabIndex = 18
        Me.FirstValueLabel.Text = "400 or less"
        '
        'SecondValueLabel
        '
        Me.SecondValueLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondValueLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondValueLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SecondValueLabel.Location = New System.Drawing.Point(10, 50)
        Me.SecondValueLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SecondValueLabel.Name = "SecondValueLabel"
        Me.SecondValueLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondValueLabel.Size = New System.Drawing.Size(229, 21)
        Me.SecondValueLabel.TabIndex = 17
        Me.SecondValueLabel.Text = "Co-words analysis on A * B "
        '
        'ThirdValueLabel
        '
        Me.ThirdValueLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ThirdValueLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThirdValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdValueLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ThirdValueLabel.Location = New System.Drawing.Point(10, 20)
        Me.ThirdValueLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ThirdValueLabel.Name = "ThirdValueLabel"
        Me.ThirdValueLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdValueLabel.Size = New System.Drawing.Size(219, 21)
        Me.ThirdValueLabel.TabIndex = 16
        Me.ThirdValueLabel.Text = "Thematic analysis  A"
        '
        'ModeGroup
        '
        Me.ModeGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ModeGroup.Controls.Add(Me.ThirdModeRadio)
        Me.ModeGroup.Controls.Add(Me.SecondModeRadio)
        Me.ModeGroup.Controls.Add(Me.FirstModeRadio)
        Me.ModeGroup.Controls.Add(Me.FirstModeLabel)
        Me.ModeGroup.Controls.Add(Me.SecondModeLabel)
        Me.ModeGroup.Controls.Add(Me.ThirdModeLabel)
        Me.ModeGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ModeGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ModeGroup.Location = New System.Drawing.Point(19, 90)
        Me.ModeGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ModeGroup.Name = "ModeGroup"
        Me.ModeGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.ModeGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ModeGroup.Size = New System.Drawing.Size(546, 119)
        Me.ModeGroup.TabIndex = 27
        Me.ModeGroup.TabStop = False
        Me.ModeGroup.Text = "Co-words analysis"
        '
        'FirstModeLabel
        '
        Me.FirstModeLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FirstModeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstModeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstModeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstModeLabel.Location = New System.Drawing.Point(46, 88)
        Me.FirstModeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FirstModeLabel.Name = "FirstModeLabel"
        Me.FirstModeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstModeLabel.Size = New System.Drawing.Size(439, 21)
        Me.FirstModeLabel.TabIndex = 14
        Me.FirstModeLabel.Text = "terms extracted using LEMMATIZATION (nouns-adjectives) "
        '
        'SecondModeLabel
        '
        Me.SecondModeLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondModeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondModeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondModeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondModeLabel.Location = New System.Drawing.Point(46, 59)
        Me.SecondModeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SecondModeLabel.Name = "SecondModeLabel"
        Me.SecondModeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondModeLabel.Size = New System.Drawing.Size(439, 21)
        Me.SecondModeLabel.TabIndex = 12
        Me.SecondModeLabel.Text = "multi-terms as a single terms"
        '
        'ThirdModeLabel
        '
        Me.ThirdModeLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ThirdModeLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThirdModeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdModeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThirdModeLabel.Location = New System.Drawing.Point(46, 30)
        Me.ThirdModeLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ThirdModeLabel.Name = "ThirdModeLabel"
        Me.ThirdModeLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdModeLabel.Size = New System.Drawing.Size(439, 21)
        Me.ThirdModeLabel.TabIndex = 11
        Me.ThirdModeLabel.Text = "words (bag of words) without transformation"
        '
        'OptionsGroup
        '
        Me.OptionsGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionsGroup.Controls.Add(Me.ThirdOptionRadio)
        Me.OptionsGroup.Controls.Add(Me.ThirdOptionLabel)
        Me.OptionsGroup.Controls.Add(Me.SecondOptionRadio)
        Me.OptionsGroup.Controls.Add(Me.FirstOptionRadio)
        Me.OptionsGroup.Controls.Add(Me.FirstOptionLabel)
        Me.OptionsGroup.Controls.Add(Me.SecondOptionLabel)
        Me.OptionsGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.OptionsGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionsGroup.Location = New System.Drawing.Point(19, 217)
        Me.OptionsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup.Name = "OptionsGroup"
        Me.OptionsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.OptionsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionsGroup.Size = New System.Drawing.Size(546, 119)
        Me.OptionsGroup.TabIndex = 26
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "Docs clustering analisys"
        '
        'ThirdOptionRadio
        '
        Me.ThirdOptionRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ThirdOptionRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThirdOptionRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThirdOptionRadio.Location = New System.Drawing.Point(20, 90)
        Me.ThirdOptionRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.ThirdOptionRadio.Name = "ThirdOptionRadio"
        Me.ThirdOptionRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdOptionRadio.Size = New System.Drawing.Size(21, 21)
        Me.ThirdOptionRadio.TabIndex = 29
        Me.ThirdOptionRadio.TabStop = True
        Me.ThirdOptionRadio.Text = "°"
        Me.ThirdOptionRadio.UseVisualStyleBackColor = False
        '
        'ThirdOptionLabel
        '
        Me.ThirdOptionLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ThirdOptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ThirdOptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdOptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ThirdOptionLabel.Location = New System.Drawing.Point(46, 90)
        Me.ThirdOptionLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ThirdOptionLabel.Name = "ThirdOptionLabel"
        Me.ThirdOptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ThirdOptionLabel.Size = New System.Drawing.Size(496, 21)
        Me.ThirdOptionLabel.TabIndex = 28
        Me.ThirdOptionLabel.Text = "hide terms in the clustering process"
        '
        'SecondOptionRadio
        '
        Me.SecondOptionRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondOptionRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondOptionRadio.Enabled = False
        Me.SecondOptionRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondOptionRadio.Location = New System.Drawing.Point(20, 60)
        Me.SecondOptionRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.SecondOptionRadio.Name = "SecondOptionRadio"
        Me.SecondOptionRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondOptionRadio.Size = New System.Drawing.Size(21, 21)
        Me.SecondOptionRadio.TabIndex = 27
        Me.SecondOptionRadio.TabStop = True
        Me.SecondOptionRadio.Text = "°"
        Me.SecondOptionRadio.UseVisualStyleBackColor = False
        '
        'FirstOptionRadio
        '
        Me.FirstOptionRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FirstOptionRadio.Checked = True
        Me.FirstOptionRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstOptionRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstOptionRadio.Location = New System.Drawing.Point(20, 29)
        Me.FirstOptionRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.FirstOptionRadio.Name = "FirstOptionRadio"
        Me.FirstOptionRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstOptionRadio.Size = New System.Drawing.Size(21, 21)
        Me.FirstOptionRadio.TabIndex = 26
        Me.FirstOptionRadio.TabStop = True
        Me.FirstOptionRadio.Text = "*"
        Me.FirstOptionRadio.UseVisualStyleBackColor = False
        '
        'FirstOptionLabel
        '
        Me.FirstOptionLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FirstOptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstOptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstOptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstOptionLabel.Location = New System.Drawing.Point(46, 60)
        Me.FirstOptionLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FirstOptionLabel.Name = "FirstOptionLabel"
        Me.FirstOptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstOptionLabel.Size = New System.Drawing.Size(496, 21)
        Me.FirstOptionLabel.TabIndex = 7
        Me.FirstOptionLabel.Text = "bipartite network (terms/text contexts) "
        '
        'SecondOptionLabel
        '
        Me.SecondOptionLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondOptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondOptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondOptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondOptionLabel.Location = New System.Drawing.Point(44, 29)
        Me.SecondOptionLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SecondOptionLabel.Name = "SecondOptionLabel"
        Me.SecondOptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondOptionLabel.Size = New System.Drawing.Size(498, 21)
        Me.SecondOptionLabel.TabIndex = 6
        Me.SecondOptionLabel.Text = "1-mode network (only terms) "
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.OptionsGroup)
        Me.ContentPanel.Controls.Add(Me.SummaryGroup)
        Me.ContentPanel.Controls.Add(Me.ModeGroup)
        Me.ContentPanel.Controls.Add(Me.OkButton)
        Me.ContentPanel.Controls.Add(Me.HelpButton)
        Me.ContentPanel.Controls.Add(Me.CancelButton)
        Me.ContentPanel.Location = New System.Drawing.Point(4, 4)
        Me.ContentPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ContentPanel.Name = "ContentPanel"
        Me.ContentPanel.Padding = New System.Windows.Forms.Padding(4)
        Me.ContentPanel.Size = New System.Drawing.Size(586, 407)
        Me.ContentPanel.TabIndex = 30
        Me.ContentPanel.TabStop = False
        '
        'OptionsForm3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(591, 424)
        Me.ControlBox = False
        Me.Controls.Add(Me.ContentPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsForm3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AnalysisType"
        Me.TopMost = True
        Me.SummaryGroup.ResumeLayout(False)
        Me.ModeGroup.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        Me.ContentPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents ToolTipHelp As ToolTip
    Public WithEvents OkButton As Button
    Public Shadows WithEvents HelpButton As Button
    Public Shadows WithEvents CancelButton As Button
    Public WithEvents SecondModeRadio As RadioButton
    Public WithEvents FirstModeRadio As RadioButton
    Public WithEvents ThirdModeRadio As RadioButton
    Public WithEvents StatusLabel As Label
    Public WithEvents SummaryGroup As GroupBox
    Public WithEvents FirstValueLabel As Label
    Public WithEvents SecondValueLabel As Label
    Public WithEvents ThirdValueLabel As Label
    Public WithEvents ModeGroup As GroupBox
    Public WithEvents FirstModeLabel As Label
    Public WithEvents SecondModeLabel As Label
    Public WithEvents ThirdModeLabel As Label
    Public WithEvents OptionsGroup As GroupBox
    Friend WithEvents ContentPanel As GroupBox
    Public WithEvents SecondOptionRadio As RadioButton
    Public WithEvents FirstOptionRadio As RadioButton
    Public WithEvents FirstOptionLabel As Label
    Public WithEvents SecondOptionLabel As Label
    Public WithEvents ThirdOptionRadio As RadioButton
    Public WithEvents ThirdOptionLabel As Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OkButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.ComboBox_Department1 = New System.Windows.Forms.ComboBox()
        Me.CategoryGroup = New System.Windows.Forms.GroupBox()
        Me.CategoryCaption = New System.Windows.Forms.Label()
        Me.SourceGroup = New System.Windows.Forms.GroupBox()
        Me.ExtraRadio = New System.Windows.Forms.RadioButton()
        Me.FirstRadio = New System.Windows.Forms.RadioButton()
        Me.SourceHint = New System.Windows.Forms.Label()
        Me.SourceTitle = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.LimitBox = New System.Windows.Forms.ComboBox()
        Me.CountBox = New System.Windows.Forms.ComboBox()
        Me.ResultGroup = New System.Windows.Forms.GroupBox()
        Me.ValueUpDown = New System.Windows.Forms.NumericUpDown()
        Me.cluster_PictureBox = New System.Windows.Forms.PictureBox()
        Me.AutoCountRadio = New System.Windows.Forms.RadioButton()
        Me.DefaultRadio = New System.Windows.Forms.RadioButton()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.LimitLabel = New System.Windows.Forms.Label()
        Me.MainGroup = New System.Windows.Forms.GroupBox()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.StepUpDown = New System.Windows.Forms.NumericUpDown()
        Me.PercentRadio = New System.Windows.Forms.RadioButton()
        Me.FixedRadio = New System.Windows.Forms.RadioButton()
        Me.ChoiceLabel = New System.Windows.Forms.Label()
        Me.FirstChoiceLabel = New System.Windows.Forms.Label()
        Me.SecondChoiceLabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CategoryGroup.SuspendLayout()
        Me.SourceGroup.SuspendLayout()
        Me.ResultGroup.SuspendLayout()
        CType(Me.ValueUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cluster_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainGroup.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        CType(Me.StepUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.LightSteelBlue
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OkButton.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OkButton.Image = CType(resources.GetObject("OkButton.Image"), System.Drawing.Image)
        Me.OkButton.Location = New System.Drawing.Point(536, 381)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(4)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OkButton.Size = New System.Drawing.Size(48, 46)
        Me.OkButton.TabIndex = 19
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.OkButton, "Shortcut key: F1")
        Me.OkButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.Color.AliceBlue
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Image = CType(resources.GetObject("HelpButton.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(450, 381)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(4)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(46, 46)
        Me.HelpButton.TabIndex = 18
        Me.HelpButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.HelpButton, "Shortcut key: Esc")
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton.Image = CType(resources.GetObject("CancelButton.Image"), System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(358, 380)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton.Size = New System.Drawing.Size(46, 46)
        Me.CancelButton.TabIndex = 17
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CancelButton, "Shortcut key F5")
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'ComboBox_Department1
        '
        Me.ComboBox_Department1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ComboBox_Department1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox_Department1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Department1.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_Department1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboBox_Department1.Location = New System.Drawing.Point(311, 19)
        Me.ComboBox_Department1.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_Department1.Name = "ComboBox_Department1"
        Me.ComboBox_Department1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox_Department1.Size = New System.Drawing.Size(223, 25)
        Me.ComboBox_Department1.TabIndex = 24
        '
        'CategoryGroup
        '
        Me.CategoryGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CategoryGroup.Controls.Add(Me.ComboBox_Department1)
        Me.CategoryGroup.Controls.Add(Me.CategoryCaption)
        Me.CategoryGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CategoryGroup.Location = New System.Drawing.Point(11, 298)
        Me.CategoryGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.CategoryGroup.Name = "CategoryGroup"
        Me.CategoryGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.CategoryGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CategoryGroup.Size = New System.Drawing.Size(572, 61)
        Me.CategoryGroup.TabIndex = 16
        Me.CategoryGroup.TabStop = False
        '
        'CategoryCaption
        '
        Me.CategoryCaption.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CategoryCaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.CategoryCaption.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CategoryCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CategoryCaption.Location = New System.Drawing.Point(11, 22)
        Me.CategoryCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CategoryCaption.Name = "CategoryCaption"
        Me.CategoryCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CategoryCaption.Size = New System.Drawing.Size(239, 20)
        Me.CategoryCaption.TabIndex = 25
        Me.CategoryCaption.Text = "Warning: Read-only variables"
        Me.CategoryCaption.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SourceGroup
        '
        Me.SourceGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SourceGroup.Controls.Add(Me.ExtraRadio)
        Me.SourceGroup.Controls.Add(Me.FirstRadio)
        Me.SourceGroup.Controls.Add(Me.SourceHint)
        Me.SourceGroup.Controls.Add(Me.SourceTitle)
        Me.SourceGroup.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SourceGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SourceGroup.Location = New System.Drawing.Point(11, 366)
        Me.SourceGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.SourceGroup.Name = "SourceGroup"
        Me.SourceGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.SourceGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SourceGroup.Size = New System.Drawing.Size(311, 61)
        Me.SourceGroup.TabIndex = 23
        Me.SourceGroup.TabStop = False
        Me.SourceGroup.Text = "Subgraphs:"
        '
        'ExtraRadio
        '
        Me.ExtraRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ExtraRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExtraRadio.Enabled = False
        Me.ExtraRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExtraRadio.Location = New System.Drawing.Point(140, 24)
        Me.ExtraRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.ExtraRadio.Name = "ExtraRadio"
        Me.ExtraRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExtraRadio.Size = New System.Drawing.Size(21, 21)
        Me.ExtraRadio.TabIndex = 24
        Me.ExtraRadio.TabStop = True
        Me.ExtraRadio.Text = "Top 1-10 texts (max 100)"
        Me.ExtraRadio.UseVisualStyleBackColor = False
        '
        'FirstRadio
        '
        Me.FirstRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FirstRadio.Checked = True
        Me.FirstRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstRadio.Location = New System.Drawing.Point(20, 24)
        Me.FirstRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.FirstRadio.Name = "FirstRadio"
        Me.FirstRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstRadio.Size = New System.Drawing.Size(21, 21)
        Me.FirstRadio.TabIndex = 23
        Me.FirstRadio.TabStop = True
        Me.FirstRadio.Text = "All texts"
        Me.FirstRadio.UseVisualStyleBackColor = False
        '
        'SourceHint
        '
        Me.SourceHint.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SourceHint.Cursor = System.Windows.Forms.Cursors.Default
        Me.SourceHint.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceHint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SourceHint.Location = New System.Drawing.Point(164, 26)
        Me.SourceHint.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SourceHint.Name = "SourceHint"
        Me.SourceHint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SourceHint.Size = New System.Drawing.Size(144, 20)
        Me.SourceHint.TabIndex = 9
        Me.SourceHint.Text = "based on"
        '
        'SourceTitle
        '
        Me.SourceTitle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SourceTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.SourceTitle.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SourceTitle.Location = New System.Drawing.Point(42, 26)
        Me.SourceTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SourceTitle.Name = "SourceTitle"
        Me.SourceTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SourceTitle.Size = New System.Drawing.Size(81, 21)
        Me.SourceTitle.TabIndex = 8
        Me.SourceTitle.Text = "based on"
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.StatusLabel.Location = New System.Drawing.Point(15, 24)
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(471, 114)
        Me.StatusLabel.TabIndex = 20
        '
        'LimitBox
        '
        Me.LimitBox.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LimitBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.LimitBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LimitBox.Enabled = False
        Me.LimitBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LimitBox.Location = New System.Drawing.Point(20, 118)
        Me.LimitBox.Margin = New System.Windows.Forms.Padding(4)
        Me.LimitBox.Name = "LimitBox"
        Me.LimitBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LimitBox.Size = New System.Drawing.Size(60, 25)
        Me.LimitBox.TabIndex = 23
        '
        'CountBox
        '
        Me.CountBox.BackColor = System.Drawing.Color.LightSteelBlue
        Me.CountBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.CountBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CountBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CountBox.Location = New System.Drawing.Point(20, 84)
        Me.CountBox.Margin = New System.Windows.Forms.Padding(4)
        Me.CountBox.Name = "CountBox"
        Me.CountBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CountBox.Size = New System.Drawing.Size(60, 25)
        Me.CountBox.TabIndex = 20
        '
        'ResultGroup
        '
        Me.ResultGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ResultGroup.Controls.Add(Me.ValueUpDown)
        Me.ResultGroup.Controls.Add(Me.cluster_PictureBox)
        Me.ResultGroup.Controls.Add(Me.LimitBox)
        Me.ResultGroup.Controls.Add(Me.CountBox)
        Me.ResultGroup.Controls.Add(Me.AutoCountRadio)
        Me.ResultGroup.Controls.Add(Me.DefaultRadio)
        Me.ResultGroup.Controls.Add(Me.WarningLabel)
        Me.ResultGroup.Controls.Add(Me.Label7)
        Me.ResultGroup.Controls.Add(Me.TotalLabel)
        Me.ResultGroup.Controls.Add(Me.LimitLabel)
        Me.ResultGroup.Enabled = False
        Me.ResultGroup.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ResultGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResultGroup.Location = New System.Drawing.Point(11, 11)
        Me.ResultGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.ResultGroup.Name = "ResultGroup"
        Me.ResultGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.ResultGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResultGroup.Size = New System.Drawing.Size(572, 151)
        Me.ResultGroup.TabIndex = 25
        Me.ResultGroup.TabStop = False
        Me.ResultGroup.Text = "Terms:"
        '
        'ValueUpDown
        '
        Me.ValueUpDown.BackColor = System.Drawing.Color.AliceBlue
        Me.ValueUpDown.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueUpDown.Location = New System.Drawing.Point(45, 25)
        Me.ValueUpDown.Margin = New System.Windows.Forms.Padding(4)
        Me.ValueUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValueUpDown.Name = "ValueUpDown"
        Me.ValueUpDown.ReadOnly = True
        Me.ValueUpDown.Size = New System.Drawing.Size(56, 24)
        Me.ValueUpDown.TabIndex = 94
        Me.ValueUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cluster_PictureBox
        '
        Me.cluster_PictureBox.Image = CType(Resources2.ResourceBitmap54(), System.Drawing.Image)
        Me.cluster_PictureBox.Location = New System.Drawing.Point(496, 79)
        Me.cluster_PictureBox.Margin = New System.Windows.Forms.Padding(4)
        Me.cluster_PictureBox.Name = "cluster_PictureBox"
        Me.cluster_PictureBox.Size = New System.Drawing.Size(62, 62)
        Me.cluster_PictureBox.TabIndex = 24
        Me.cluster_PictureBox.TabStop = False
        Me.cluster_PictureBox.Visible = False
        '
        'AutoCountRadio
        '
        Me.AutoCountRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.AutoCountRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.AutoCountRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AutoCountRadio.Location = New System.Drawing.Point(20, 52)
        Me.AutoCountRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.AutoCountRadio.Name = "AutoCountRadio"
        Me.AutoCountRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AutoCountRadio.Size = New System.Drawing.Size(21, 21)
        Me.AutoCountRadio.TabIndex = 17
        Me.AutoCountRadio.Text = "All texts"
        Me.AutoCountRadio.UseVisualStyleBackColor = False
        '
        'DefaultRadio
        '
        Me.DefaultRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.DefaultRadio.Checked = True
        Me.DefaultRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.DefaultRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DefaultRadio.Location = New System.Drawing.Point(20, 28)
        Me.DefaultRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.DefaultRadio.Name = "DefaultRadio"
        Me.DefaultRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DefaultRadio.Size = New System.Drawing.Size(21, 21)
        Me.DefaultRadio.TabIndex = 16
        Me.DefaultRadio.TabStop = True
        Me.DefaultRadio.Text = "All texts"
        Me.DefaultRadio.UseVisualStyleBackColor = False
        '
        'WarningLabel
        '
        Me.WarningLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.WarningLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.WarningLabel.Enabled = False
        Me.WarningLabel.ForeColor = System.Drawing.Color.Red
        Me.WarningLabel.Location = New System.Drawing.Point(90, 120)
        Me.WarningLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.WarningLabel.Name = "WarningLabel"
        Me.WarningLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WarningLabel.Size = New System.Drawing.Size(462, 21)
        Me.WarningLabel.TabIndex = 22
        Me.WarningLabel.Text = "Warning: will crosstabs only Keywords included in the Top group of words"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(90, 89)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(462, 16)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Warning: "
        '
        'TotalLabel
        '
        Me.TotalLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TotalLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TotalLabel.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TotalLabel.Location = New System.Drawing.Point(44, 54)
        Me.TotalLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TotalLabel.Name = "TotalLabel"
        Me.TotalLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TotalLabel.Size = New System.Drawing.Size(515, 21)
        Me.TotalLabel.TabIndex = 19
        Me.TotalLabel.Text = "based on"
        '
        'LimitLabel
        '
        Me.LimitLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LimitLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LimitLabel.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LimitLabel.Location = New System.Drawing.Point(109, 28)
        Me.LimitLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LimitLabel.Name = "LimitLabel"
        Me.LimitLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LimitLabel.Size = New System.Drawing.Size(442, 21)
        Me.LimitLabel.TabIndex = 18
        Me.LimitLabel.Text = "based on"
        '
        'MainGroup
        '
        Me.MainGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MainGroup.Controls.Add(Me.OptionsGroup)
        Me.MainGroup.Controls.Add(Me.CategoryGroup)
        Me.MainGroup.Controls.Add(Me.SourceGroup)
        Me.MainGroup.Controls.Add(Me.ResultGroup)
        Me.MainGroup.Controls.Add(Me.OkButton)
        Me.MainGroup.Controls.Add(Me.HelpButton)
        Me.MainGroup.Controls.Add(Me.CancelButton)
        Me.MainGroup.Location = New System.Drawing.Point(15, 2)
        Me.MainGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.MainGroup.Name = "MainGroup"
        Me.MainGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.MainGroup.Size = New System.Drawing.Size(599, 444)
        Me.MainGroup.TabIndex = 26
        Me.MainGroup.TabStop = False
        '
        'OptionsGroup
        '
        Me.OptionsGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.OptionsGroup.Controls.Add(Me.StepUpDown)
        Me.OptionsGroup.Controls.Add(Me.PercentRadio)
        Me.OptionsGroup.Controls.Add(Me.FixedRadio)
        Me.OptionsGroup.Controls.Add(Me.ChoiceLabel)
        Me.OptionsGroup.Controls.Add(Me.FirstChoiceLabel)
        Me.OptionsGroup.Controls.Add(Me.SecondChoiceLabel)
        Me.OptionsGroup.Controls.Add(Me.Label4)
        Me.OptionsGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OptionsGroup.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold)
        Me.OptionsGroup.ForeColor = System.Drawing.Color.Black
        Me.OptionsGroup.Location = New System.Drawing.Point(11, 170)
        Me.OptionsGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsGroup.Name = "OptionsGroup"
        Me.OptionsGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.OptionsGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionsGroup.Size = New System.Drawing.Size(572, 119)
        Me.OptionsGroup.TabIndex = 96
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "Terms:"
        '
        'StepUpDown
        '
        Me.StepUpDown.BackColor = System.Drawing.Color.AliceBlue
        Me.StepUpDown.Enabled = False
        Me.StepUpDown.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StepUpDown.Location = New System.Drawing.Point(502, 82)
        Me.StepUpDown.Margin = New System.Windows.Forms.Padding(4)
        Me.StepUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.StepUpDown.Name = "StepUpDown"
        Me.StepUpDown.ReadOnly = True
        Me.StepUpDown.Size = New System.Drawing.Size(56, 24)
        Me.StepUpDown.TabIndex = 93
        Me.StepUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PercentRadio
        '
        Me.PercentRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PercentRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.PercentRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PercentRadio.Location = New System.Drawing.Point(20, 70)
        Me.PercentRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.PercentRadio.Name = "PercentRadio"
        Me.PercentRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PercentRadio.Size = New System.Drawing.Size(21, 21)
        Me.PercentRadio.TabIndex = 8
        Me.PercentRadio.TabStop = True
        Me.PercentRadio.Text = "All texts"
        Me.PercentRadio.UseVisualStyleBackColor = False
        '
        'FixedRadio
        '
        Me.FixedRadio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FixedRadio.Checked = True
        Me.FixedRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.FixedRadio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FixedRadio.Location = New System.Drawing.Point(20, 29)
        Me.FixedRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.FixedRadio.Name = "FixedRadio"
        Me.FixedRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FixedRadio.Size = New System.Drawing.Size(21, 21)
        Me.FixedRadio.TabIndex = 7
        Me.FixedRadio.TabStop = True
        Me.FixedRadio.Text = "All texts"
        Me.FixedRadio.UseVisualStyleBackColor = False
        '
        'ChoiceLabel
        '
        Me.ChoiceLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ChoiceLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChoiceLabel.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ChoiceLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChoiceLabel.Location = New System.Drawing.Point(46, 88)
        Me.ChoiceLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ChoiceLabel.Name = "ChoiceLabel"
        Me.ChoiceLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChoiceLabel.Size = New System.Drawing.Size(512, 21)
        Me.ChoiceLabel.TabIndex = 20
        Me.ChoiceLabel.Text = "based on"
        '
        'FirstChoiceLabel
        '
        Me.FirstChoiceLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FirstChoiceLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstChoiceLabel.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FirstChoiceLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FirstChoiceLabel.Location = New System.Drawing.Point(46, 48)
        Me.FirstChoiceLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FirstChoiceLabel.Name = "FirstChoiceLabel"
        Me.FirstChoiceLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstChoiceLabel.Size = New System.Drawing.Size(512, 21)
        Me.FirstChoiceLabel.TabIndex = 14
        Me.FirstChoiceLabel.Text = "based on"
        '
        'SecondChoiceLabel
        '
        Me.SecondChoiceLabel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SecondChoiceLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SecondChoiceLabel.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SecondChoiceLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SecondChoiceLabel.Location = New System.Drawing.Point(46, 71)
        Me.SecondChoiceLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SecondChoiceLabel.Name = "SecondChoiceLabel"
        Me.SecondChoiceLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SecondChoiceLabel.Size = New System.Drawing.Size(512, 21)
        Me.SecondChoiceLabel.TabIndex = 10
        Me.SecondChoiceLabel.Text = "based on"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(46, 30)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(512, 21)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "based on"
        '
        'SettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(622, 460)
        Me.ControlBox = False
        Me.Controls.Add(Me.MainGroup)
        Me.Controls.Add(Me.StatusLabel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration of graphology analysis"
        Me.TopMost = True
        Me.CategoryGroup.ResumeLayout(False)
        Me.SourceGroup.ResumeLayout(False)
        Me.ResultGroup.ResumeLayout(False)
        CType(Me.ValueUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cluster_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainGroup.ResumeLayout(False)
        Me.OptionsGroup.ResumeLayout(False)
        CType(Me.StepUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents OkButton As System.Windows.Forms.Button
    Public Shadows WithEvents HelpButton As System.Windows.Forms.Button
    Public Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Public WithEvents ComboBox_Department1 As System.Windows.Forms.ComboBox
    Public WithEvents CategoryGroup As System.Windows.Forms.GroupBox
    Public WithEvents CategoryCaption As System.Windows.Forms.Label
    Public WithEvents SourceGroup As System.Windows.Forms.GroupBox
    Public WithEvents SourceHint As System.Windows.Forms.Label
    Public WithEvents SourceTitle As System.Windows.Forms.Label
    Public WithEvents StatusLabel As System.Windows.Forms.Label
    Public WithEvents LimitBox As System.Windows.Forms.ComboBox
    Public WithEvents CountBox As System.Windows.Forms.ComboBox
    Public WithEvents ResultGroup As System.Windows.Forms.GroupBox
    Public WithEvents AutoCountRadio As System.Windows.Forms.RadioButton
    Public WithEvents DefaultRadio As System.Windows.Forms.RadioButton
    Public WithEvents WarningLabel As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents TotalLabel As System.Windows.Forms.Label
    Public WithEvents LimitLabel As System.Windows.Forms.Label
    Public WithEvents ExtraRadio As System.Windows.Forms.RadioButton
    Public WithEvents FirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MainGroup As System.Windows.Forms.GroupBox
    Public WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Public WithEvents PercentRadio As System.Windows.Forms.RadioButton
    Public WithEvents FixedRadio As System.Windows.Forms.RadioButton
    Public WithEvents ChoiceLabel As System.Windows.Forms.Label
    Public WithEvents FirstChoiceLabel As System.Windows.Forms.Label
    Public WithEvents SecondChoiceLabel As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents StepUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents cluster_PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ValueUpDown As System.Windows.Forms.NumericUpDown
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm10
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm10))
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.LeftHeaderLabel = New System.Windows.Forms.Label()
        Me.RightHeaderLabel = New System.Windows.Forms.Label()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.ToolTipProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.ListLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ResultsListView = New System.Windows.Forms.ListView()
        Me.ActionPanel = New System.Windows.Forms.Panel()
        Me.SearchGroupBox = New System.Windows.Forms.GroupBox()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ExactMatchRadio = New System.Windows.Forms.RadioButton()
        Me.EndsWithMatchRadio = New System.Windows.Forms.RadioButton()
        Me.SearchIconButton = New System.Windows.Forms.Button()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.SearchCaptionLabel = New System.Windows.Forms.Label()
        Me.StartsWithMatchRadio = New System.Windows.Forms.RadioButton()
        Me.ContainsMatchRadio = New System.Windows.Forms.RadioButton()
        Me.ListsGroupBox = New System.Windows.Forms.GroupBox()
        Me.RefreshIconButton = New System.Windows.Forms.Button()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.ListCaptionLabel = New System.Windows.Forms.Label()
        Me.FilterComboBox = New System.Windows.Forms.ComboBox()
        Me.ClearSelectionButton = New System.Windows.Forms.Button()
        Me.LowerListBox = New System.Windows.Forms.ListBox()
        Me.LowerListRadio = New System.Windows.Forms.RadioButton()
        Me.UpperListRadio = New System.Windows.Forms.RadioButton()
        Me.UpperListBox = New System.Windows.Forms.ListBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PreviewPanel = New System.Windows.Forms.Panel()
        Me.PreviewTextBox = New System.Windows.Forms.RichTextBox()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.ModeGroupBox = New System.Windows.Forms.GroupBox()
        Me.SecondaryModeRadio = New System.Windows.Forms.RadioButton()
        Me.PrimaryModeRadio = New System.Windows.Forms.RadioButton()
        Me.OptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.SignInRadio = New System.Windows.Forms.RadioButton()
        Me.DefaultOptionRadio = New System.Windows.Forms.RadioButton()
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolbarHomeButton = New System.Windows.Forms.ToolStripButton()
        Me.TogglePanelToolButton = New System.Windows.Forms.ToolStripButton()
        Me.ExtraSplitButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.HidePanelMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowPanelMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.ListLayoutPanel.SuspendLayout()
        Me.ActionPanel.SuspendLayout()
        Me.SearchGroupBox.SuspendLayout()
        Me.ListsGroupBox.SuspendLayout()
        Me.PreviewPanel.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ModeGroupBox.SuspendLayout()
        Me.OptionsGroupBox.SuspendLayout()
        Me.MainToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderLabel
        '
        Me.HeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.HeaderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.HeaderLabel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.HeaderLabel.Location = New System.Drawing.Point(352, 11)
        Me.HeaderLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeaderLabel.Size = New System.Drawing.Size(791, 18)
        Me.HeaderLabel.TabIndex = 83
        Me.HeaderLabel.Text = "Label1"
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LeftHeaderLabel
        '
        Me.LeftHeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.LeftHeaderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeftHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeftHeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.LeftHeaderLabel.Location = New System.Drawing.Point(16, 27)
        Me.LeftHeaderLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LeftHeaderLabel.Name = "LeftHeaderLabel"
        Me.LeftHeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LeftHeaderLabel.Size = New System.Drawing.Size(240, 18)
        Me.LeftHeaderLabel.TabIndex = 91
        Me.LeftHeaderLabel.Text = "Label1"
        '
        'RightHeaderLabel
        '
        Me.RightHeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.RightHeaderLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightHeaderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RightHeaderLabel.ForeColor = System.Drawing.Color.Black
        Me.RightHeaderLabel.Location = New System.Drawing.Point(200, 27)
        Me.RightHeaderLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RightHeaderLabel.Name = "RightHeaderLabel"
        Me.RightHeaderLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RightHeaderLabel.Size = New System.Drawing.Size(107, 18)
        Me.RightHeaderLabel.TabIndex = 92
        Me.RightHeaderLabel.Text = "Label4"
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.SystemColors.Control
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ResetButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ResetButton.Location = New System.Drawing.Point(12, 473)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ResetButton.Size = New System.Drawing.Size(193, 18)
        Me.ResetButton.TabIndex = 84
        Me.ResetButton.Text = "BUTTON4"
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'HelpButton
        '
        Me.HelpButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.HelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton.Image = CType(resources.GetObject("HelpButton.Image"), System.Drawing.Image)
        Me.HelpButton.Location = New System.Drawing.Point(143, 622)
        Me.HelpButton.Margin = New System.Windows.Forms.Padding(4)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton.Size = New System.Drawing.Size(49, 46)
        Me.HelpButton.TabIndex = 109
        Me.HelpButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipProvider.SetToolTip(Me.HelpButton, "CHECK")
        Me.HelpButton.UseVisualStyleBackColor = False
        '
        'ExportButton
        '
        Me.ExportButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.ExportButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExportButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExportButton.Image = CType(resources.GetObject("ExportButton.Image"), System.Drawing.Image)
        Me.ExportButton.Location = New System.Drawing.Point(74, 622)
        Me.ExportButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExportButton.Size = New System.Drawing.Size(51, 46)
        Me.ExportButton.TabIndex = 134
        Me.ExportButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipProvider.SetToolTip(Me.ExportButton, "OUTPUT")
        Me.ExportButton.UseVisualStyleBackColor = False
        '
        'ListLayoutPanel
        '
        Me.ListLayoutPanel.ColumnCount = 1
        Me.ListLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ListLayoutPanel.Controls.Add(Me.ResultsListView, 0, 0)
        Me.ListLayoutPanel.Location = New System.Drawing.Point(4, 44)
        Me.ListLayoutPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ListLayoutPanel.Name = "ListLayoutPanel"
        Me.ListLayoutPanel.RowCount = 1
        Me.ListLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ListLayoutPanel.Size = New System.Drawing.Size(400, 604)
        Me.ListLayoutPanel.TabIndex = 107
        '
        'ResultsListView
        '
        Me.ResultsListView.AllowColumnReorder = True
        Me.ResultsListView.AutoArrange = False
        Me.ResultsListView.BackColor = System.Drawing.SystemColors.Window
        Me.ResultsListView.CheckBoxes = True
        Me.ResultsListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsListView.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ResultsListView.GridLines = True
        Me.ResultsListView.HideSelection = False
        Me.ResultsListView.LabelWrap = False
        Me.ResultsListView.Location = New System.Drawing.Point(4, 4)
        Me.ResultsListView.Margin = New System.Windows.Forms.Padding(4)
        Me.ResultsListView.MultiSelect = False
        Me.ResultsListView.Name = "ResultsListView"
        Me.ResultsListView.Size = New System.Drawing.Size(392, 596)
        Me.ResultsListView.TabIndex = 73
        Me.ResultsListView.UseCompatibleStateImageBehavior = False
        Me.ResultsListView.View = System.Windows.Forms.View.Details
        '
        'ActionPanel
        '
        Me.ActionPanel.Controls.Add(Me.ExportButton)
        Me.ActionPanel.Controls.Add(Me.SearchGroupBox)
        Me.ActionPanel.Controls.Add(Me.ListsGroupBox)
        Me.ActionPanel.Controls.Add(Me.CloseButton)
        Me.ActionPanel.Controls.Add(Me.SaveButton)
        Me.ActionPanel.Controls.Add(Me.HelpButton)
        Me.ActionPanel.Location = New System.Drawing.Point(355, 145)
        Me.ActionPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ActionPanel.Name = "ActionPanel"
        Me.ActionPanel.Size = New System.Drawing.Size(269, 672)
        Me.ActionPanel.TabIndex = 108
        '
        'SearchGroupBox
        '
        Me.SearchGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.SearchGroupBox.Controls.Add(Me.SearchButton)
        Me.SearchGroupBox.Controls.Add(Me.ExactMatchRadio)
        Me.SearchGroupBox.Controls.Add(Me.EndsWithMatchRadio)
        Me.SearchGroupBox.Controls.Add(Me.SearchIconButton)
        Me.SearchGroupBox.Controls.Add(Me.SearchTextBox)
        Me.SearchGroupBox.Controls.Add(Me.SearchCaptionLabel)
        Me.SearchGroupBox.Controls.Add(Me.StartsWithMatchRadio)
        Me.SearchGroupBox.Controls.Add(Me.ContainsMatchRadio)
        Me.SearchGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.SearchGroupBox.ForeColor = System.Drawing.Color.White
        Me.SearchGroupBox.Location = New System.Drawing.Point(7, 438)
        Me.SearchGroupBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SearchGroupBox.Name = "SearchGroupBox"
        Me.SearchGroupBox.Padding = New System.Windows.Forms.Padding(4)
        Me.SearchGroupBox.Size = New System.Drawing.Size(256, 176)
        Me.SearchGroupBox.TabIndex = 133
        Me.SearchGroupBox.TabStop = False
        Me.SearchGroupBox.Text = "Corpus"
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.SystemColors.Control
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SearchButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SearchButton.Location = New System.Drawing.Point(11, 137)
        Me.SearchButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SearchButton.Size = New System.Drawing.Size(200, 25)
        Me.SearchButton.TabIndex = 142
        Me.SearchButton.Text = "Apply Corpus filter"
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'ExactMatchRadio
        '
        Me.ExactMatchRadio.AutoSize = True
        Me.ExactMatchRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.ExactMatchRadio.ForeColor = System.Drawing.Color.White
        Me.ExactMatchRadio.Location = New System.Drawing.Point(136, 49)
        Me.ExactMatchRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.ExactMatchRadio.Name = "ExactMatchRadio"
        Me.ExactMatchRadio.Size = New System.Drawing.Size(76, 18)
        Me.ExactMatchRadio.TabIndex = 141
        Me.ExactMatchRadio.Text = "Contexts"
        Me.ExactMatchRadio.UseVisualStyleBackColor = True
        '
        'EndsWithMatchRadio
        '
        Me.EndsWithMatchRadio.AutoSize = True
        Me.EndsWithMatchRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.EndsWithMatchRadio.ForeColor = System.Drawing.Color.White
        Me.EndsWithMatchRadio.Location = New System.Drawing.Point(136, 76)
        Me.EndsWithMatchRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.EndsWithMatchRadio.Name = "EndsWithMatchRadio"
        Me.EndsWithMatchRadio.Size = New System.Drawing.Size(85, 18)
        Me.EndsWithMatchRadio.TabIndex = 140
        Me.EndsWithMatchRadio.Text = "Periods"
        Me.EndsWithMatchRadio.UseVisualStyleBackColor = True
        '
        'SearchIconButton
        '
        Me.SearchIconButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SearchIconButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SearchIconButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchIconButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SearchIconButton.Image = CType(resources.GetObject("SearchIconButton.Image"), System.Drawing.Image)
        Me.SearchIconButton.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.SearchIconButton.Location = New System.Drawing.Point(212, 130)
        Me.SearchIconButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SearchIconButton.Name = "SearchIconButton"
        Me.SearchIconButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SearchIconButton.Size = New System.Drawing.Size(39, 36)
        Me.SearchIconButton.TabIndex = 139
        Me.SearchIconButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SearchIconButton.UseVisualStyleBackColor = False
        '
        'SearchTextBox
        '
        Me.SearchTextBox.AcceptsReturn = True
        Me.SearchTextBox.BackColor = System.Drawing.Color.White
        Me.SearchTextBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SearchTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchTextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SearchTextBox.Location = New System.Drawing.Point(11, 103)
        Me.SearchTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SearchTextBox.MaxLength = 0
        Me.SearchTextBox.Name = "SearchTextBox"
        Me.SearchTextBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SearchTextBox.Size = New System.Drawing.Size(239, 24)
        Me.SearchTextBox.TabIndex = 138
        Me.SearchTextBox.Text = "PERIOD(S) OR CONTEXT(S) NAME(S) SELECTED"
        '
        'SearchCaptionLabel
        '
        Me.SearchCaptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.SearchCaptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SearchCaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchCaptionLabel.ForeColor = System.Drawing.Color.Black
        Me.SearchCaptionLabel.Location = New System.Drawing.Point(8, 21)
        Me.SearchCaptionLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SearchCaptionLabel.Name = "SearchCaptionLabel"
        Me.SearchCaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SearchCaptionLabel.Size = New System.Drawing.Size(227, 22)
        Me.SearchCaptionLabel.TabIndex = 137
        Me.SearchCaptionLabel.Text = "2. SINGLE STRUCTURE SELECTION"
        Me.SearchCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartsWithMatchRadio
        '
        Me.StartsWithMatchRadio.AutoSize = True
        Me.StartsWithMatchRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.StartsWithMatchRadio.ForeColor = System.Drawing.Color.White
        Me.StartsWithMatchRadio.Location = New System.Drawing.Point(11, 76)
        Me.StartsWithMatchRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.StartsWithMatchRadio.Name = "StartsWithMatchRadio"
        Me.StartsWithMatchRadio.Size = New System.Drawing.Size(92, 18)
        Me.StartsWithMatchRadio.TabIndex = 99
        Me.StartsWithMatchRadio.Text = "Categories"
        Me.StartsWithMatchRadio.UseVisualStyleBackColor = True
        '
        'ContainsMatchRadio
        '
        Me.ContainsMatchRadio.AutoSize = True
        Me.ContainsMatchRadio.Checked = True
        Me.ContainsMatchRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.ContainsMatchRadio.ForeColor = System.Drawing.Color.White
        Me.ContainsMatchRadio.Location = New System.Drawing.Point(11, 49)
        Me.ContainsMatchRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.ContainsMatchRadio.Name = "ContainsMatchRadio"
        Me.ContainsMatchRadio.Size = New System.Drawing.Size(107, 18)
        Me.ContainsMatchRadio.TabIndex = 98
        Me.ContainsMatchRadio.TabStop = True
        Me.ContainsMatchRadio.Text = "Unit of text"
        Me.ContainsMatchRadio.UseVisualStyleBackColor = True
        '
        'ListsGroupBox
        '
        Me.ListsGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.ListsGroupBox.Controls.Add(Me.RefreshIconButton)
        Me.ListsGroupBox.Controls.Add(Me.RefreshButton)
        Me.ListsGroupBox.Controls.Add(Me.ListCaptionLabel)
        Me.ListsGroupBox.Controls.Add(Me.FilterComboBox)
        Me.ListsGroupBox.Controls.Add(Me.ClearSelectionButton)
        Me.ListsGroupBox.Controls.Add(Me.LowerListBox)
        Me.ListsGroupBox.Controls.Add(Me.LowerListRadio)
        Me.ListsGroupBox.Controls.Add(Me.UpperListRadio)
        Me.ListsGroupBox.Controls.Add(Me.UpperListBox)
        Me.ListsGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.ListsGroupBox.ForeColor = System.Drawing.Color.White
        Me.ListsGroupBox.Location = New System.Drawing.Point(7, 4)
        Me.ListsGroupBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ListsGroupBox.Name = "ListsGroupBox"
        Me.ListsGroupBox.Padding = New System.Windows.Forms.Padding(4)
        Me.ListsGroupBox.Size = New System.Drawing.Size(256, 434)
        Me.ListsGroupBox.TabIndex = 132
        Me.ListsGroupBox.TabStop = False
        Me.ListsGroupBox.Text = "Corpus"
        '
        'RefreshIconButton
        '
        Me.RefreshIconButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RefreshIconButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RefreshIconButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshIconButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RefreshIconButton.Image = CType(resources.GetObject("RefreshIconButton.Image"), System.Drawing.Image)
        Me.RefreshIconButton.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.RefreshIconButton.Location = New System.Drawing.Point(209, 391)
        Me.RefreshIconButton.Margin = New System.Windows.Forms.Padding(4)
        Me.RefreshIconButton.Name = "RefreshIconButton"
        Me.RefreshIconButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RefreshIconButton.Size = New System.Drawing.Size(39, 36)
        Me.RefreshIconButton.TabIndex = 140
        Me.RefreshIconButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RefreshIconButton.UseVisualStyleBackColor = False
        '
        'RefreshButton
        '
        Me.RefreshButton.BackColor = System.Drawing.SystemColors.Control
        Me.RefreshButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.RefreshButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RefreshButton.Location = New System.Drawing.Point(4, 398)
        Me.RefreshButton.Margin = New System.Windows.Forms.Padding(4)
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RefreshButton.Size = New System.Drawing.Size(200, 25)
        Me.RefreshButton.TabIndex = 132
        Me.RefreshButton.Text = "Apply Corpus filter"
        Me.RefreshButton.UseVisualStyleBackColor = False
        '
        'ListCaptionLabel
        '
        Me.ListCaptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.ListCaptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListCaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListCaptionLabel.ForeColor = System.Drawing.Color.Black
        Me.ListCaptionLabel.Location = New System.Drawing.Point(8, 27)
        Me.ListCaptionLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ListCaptionLabel.Name = "ListCaptionLabel"
        Me.ListCaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListCaptionLabel.Size = New System.Drawing.Size(173, 15)
        Me.ListCaptionLabel.TabIndex = 131
        Me.ListCaptionLabel.Text = "2. SINGLE STRUCTURE SELECTION"
        Me.ListCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FilterComboBox
        '
        Me.FilterComboBox.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FilterComboBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.FilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterComboBox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilterComboBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FilterComboBox.Location = New System.Drawing.Point(148, 48)
        Me.FilterComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.FilterComboBox.Name = "FilterComboBox"
        Me.FilterComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FilterComboBox.Size = New System.Drawing.Size(101, 25)
        Me.FilterComboBox.TabIndex = 130
        '
        'ClearSelectionButton
        '
        Me.ClearSelectionButton.BackColor = System.Drawing.SystemColors.Control
        Me.ClearSelectionButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.ClearSelectionButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearSelectionButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClearSelectionButton.Location = New System.Drawing.Point(4, 366)
        Me.ClearSelectionButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ClearSelectionButton.Name = "ClearSelectionButton"
        Me.ClearSelectionButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ClearSelectionButton.Size = New System.Drawing.Size(247, 25)
        Me.ClearSelectionButton.TabIndex = 129
        Me.ClearSelectionButton.Text = "Single structure filter selection"
        Me.ClearSelectionButton.UseVisualStyleBackColor = False
        '
        'LowerListBox
        '
        Me.LowerListBox.BackColor = System.Drawing.Color.White
        Me.LowerListBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.LowerListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LowerListBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LowerListBox.ItemHeight = 18
        Me.LowerListBox.Location = New System.Drawing.Point(4, 235)
        Me.LowerListBox.Margin = New System.Windows.Forms.Padding(4)
        Me.LowerListBox.Name = "LowerListBox"
        Me.LowerListBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LowerListBox.Size = New System.Drawing.Size(245, 112)
        Me.LowerListBox.Sorted = True
        Me.LowerListBox.TabIndex = 128
        '
        'LowerListRadio
        '
        Me.LowerListRadio.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LowerListRadio.Checked = True
        Me.LowerListRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.LowerListRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.LowerListRadio.ForeColor = System.Drawing.Color.Black
        Me.LowerListRadio.Location = New System.Drawing.Point(11, 208)
        Me.LowerListRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.LowerListRadio.Name = "LowerListRadio"
        Me.LowerListRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LowerListRadio.Size = New System.Drawing.Size(240, 18)
        Me.LowerListRadio.TabIndex = 127
        Me.LowerListRadio.TabStop = True
        Me.LowerListRadio.Text = "The words must be INCLUDED"
        Me.LowerListRadio.UseVisualStyleBackColor = False
        '
        'UpperListRadio
        '
        Me.UpperListRadio.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.UpperListRadio.Checked = True
        Me.UpperListRadio.Cursor = System.Windows.Forms.Cursors.Default
        Me.UpperListRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.UpperListRadio.ForeColor = System.Drawing.Color.Black
        Me.UpperListRadio.Location = New System.Drawing.Point(11, 55)
        Me.UpperListRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.UpperListRadio.Name = "UpperListRadio"
        Me.UpperListRadio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UpperListRadio.Size = New System.Drawing.Size(240, 18)
        Me.UpperListRadio.TabIndex = 126
        Me.UpperListRadio.TabStop = True
        Me.UpperListRadio.Text = "The words must be EXCLUDED"
        Me.UpperListRadio.UseVisualStyleBackColor = False
        '
        'UpperListBox
        '
        Me.UpperListBox.BackColor = System.Drawing.Color.White
        Me.UpperListBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.UpperListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.UpperListBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.UpperListBox.ItemHeight = 18
        Me.UpperListBox.Location = New System.Drawing.Point(4, 78)
        Me.UpperListBox.Margin = New System.Windows.Forms.Padding(4)
        Me.UpperListBox.Name = "UpperListBox"
        Me.UpperListBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UpperListBox.Size = New System.Drawing.Size(245, 112)
        Me.UpperListBox.Sorted = True
        Me.UpperListBox.TabIndex = 125
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Image = CType(resources.GetObject("CloseButton.Image"), System.Drawing.Image)
        Me.CloseButton.Location = New System.Drawing.Point(212, 622)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(49, 46)
        Me.CloseButton.TabIndex = 117
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.SaveButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SaveButton.Image = CType(resources.GetObject("SaveButton.Image"), System.Drawing.Image)
        Me.SaveButton.Location = New System.Drawing.Point(5, 622)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SaveButton.Size = New System.Drawing.Size(49, 46)
        Me.SaveButton.TabIndex = 116
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'PreviewPanel
        '
        Me.PreviewPanel.Controls.Add(Me.PreviewTextBox)
        Me.PreviewPanel.Location = New System.Drawing.Point(625, 69)
        Me.PreviewPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.PreviewPanel.Name = "PreviewPanel"
        Me.PreviewPanel.Size = New System.Drawing.Size(269, 556)
        Me.PreviewPanel.TabIndex = 117
        '
        'PreviewTextBox
        '
        Me.PreviewTextBox.BackColor = System.Drawing.Color.White
        Me.PreviewTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreviewTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewTextBox.ForeColor = System.Drawing.Color.Black
        Me.PreviewTextBox.Location = New System.Drawing.Point(0, 0)
        Me.PreviewTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PreviewTextBox.Name = "PreviewTextBox"
        Me.PreviewTextBox.ReadOnly = True
        Me.PreviewTextBox.Size = New System.Drawing.Size(269, 556)
        Me.PreviewTextBox.TabIndex = 6
        Me.PreviewTextBox.Text = ""
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.LogoPictureBox.Image = CType(resources.GetObject("LogoPictureBox.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(315, 4)
        Me.LogoPictureBox.Margin = New System.Windows.Forms.Padding(4)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(32, 30)
        Me.LogoPictureBox.TabIndex = 118
        Me.LogoPictureBox.TabStop = False
        '
        'ModeGroupBox
        '
        Me.ModeGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.ModeGroupBox.Controls.Add(Me.SecondaryModeRadio)
        Me.ModeGroupBox.Controls.Add(Me.PrimaryModeRadio)
        Me.ModeGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.ModeGroupBox.ForeColor = System.Drawing.Color.White
        Me.ModeGroupBox.Location = New System.Drawing.Point(360, 38)
        Me.ModeGroupBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ModeGroupBox.Name = "ModeGroupBox"
        Me.ModeGroupBox.Padding = New System.Windows.Forms.Padding(4)
        Me.ModeGroupBox.Size = New System.Drawing.Size(256, 48)
        Me.ModeGroupBox.TabIndex = 119
        Me.ModeGroupBox.TabStop = False
        Me.ModeGroupBox.Text = "Corpus"
        '
        'SecondaryModeRadio
        '
        Me.SecondaryModeRadio.AutoSize = True
        Me.SecondaryModeRadio.Enabled = False
        Me.SecondaryModeRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.SecondaryModeRadio.ForeColor = System.Drawing.Color.White
        Me.SecondaryModeRadio.Location = New System.Drawing.Point(127, 17)
        Me.SecondaryModeRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.SecondaryModeRadio.Name = "SecondaryModeRadio"
        Me.SecondaryModeRadio.Size = New System.Drawing.Size(83, 18)
        Me.SecondaryModeRadio.TabIndex = 83
        Me.SecondaryModeRadio.Text = "Periods"
        Me.SecondaryModeRadio.UseVisualStyleBackColor = True
        '
        'PrimaryModeRadio
        '
        Me.PrimaryModeRadio.AutoSize = True
        Me.PrimaryModeRadio.Checked = True
        Me.PrimaryModeRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.PrimaryModeRadio.ForeColor = System.Drawing.Color.White
        Me.PrimaryModeRadio.Location = New System.Drawing.Point(13, 17)
        Me.PrimaryModeRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.PrimaryModeRadio.Name = "PrimaryModeRadio"
        Me.PrimaryModeRadio.Size = New System.Drawing.Size(71, 18)
        Me.PrimaryModeRadio.TabIndex = 82
        Me.PrimaryModeRadio.TabStop = True
        Me.PrimaryModeRadio.Text = "Context"
        Me.PrimaryModeRadio.UseVisualStyleBackColor = True
        '
        'OptionsGroupBox
        '
        Me.OptionsGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.OptionsGroupBox.Controls.Add(Me.SignInRadio)
        Me.OptionsGroupBox.Controls.Add(Me.DefaultOptionRadio)
        Me.OptionsGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.OptionsGroupBox.ForeColor = System.Drawing.Color.White
        Me.OptionsGroupBox.Location = New System.Drawing.Point(360, 94)
        Me.OptionsGroupBox.Margin = New System.Windows.Forms.Padding(4)
        Me.OptionsGroupBox.Name = "OptionsGroupBox"
        Me.OptionsGroupBox.Padding = New System.Windows.Forms.Padding(4)
        Me.OptionsGroupBox.Size = New System.Drawing.Size(256, 48)
        Me.OptionsGroupBox.TabIndex = 120
        Me.OptionsGroupBox.TabStop = False
        Me.OptionsGroupBox.Text = "GroupBox4"
        '
        'SignInRadio
        '
        Me.SignInRadio.AutoSize = True
        Me.SignInRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.SignInRadio.ForeColor = System.Drawing.Color.White
        Me.SignInRadio.Location = New System.Drawing.Point(127, 17)
        Me.SignInRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.SignInRadio.Name = "SignInRadio"
        Me.SignInRadio.Size = New System.Drawing.Size(80, 18)
        Me.SignInRadio.TabIndex = 99
        Me.SignInRadio.Text = "Periods"
        Me.SignInRadio.UseVisualStyleBackColor = True
        '
        'DefaultOptionRadio
        '
        Me.DefaultOptionRadio.AutoSize = True
        Me.DefaultOptionRadio.Checked = True
        Me.DefaultOptionRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold)
        Me.DefaultOptionRadio.ForeColor = System.Drawing.Color.White
        Me.DefaultOptionRadio.Location = New System.Drawing.Point(13, 17)
        Me.DefaultOptionRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.DefaultOptionRadio.Name = "DefaultOptionRadio"
        Me.DefaultOptionRadio.Size = New System.Drawing.Size(85, 18)
        Me.DefaultOptionRadio.TabIndex = 98
        Me.DefaultOptionRadio.TabStop = True
        Me.DefaultOptionRadio.Text = "Contexts"
        Me.DefaultOptionRadio.UseVisualStyleBackColor = True
        '
        'MainToolStrip
        '
        Me.MainToolStrip.BackColor = System.Drawing.Color.White
        Me.MainToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolbarHomeButton, Me.TogglePanelToolButton, Me.ExtraSplitButton, Me.ReportTextBox})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "MainToolStrip"
        Me.MainToolStrip.Size = New System.Drawing.Size(1827, 63)
        Me.MainToolStrip.TabIndex = 123
        Me.MainToolStrip.Text = "MainToolStrip"
        '
        'ToolbarHomeButton
        '
        Me.ToolbarHomeButton.AutoSize = False
        Me.ToolbarHomeButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolbarHomeButton.Image = CType(resources.GetObject("ToolbarHomeButton.Image"), System.Drawing.Image)
        Me.ToolbarHomeButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolbarHomeButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolbarHomeButton.Name = "ToolbarHomeButton"
        Me.ToolbarHomeButton.Size = New System.Drawing.Size(60, 60)
        Me.ToolbarHomeButton.Text = "ToolStripButton1"
        '
        'TogglePanelToolButton
        '
        Me.TogglePanelToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TogglePanelToolButton.Image = CType(Resources2.ResourceBitmap69, System.Drawing.Image)
        Me.TogglePanelToolButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TogglePanelToolButton.Name = "TogglePanelToolButton"
        Me.TogglePanelToolButton.Size = New System.Drawing.Size(29, 60)
        Me.TogglePanelToolButton.Text = "ToolStripButton2"
        '
        'ExtraSplitButton
        '
        Me.ExtraSplitButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HidePanelMenuItem, Me.ShowPanelMenuItem})
        Me.ExtraSplitButton.Name = "ExtraSplitButton"
        Me.ExtraSplitButton.Size = New System.Drawing.Size(19, 60)
        Me.ExtraSplitButton.Visible = False
        '
        'HidePanelMenuItem
        '
        Me.HidePanelMenuItem.Name = "HidePanelMenuItem"
        Me.HidePanelMenuItem.Size = New System.Drawing.Size(142, 26)
        Me.HidePanelMenuItem.Text = "ToolStripMenuItem1"
        '
        'ShowPanelMenuItem
        '
        Me.ShowPanelMenuItem.Name = "ShowPanelMenuItem"
        Me.ShowPanelMenuItem.Size = New System.Drawing.Size(142, 26)
        Me.ShowPanelMenuItem.Text = "ToolStripMenuItem2"
        '
        'ReportTextBox
        '
        Me.ReportTextBox.BackColor = System.Drawing.Color.White
        Me.ReportTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReportTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Bold)
        Me.ReportTextBox.Name = "ReportTextBox"
        Me.ReportTextBox.ReadOnly = True
        Me.ReportTextBox.Size = New System.Drawing.Size(1300, 63)
        Me.ReportTextBox.Text = "xx" & Global.Microsoft.VisualBasic.ChrW(9) & "ö"
        '
        'MainForm10
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1827, 922)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.OptionsGroupBox)
        Me.Controls.Add(Me.ModeGroupBox)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.PreviewPanel)
        Me.Controls.Add(Me.ActionPanel)
        Me.Controls.Add(Me.ListLayoutPanel)
        Me.Controls.Add(Me.RightHeaderLabel)
        Me.Controls.Add(Me.LeftHeaderLabel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MainForm10"
        Me.Text = "MainForm10"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ListLayoutPanel.ResumeLayout(False)
        Me.ActionPanel.ResumeLayout(False)
        Me.SearchGroupBox.ResumeLayout(False)
        Me.SearchGroupBox.PerformLayout()
        Me.ListsGroupBox.ResumeLayout(False)
        Me.PreviewPanel.ResumeLayout(False)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ModeGroupBox.ResumeLayout(False)
        Me.ModeGroupBox.PerformLayout()
        Me.OptionsGroupBox.ResumeLayout(False)
        Me.OptionsGroupBox.PerformLayout()
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents HeaderLabel As Label
    Public WithEvents LeftHeaderLabel As Label
    Public WithEvents RightHeaderLabel As Label
    Public WithEvents ResetButton As Button
    Friend WithEvents ToolTipProvider As ToolTip
    Friend WithEvents ListLayoutPanel As TableLayoutPanel
    Public WithEvents ResultsListView As ListView
    Friend WithEvents ActionPanel As Panel
    Public Shadows WithEvents HelpButton As Button
    Public WithEvents SaveButton As Button
    Friend WithEvents PreviewPanel As Panel
    Friend WithEvents PreviewTextBox As RichTextBox
    Public WithEvents LogoPictureBox As PictureBox
    Public WithEvents CloseButton As Button
    Friend WithEvents ModeGroupBox As GroupBox
    Friend WithEvents SecondaryModeRadio As RadioButton
    Friend WithEvents PrimaryModeRadio As RadioButton
    Friend WithEvents OptionsGroupBox As GroupBox
    Friend WithEvents SignInRadio As RadioButton
    Friend WithEvents DefaultOptionRadio As RadioButton
    Friend WithEvents ListsGroupBox As GroupBox
    Public WithEvents FilterComboBox As ComboBox
    Public WithEvents ClearSelectionButton As Button
    Public WithEvents LowerListBox As ListBox
    Public WithEvents LowerListRadio As RadioButton
    Public WithEvents UpperListRadio As RadioButton
    Public WithEvents UpperListBox As ListBox
    Public WithEvents ListCaptionLabel As Label
    Friend WithEvents SearchGroupBox As GroupBox
    Public WithEvents SearchButton As Button
    Friend WithEvents ExactMatchRadio As RadioButton
    Friend WithEvents EndsWithMatchRadio As RadioButton
    Public WithEvents SearchIconButton As Button
    Public WithEvents SearchTextBox As TextBox
    Public WithEvents SearchCaptionLabel As Label
    Friend WithEvents StartsWithMatchRadio As RadioButton
    Friend WithEvents ContainsMatchRadio As RadioButton
    Public WithEvents RefreshIconButton As Button
    Public WithEvents RefreshButton As Button
    Friend WithEvents MainToolStrip As ToolStrip
    Friend WithEvents ToolbarHomeButton As ToolStripButton
    Friend WithEvents TogglePanelToolButton As ToolStripButton
    Friend WithEvents ExtraSplitButton As ToolStripSplitButton
    Friend WithEvents HidePanelMenuItem As ToolStripMenuItem
    Friend WithEvents ShowPanelMenuItem As ToolStripMenuItem
    Protected WithEvents ReportTextBox As ToolStripTextBox
    Public WithEvents ExportButton As Button
End Class

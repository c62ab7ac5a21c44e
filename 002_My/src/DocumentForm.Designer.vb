<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentForm))
        Me.IconList = New System.Windows.Forms.ImageList(Me.components)
        Me.NLabel1 = New System.Windows.Forms.Label()
        Me.HelpTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GridPanel = New System.Windows.Forms.Panel()
        Me.EntryGrid = New System.Windows.Forms.DataGridView()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.TipButton = New System.Windows.Forms.Button()
        Me.FolderHint = New System.Windows.Forms.PictureBox()
        Me.lblFormatSaving = New System.Windows.Forms.Label()
        Me.SaveFolderButton = New System.Windows.Forms.Button()
        Me.TextLabel = New System.Windows.Forms.Label()
        Me.ContentLabel = New System.Windows.Forms.Label()
        Me.FolderLabel = New System.Windows.Forms.Label()
        Me.FolderButton = New System.Windows.Forms.Button()
        Me.FolderBox = New System.Windows.Forms.TextBox()
        Me.lblNoOfPages = New System.Windows.Forms.Label()
        Me.PathLabel = New System.Windows.Forms.Label()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.NameBox = New System.Windows.Forms.TextBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.UnitGroup = New System.Windows.Forms.GroupBox()
        Me.EntryCombo = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.CategoryHintLabel = New System.Windows.Forms.Label()
        Me.CategoryRadio = New System.Windows.Forms.RadioButton()
        Me.DataRadio = New System.Windows.Forms.RadioButton()
        Me.PageRadio = New System.Windows.Forms.RadioButton()
        Me.TextRadio = New System.Windows.Forms.RadioButton()
        Me.ParagraphRadio = New System.Windows.Forms.RadioButton()
        Me.PhraseRadio = New System.Windows.Forms.RadioButton()
        Me.LineRadio = New System.Windows.Forms.RadioButton()
        Me.ContentBox = New System.Windows.Forms.TextBox()
        Me.GetFileButton = New System.Windows.Forms.Button()
        Me.PathBox = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.NTooltip1 = New Nevron.UI.WinForm.Controls.NTooltip()
        Me.GridPanel.SuspendLayout()
        CType(Me.EntryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.FolderHint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UnitGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'IconList
        '
        Me.IconList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.IconList.ImageSize = New System.Drawing.Size(16, 16)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        '
        'NLabel1
        '
        Me.NLabel1.BackColor = System.Drawing.Color.Transparent
        Me.NLabel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.NLabel1.Font = New System.Drawing.Font("Helvetica Neue", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NLabel1.ForeColor = System.Drawing.Color.Black
        Me.NLabel1.Location = New System.Drawing.Point(5, 11)
        Me.NLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NLabel1.Name = "NLabel1"
        Me.NLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NLabel1.Size = New System.Drawing.Size(690, 26)
        Me.NLabel1.TabIndex = 11
        Me.NLabel1.Text = "TEXTS"
        '
        'GridPanel
        '
        Me.GridPanel.Controls.Add(Me.EntryGrid)
        Me.GridPanel.Location = New System.Drawing.Point(15, 41)
        Me.GridPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.GridPanel.Name = "GridPanel"
        Me.GridPanel.Size = New System.Drawing.Size(938, 538)
        Me.GridPanel.TabIndex = 12
        '
        'EntryGrid
        '
        Me.EntryGrid.AllowUserToAddRows = False
        Me.EntryGrid.AllowUserToDeleteRows = False
        Me.EntryGrid.AllowUserToResizeRows = False
        Me.EntryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.EntryGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EntryGrid.Location = New System.Drawing.Point(0, 0)
        Me.EntryGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.EntryGrid.MultiSelect = False
        Me.EntryGrid.Name = "EntryGrid"
        Me.EntryGrid.ReadOnly = True
        Me.EntryGrid.RowHeadersWidth = 51
        Me.EntryGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.EntryGrid.Size = New System.Drawing.Size(938, 538)
        Me.EntryGrid.TabIndex = 0
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.TipButton)
        Me.MainPanel.Controls.Add(Me.FolderHint)
        Me.MainPanel.Controls.Add(Me.lblFormatSaving)
        Me.MainPanel.Controls.Add(Me.SaveFolderButton)
        Me.MainPanel.Controls.Add(Me.TextLabel)
        Me.MainPanel.Controls.Add(Me.ContentLabel)
        Me.MainPanel.Controls.Add(Me.FolderLabel)
        Me.MainPanel.Controls.Add(Me.FolderButton)
        Me.MainPanel.Controls.Add(Me.FolderBox)
        Me.MainPanel.Controls.Add(Me.lblNoOfPages)
        Me.MainPanel.Controls.Add(Me.PathLabel)
        Me.MainPanel.Controls.Add(Me.NameLabel)
        Me.MainPanel.Controls.Add(Me.SaveButton)
        Me.MainPanel.Controls.Add(Me.NameBox)
        Me.MainPanel.Controls.Add(Me.CloseButton)
        Me.MainPanel.Controls.Add(Me.StatusLabel)
        Me.MainPanel.Controls.Add(Me.UnitGroup)
        Me.MainPanel.Controls.Add(Me.ContentBox)
        Me.MainPanel.Controls.Add(Me.GetFileButton)
        Me.MainPanel.Controls.Add(Me.PathBox)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(1024, 706)
        Me.MainPanel.TabIndex = 13
        '
        'TipButton
        '
        Me.TipButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TipButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TipButton.Font = New System.Drawing.Font("Helvetica Neue", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TipButton.Image = CType(resources.GetObject("TipButton.Image"), System.Drawing.Image)
        Me.TipButton.Location = New System.Drawing.Point(904, 476)
        Me.TipButton.Margin = New System.Windows.Forms.Padding(4)
        Me.TipButton.Name = "TipButton"
        Me.TipButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TipButton.Size = New System.Drawing.Size(49, 46)
        Me.TipButton.TabIndex = 77
        Me.TipButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TipButton.UseVisualStyleBackColor = False
        Me.TipButton.Visible = False
        '
        'FolderHint
        '
        Me.FolderHint.Cursor = System.Windows.Forms.Cursors.Default
        Me.FolderHint.Image = CType(resources.GetObject("FolderHint.Image"), System.Drawing.Image)
        Me.FolderHint.Location = New System.Drawing.Point(960, 529)
        Me.FolderHint.Margin = New System.Windows.Forms.Padding(4)
        Me.FolderHint.Name = "FolderHint"
        Me.FolderHint.Size = New System.Drawing.Size(30, 30)
        Me.FolderHint.TabIndex = 76
        Me.FolderHint.TabStop = False
        Me.FolderHint.Visible = False
        '
        'lblFormatSaving
        '
        Me.lblFormatSaving.AutoSize = True
        Me.lblFormatSaving.Location = New System.Drawing.Point(92, 69)
        Me.lblFormatSaving.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFormatSaving.Name = "lblFormatSaving"
        Me.lblFormatSaving.Size = New System.Drawing.Size(73, 17)
        Me.lblFormatSaving.TabIndex = 41
        Me.lblFormatSaving.Text = "No pages"
        '
        'SaveFolderButton
        '
        Me.SaveFolderButton.Location = New System.Drawing.Point(815, 608)
        Me.SaveFolderButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SaveFolderButton.Name = "SaveFolderButton"
        Me.SaveFolderButton.Size = New System.Drawing.Size(138, 41)
        Me.SaveFolderButton.TabIndex = 40
        Me.SaveFolderButton.Text = "SAUVEGARDER"
        Me.SaveFolderButton.UseVisualStyleBackColor = True
        '
        'TextLabel
        '
        Me.TextLabel.AutoSize = True
        Me.TextLabel.Location = New System.Drawing.Point(28, 112)
        Me.TextLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TextLabel.Name = "TextLabel"
        Me.TextLabel.Size = New System.Drawing.Size(61, 20)
        Me.TextLabel.TabIndex = 39
        Me.TextLabel.Text = "Testo"
        Me.TextLabel.UseCompatibleTextRendering = True
        '
        'ContentLabel
        '
        Me.ContentLabel.AutoSize = True
        Me.ContentLabel.Location = New System.Drawing.Point(35, 91)
        Me.ContentLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ContentLabel.Name = "ContentLabel"
        Me.ContentLabel.Size = New System.Drawing.Size(56, 20)
        Me.ContentLabel.TabIndex = 38
        Me.ContentLabel.Text = "Text :"
        Me.ContentLabel.UseCompatibleTextRendering = True
        '
        'FolderLabel
        '
        Me.FolderLabel.Location = New System.Drawing.Point(8, 534)
        Me.FolderLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FolderLabel.Name = "FolderLabel"
        Me.FolderLabel.Size = New System.Drawing.Size(88, 16)
        Me.FolderLabel.TabIndex = 37
        Me.FolderLabel.Text = "Folder"
        Me.FolderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FolderButton
        '
        Me.FolderButton.Location = New System.Drawing.Point(815, 526)
        Me.FolderButton.Margin = New System.Windows.Forms.Padding(4)
        Me.FolderButton.Name = "FolderButton"
        Me.FolderButton.Size = New System.Drawing.Size(138, 28)
        Me.FolderButton.TabIndex = 36
        Me.FolderButton.Text = "Get file"
        Me.FolderButton.UseVisualStyleBackColor = True
        '
        'FolderBox
        '
        Me.FolderBox.Enabled = False
        Me.FolderBox.Location = New System.Drawing.Point(96, 529)
        Me.FolderBox.Margin = New System.Windows.Forms.Padding(4)
        Me.FolderBox.Name = "FolderBox"
        Me.FolderBox.Size = New System.Drawing.Size(686, 22)
        Me.FolderBox.TabIndex = 35
        '
        'lblNoOfPages
        '
        Me.lblNoOfPages.AutoSize = True
        Me.lblNoOfPages.Location = New System.Drawing.Point(92, 44)
        Me.lblNoOfPages.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNoOfPages.Name = "lblNoOfPages"
        Me.lblNoOfPages.Size = New System.Drawing.Size(73, 17)
        Me.lblNoOfPages.TabIndex = 34
        Me.lblNoOfPages.Text = "No pages"
        '
        'PathLabel
        '
        Me.PathLabel.Location = New System.Drawing.Point(39, 18)
        Me.PathLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PathLabel.Name = "PathLabel"
        Me.PathLabel.Size = New System.Drawing.Size(56, 16)
        Me.PathLabel.TabIndex = 33
        Me.PathLabel.Text = "File"
        Me.PathLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(92, 472)
        Me.NameLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(235, 17)
        Me.NameLabel.TabIndex = 31
        Me.NameLabel.Text = "Folder name"
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(815, 650)
        Me.SaveButton.Margin = New System.Windows.Forms.Padding(4)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(138, 41)
        Me.SaveButton.TabIndex = 29
        Me.SaveButton.Text = "SAVE"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'NameBox
        '
        Me.NameBox.BackColor = System.Drawing.Color.White
        Me.NameBox.Location = New System.Drawing.Point(96, 492)
        Me.NameBox.Margin = New System.Windows.Forms.Padding(4)
        Me.NameBox.MaxLength = 25
        Me.NameBox.Name = "NameBox"
        Me.NameBox.Size = New System.Drawing.Size(299, 22)
        Me.NameBox.TabIndex = 27
        Me.NameBox.Text = "MY_CORPUS"
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(815, 566)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(138, 41)
        Me.CloseButton.TabIndex = 28
        Me.CloseButton.Text = "CLOSE"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.ForeColor = System.Drawing.Color.Red
        Me.StatusLabel.Location = New System.Drawing.Point(405, 500)
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(128, 17)
        Me.StatusLabel.TabIndex = 32
        Me.StatusLabel.Text = "Status"
        Me.StatusLabel.Visible = False
        '
        'UnitGroup
        '
        Me.UnitGroup.Controls.Add(Me.EntryCombo)
        Me.UnitGroup.Controls.Add(Me.CategoryHintLabel)
        Me.UnitGroup.Controls.Add(Me.CategoryRadio)
        Me.UnitGroup.Controls.Add(Me.DataRadio)
        Me.UnitGroup.Controls.Add(Me.PageRadio)
        Me.UnitGroup.Controls.Add(Me.TextRadio)
        Me.UnitGroup.Controls.Add(Me.ParagraphRadio)
        Me.UnitGroup.Controls.Add(Me.PhraseRadio)
        Me.UnitGroup.Controls.Add(Me.LineRadio)
        Me.UnitGroup.Location = New System.Drawing.Point(96, 561)
        Me.UnitGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.UnitGroup.Name = "UnitGroup"
        Me.UnitGroup.Padding = New System.Windows.Forms.Padding(4)
        Me.UnitGroup.Size = New System.Drawing.Size(688, 130)
        Me.UnitGroup.TabIndex = 30
        Me.UnitGroup.TabStop = False
        Me.UnitGroup.Text = "Unit"
        '
        'EntryCombo
        '
        Me.EntryCombo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EntryCombo.Enabled = False
        Me.EntryCombo.ListProperties.CheckBoxDataMember = ""
        Me.EntryCombo.ListProperties.DataSource = Nothing
        Me.EntryCombo.ListProperties.DisplayMember = ""
        Me.EntryCombo.Location = New System.Drawing.Point(492, 41)
        Me.EntryCombo.Margin = New System.Windows.Forms.Padding(4)
        Me.EntryCombo.Name = "EntryCombo"
        Me.EntryCombo.Size = New System.Drawing.Size(182, 40)
        Me.EntryCombo.TabIndex = 29
        Me.EntryCombo.Text = "Categories"
        '
        'CategoryHintLabel
        '
        Me.CategoryHintLabel.AutoSize = True
        Me.CategoryHintLabel.ForeColor = System.Drawing.Color.Red
        Me.CategoryHintLabel.Location = New System.Drawing.Point(168, 20)
        Me.CategoryHintLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CategoryHintLabel.Name = "CategoryHintLabel"
        Me.CategoryHintLabel.Size = New System.Drawing.Size(233, 17)
        Me.CategoryHintLabel.TabIndex = 27
        Me.CategoryHintLabel.Text = "Choose a category"
        Me.CategoryHintLabel.Visible = False
        '
        'CategoryRadio
        '
        Me.CategoryRadio.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CategoryRadio.Image = CType(resources.GetObject("CategoryRadio.Image"), System.Drawing.Image)
        Me.CategoryRadio.Location = New System.Drawing.Point(490, 21)
        Me.CategoryRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.CategoryRadio.Name = "CategoryRadio"
        Me.CategoryRadio.Size = New System.Drawing.Size(188, 96)
        Me.CategoryRadio.TabIndex = 26
        Me.CategoryRadio.TabStop = True
        Me.CategoryRadio.Text = "AUTHOR"
        Me.CategoryRadio.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CategoryRadio.UseVisualStyleBackColor = True
        '
        'DataRadio
        '
        Me.DataRadio.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.DataRadio.Image = CType(resources.GetObject("DataRadio.Image"), System.Drawing.Image)
        Me.DataRadio.Location = New System.Drawing.Point(411, 21)
        Me.DataRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.DataRadio.Name = "DataRadio"
        Me.DataRadio.Size = New System.Drawing.Size(74, 96)
        Me.DataRadio.TabIndex = 25
        Me.DataRadio.TabStop = True
        Me.DataRadio.Text = "DATA"
        Me.DataRadio.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.DataRadio.UseVisualStyleBackColor = True
        '
        'PageRadio
        '
        Me.PageRadio.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PageRadio.Image = CType(resources.GetObject("PageRadio.Image"), System.Drawing.Image)
        Me.PageRadio.Location = New System.Drawing.Point(330, 21)
        Me.PageRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.PageRadio.Name = "PageRadio"
        Me.PageRadio.Size = New System.Drawing.Size(74, 96)
        Me.PageRadio.TabIndex = 24
        Me.PageRadio.TabStop = True
        Me.PageRadio.Text = "PAGE"
        Me.PageRadio.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PageRadio.UseVisualStyleBackColor = True
        '
        'TextRadio
        '
        Me.TextRadio.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TextRadio.Image = CType(resources.GetObject("TextRadio.Image"), System.Drawing.Image)
        Me.TextRadio.Location = New System.Drawing.Point(249, 21)
        Me.TextRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.TextRadio.Name = "TextRadio"
        Me.TextRadio.Size = New System.Drawing.Size(74, 96)
        Me.TextRadio.TabIndex = 23
        Me.TextRadio.TabStop = True
        Me.TextRadio.Text = "TEXT"
        Me.TextRadio.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TextRadio.UseVisualStyleBackColor = True
        '
        'ParagraphRadio
        '
        Me.ParagraphRadio.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ParagraphRadio.Image = CType(resources.GetObject("ParagraphRadio.Image"), System.Drawing.Image)
        Me.ParagraphRadio.Location = New System.Drawing.Point(168, 21)
        Me.ParagraphRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.ParagraphRadio.Name = "ParagraphRadio"
        Me.ParagraphRadio.Size = New System.Drawing.Size(74, 96)
        Me.ParagraphRadio.TabIndex = 22
        Me.ParagraphRadio.TabStop = True
        Me.ParagraphRadio.Text = "PARAGRAPH"
        Me.ParagraphRadio.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ParagraphRadio.UseVisualStyleBackColor = True
        '
        'PhraseRadio
        '
        Me.PhraseRadio.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PhraseRadio.Image = CType(resources.GetObject("PhraseRadio.Image"), System.Drawing.Image)
        Me.PhraseRadio.Location = New System.Drawing.Point(86, 21)
        Me.PhraseRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.PhraseRadio.Name = "PhraseRadio"
        Me.PhraseRadio.Size = New System.Drawing.Size(74, 96)
        Me.PhraseRadio.TabIndex = 21
        Me.PhraseRadio.TabStop = True
        Me.PhraseRadio.Text = "PHRASE"
        Me.PhraseRadio.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PhraseRadio.UseVisualStyleBackColor = True
        '
        'LineRadio
        '
        Me.LineRadio.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.LineRadio.Image = CType(resources.GetObject("LineRadio.Image"), System.Drawing.Image)
        Me.LineRadio.Location = New System.Drawing.Point(5, 21)
        Me.LineRadio.Margin = New System.Windows.Forms.Padding(4)
        Me.LineRadio.Name = "LineRadio"
        Me.LineRadio.Size = New System.Drawing.Size(74, 96)
        Me.LineRadio.TabIndex = 2
        Me.LineRadio.TabStop = True
        Me.LineRadio.Text = "LINE"
        Me.LineRadio.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.LineRadio.UseVisualStyleBackColor = True
        '
        'ContentBox
        '
        Me.ContentBox.BackColor = System.Drawing.SystemColors.Window
        Me.ContentBox.Location = New System.Drawing.Point(96, 91)
        Me.ContentBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ContentBox.Multiline = True
        Me.ContentBox.Name = "ContentBox"
        Me.ContentBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ContentBox.Size = New System.Drawing.Size(855, 376)
        Me.ContentBox.TabIndex = 7
        '
        'GetFileButton
        '
        Me.GetFileButton.Location = New System.Drawing.Point(808, 12)
        Me.GetFileButton.Margin = New System.Windows.Forms.Padding(4)
        Me.GetFileButton.Name = "GetFileButton"
        Me.GetFileButton.Size = New System.Drawing.Size(145, 28)
        Me.GetFileButton.TabIndex = 1
        Me.GetFileButton.Text = "Get file"
        Me.GetFileButton.UseVisualStyleBackColor = True
        '
        'PathBox
        '
        Me.PathBox.Enabled = False
        Me.PathBox.Location = New System.Drawing.Point(96, 12)
        Me.PathBox.Margin = New System.Windows.Forms.Padding(4)
        Me.PathBox.Name = "PathBox"
        Me.PathBox.Size = New System.Drawing.Size(686, 22)
        Me.PathBox.TabIndex = 0
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.AddExtension = False
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "Text files (*.txt)|*.txt"
        Me.OpenFileDialog1.Multiselect = True
        '
        'NTooltip1
        '
        Me.NTooltip1.Content.AutoSizeMask = CType((Nevron.UI.AutoSizeMask.Width Or Nevron.UI.AutoSizeMask.Height), Nevron.UI.AutoSizeMask)
        Me.NTooltip1.Content.Image = Resources2.ResourceBitmap54
        Me.NTooltip1.Content.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NTooltip1.Content.ImageSize = New Nevron.GraphicsCore.NSize(50, 50)
        Me.NTooltip1.Content.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.NTooltip1.Content.TreatAsOneEntity = False
        Me.NTooltip1.Heading.AutoSizeMask = CType((Nevron.UI.AutoSizeMask.Width Or Nevron.UI.AutoSizeMask.Height), Nevron.UI.AutoSizeMask)
        Me.NTooltip1.Heading.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.NTooltip1.Heading.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.NTooltip1.Heading.TreatAsOneEntity = False
        Me.NTooltip1.HideDelay = 100
        Me.NTooltip1.ShowDelay = 300
        '
        'DocumentForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1024, 706)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.GridPanel)
        Me.Controls.Add(Me.NLabel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "DocumentForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Texts"
        Me.TopMost = True
        Me.GridPanel.ResumeLayout(False)
        CType(Me.EntryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        CType(Me.FolderHint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UnitGroup.ResumeLayout(False)
        Me.UnitGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents NLabel1 As System.Windows.Forms.Label
    Friend WithEvents HelpTip As System.Windows.Forms.ToolTip
    Friend WithEvents IconList As System.Windows.Forms.ImageList
    Friend WithEvents GridPanel As System.Windows.Forms.Panel
    Friend WithEvents EntryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents GetFileButton As System.Windows.Forms.Button
    Friend WithEvents PathBox As System.Windows.Forms.TextBox
    Private WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Public WithEvents ContentBox As System.Windows.Forms.TextBox
    Private WithEvents NameLabel As System.Windows.Forms.Label
    Private WithEvents SaveButton As System.Windows.Forms.Button
    Private WithEvents NameBox As System.Windows.Forms.TextBox
    Private WithEvents CloseButton As System.Windows.Forms.Button
    Private WithEvents StatusLabel As System.Windows.Forms.Label
    Private WithEvents UnitGroup As System.Windows.Forms.GroupBox
    Private WithEvents CategoryHintLabel As System.Windows.Forms.Label
    Private WithEvents CategoryRadio As System.Windows.Forms.RadioButton
    Private WithEvents DataRadio As System.Windows.Forms.RadioButton
    Private WithEvents PageRadio As System.Windows.Forms.RadioButton
    Private WithEvents TextRadio As System.Windows.Forms.RadioButton
    Private WithEvents ParagraphRadio As System.Windows.Forms.RadioButton
    Private WithEvents PhraseRadio As System.Windows.Forms.RadioButton
    Private WithEvents LineRadio As System.Windows.Forms.RadioButton
    Private WithEvents PathLabel As System.Windows.Forms.Label
    Private WithEvents lblNoOfPages As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Private WithEvents FolderLabel As System.Windows.Forms.Label
    Friend WithEvents FolderButton As System.Windows.Forms.Button
    Friend WithEvents FolderBox As System.Windows.Forms.TextBox
    Private WithEvents ContentLabel As System.Windows.Forms.Label
    Private WithEvents SaveFolderButton As System.Windows.Forms.Button
    Private WithEvents TextLabel As System.Windows.Forms.Label
    Private WithEvents lblFormatSaving As System.Windows.Forms.Label
    Friend WithEvents EntryCombo As Nevron.UI.WinForm.Controls.NComboBox
    Public WithEvents FolderHint As System.Windows.Forms.PictureBox
    Friend WithEvents NTooltip1 As Nevron.UI.WinForm.Controls.NTooltip
    Public WithEvents TipButton As System.Windows.Forms.Button
End Class

Partial Class MainForm6
    Inherits System.Windows.Forms.Form

    'WARNING: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm6))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SetGroupBox01(New System.Windows.Forms.GroupBox)
        Me.SetButton40(New System.Windows.Forms.Button)
        Me.SetButton02(New System.Windows.Forms.Button)
        Me.SetButton03(New System.Windows.Forms.Button)
        Me.SetButton04(New System.Windows.Forms.Button)
        Me.SetButton05(New System.Windows.Forms.Button)
        Me.SetTextBox06(New System.Windows.Forms.TextBox)
        Me.SetButton07(New System.Windows.Forms.Button)
        Me.SetToolTip08(New System.Windows.Forms.ToolTip(Me._components))
        Me.SetComboBox09(New System.Windows.Forms.ComboBox)
        Me.SetButton10(New System.Windows.Forms.Button)
        Me.SetButton11(New System.Windows.Forms.Button)
        Me.SetButton12(New System.Windows.Forms.Button)
        Me.SetButton39(New System.Windows.Forms.Button)
        Me.SetGalleryHost(New System.Windows.Forms.Panel)
        Me.SetGallery(New Nevron.UI.WinForm.Controls.NGalleryPanel)
        Me.SetGalleryItem50(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetImageList49(New System.Windows.Forms.ImageList(Me._components))
        Me.SetGalleryItem51(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem52(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem53(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem54(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem55(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem56(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem57(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem58(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem59(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem60(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem61(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem62(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem63(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem64(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem65(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem02(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem03(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem04(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem05(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem06(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem07(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem08(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem09(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem10(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem11(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem12(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem13(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem14(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem15(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem16(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem17(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem18(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem19(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem20(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem21(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem22(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem23(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem24(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem25(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem26(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem27(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem28(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem29(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetGalleryItem30(New Nevron.UI.WinForm.Controls.NGalleryItem)
        Me.SetPreviewPicture(New System.Windows.Forms.PictureBox)
        Me.SetChartPego13(New Gigasoft.ProEssentials.Pego)
        Me.SetChartPe3do14(New Gigasoft.ProEssentials.Pe3do)
        Me.SetChartPesgo15(New Gigasoft.ProEssentials.Pesgo)
        Me.SetImageList16(New System.Windows.Forms.ImageList(Me._components))
        Me.SetPrintDialog17(New System.Windows.Forms.PrintDialog)
        Me.SetColorDialog18(New System.Windows.Forms.ColorDialog)
        Me.SetTimer19(New System.Windows.Forms.Timer(Me._components))
        Me.SetComboBox20(New System.Windows.Forms.ComboBox)
        Me.SetOpenFileDialog21(New System.Windows.Forms.OpenFileDialog)
        Me.SetSaveFileDialog22(New System.Windows.Forms.SaveFileDialog)
        Me.SetFontDialog23(New System.Windows.Forms.FontDialog)
        Me.SetComboBox24(New System.Windows.Forms.ComboBox)
        Me.SetGroupBox25(New System.Windows.Forms.GroupBox)
        Me.SetNButton48(New Nevron.UI.WinForm.Controls.NButton)
        Me.SetGroupBox36(New System.Windows.Forms.GroupBox)
        Me.SetComboBox37(New System.Windows.Forms.ComboBox)
        Me.SetButton34(New System.Windows.Forms.Button)
        Me.SetButton35(New System.Windows.Forms.Button)
        Me.SetComboBox26(New System.Windows.Forms.ComboBox)
        Me.SetGroupBox27(New System.Windows.Forms.GroupBox)
        Me.SetComboBox28(New System.Windows.Forms.ComboBox)
        Me.SetGroupBox29(New System.Windows.Forms.GroupBox)
        Me.SetChartPepco30(New Gigasoft.ProEssentials.Pepco)
        Me.SetPanel31(New System.Windows.Forms.Panel)
        Me.SetPagesGrid(New System.Windows.Forms.DataGridView)
        Me.SetContextMenu(New System.Windows.Forms.ContextMenuStrip(Me._components))
        Me.SetContextMenuItemOne(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetContextMenuItemTwo(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetPanel32(New System.Windows.Forms.Panel)
        Me.SetActionButton(New System.Windows.Forms.Button)
        Me.SetPanel33(New System.Windows.Forms.Panel)
        Me.SetLabel38(New System.Windows.Forms.Label)
        Me.SetToolStrip41(New System.Windows.Forms.ToolStrip)
        Me.SetToolStripButton42(New System.Windows.Forms.ToolStripButton)
        Me.SetToolStripButton47(New System.Windows.Forms.ToolStripButton)
        Me.SetToolStripSplitButton43(New System.Windows.Forms.ToolStripSplitButton)
        Me.SetToolStripMenuItem44(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetToolStripMenuItem45(New System.Windows.Forms.ToolStripMenuItem)
        Me.SetToolStripTextBox46(New System.Windows.Forms.ToolStripTextBox)
        Me.SetStatusLabel(New System.Windows.Forms.Label)
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.Label1QB = New System.Windows.Forms.Label()
        Me.LabelRiepilogoVDQ = New System.Windows.Forms.Label()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.SaveTableButton = New System.Windows.Forms.Button()
        Me.ReportFileButton = New System.Windows.Forms.Button()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetGroupBox01().SuspendLayout()
        Me.GetGalleryHost().SuspendLayout()
        CType(Me.GetGallery(), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GetPreviewPicture(), System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetGroupBox25().SuspendLayout()
        Me.GetGroupBox36().SuspendLayout()
        Me.GetPanel31().SuspendLayout()
        CType(Me.GetPagesGrid(), System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GetContextMenu().SuspendLayout()
        Me.GetPanel32().SuspendLayout()
        Me.GetPanel33().SuspendLayout()
        Me.GetToolStrip41().SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox01
        '
        Me.GetGroupBox01().BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GetGroupBox01().Controls.Add(Me.GetButton40())
        Me.GetGroupBox01().Controls.Add(Me.GetButton02())
        Me.GetGroupBox01().Controls.Add(Me.GetButton03())
        Me.GetGroupBox01().Controls.Add(Me.GetButton04())
        Me.GetGroupBox01().Controls.Add(Me.GetButton05())
        Me.GetGroupBox01().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetGroupBox01().ForeColor = System.Drawing.Color.White
        Me.GetGroupBox01().Location = New System.Drawing.Point(7, 6)
        Me.GetGroupBox01().Margin = New System.Windows.Forms.Padding(4)
        Me.GetGroupBox01().Name = EnvironmentProbe.GetString(-353928778)
        Me.GetGroupBox01().Padding = New System.Windows.Forms.Padding(0)
        Me.GetGroupBox01().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetGroupBox01().Size = New System.Drawing.Size(223, 182)
        Me.GetGroupBox01().TabIndex = 69
        Me.GetGroupBox01().TabStop = False
        Me.GetGroupBox01().Text = EnvironmentProbe.GetString(-353928895)
        '
        'Button40
        '
        Me.GetButton40().BackColor = System.Drawing.SystemColors.Control
        Me.GetButton40().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetButton40().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.25!, System.Drawing.FontStyle.Bold)
        Me.GetButton40().ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetButton40().ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetButton40().Location = New System.Drawing.Point(16, 21)
        Me.GetButton40().Margin = New System.Windows.Forms.Padding(4)
        Me.GetButton40().Name = EnvironmentProbe.GetString(-354054803)
        Me.GetButton40().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetButton40().Size = New System.Drawing.Size(193, 28)
        Me.GetButton40().TabIndex = 98
        Me.GetButton40().Text = EnvironmentProbe.GetString(-354054788)
        Me.GetButton40().UseVisualStyleBackColor = False
        '
        'Button02
        '
        Me.GetButton02().BackColor = System.Drawing.SystemColors.Control
        Me.GetButton02().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetButton02().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354030512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetButton02().ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetButton02().Location = New System.Drawing.Point(16, 145)
        Me.GetButton02().Margin = New System.Windows.Forms.Padding(4)
        Me.GetButton02().Name = EnvironmentProbe.GetString(-353928873)
        Me.GetButton02().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetButton02().Size = New System.Drawing.Size(193, 28)
        Me.GetButton02().TabIndex = 48
        Me.GetButton02().Text = EnvironmentProbe.GetString(-353928849)
        Me.GetButton02().UseVisualStyleBackColor = False
        '
        'Button03
        '
        Me.GetButton03().BackColor = System.Drawing.SystemColors.Control
        Me.GetButton03().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetButton03().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354030512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetButton03().ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetButton03().Location = New System.Drawing.Point(16, 113)
        Me.GetButton03().Margin = New System.Windows.Forms.Padding(4)
        Me.GetButton03().Name = EnvironmentProbe.GetString(-353928840)
        Me.GetButton03().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetButton03().Size = New System.Drawing.Size(193, 28)
        Me.GetButton03().TabIndex = 46
        Me.GetButton03().Text = EnvironmentProbe.GetString(-353928945)
        Me.GetButton03().UseVisualStyleBackColor = False
        '
        'Button04
        '
        Me.GetButton04().BackColor = System.Drawing.SystemColors.Control
        Me.GetButton04().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetButton04().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354030512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetButton04().ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetButton04().Location = New System.Drawing.Point(16, 82)
        Me.GetButton04().Margin = New System.Windows.Forms.Padding(4)
        Me.GetButton04().Name = EnvironmentProbe.GetString(-353928935)
        Me.GetButton04().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetButton04().Size = New System.Drawing.Size(193, 28)
        Me.GetButton04().TabIndex = 45
        Me.GetButton04().Text = EnvironmentProbe.GetString(-353928914)
        Me.GetButton04().UseVisualStyleBackColor = False
        '
        'Button05
        '
        Me.GetButton05().BackColor = System.Drawing.SystemColors.Control
        Me.GetButton05().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetButton05().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354030512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetButton05().ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetButton05().Location = New System.Drawing.Point(16, 53)
        Me.GetButton05().Margin = New System.Windows.Forms.Padding(4)
        Me.GetButton05().Name = EnvironmentProbe.GetString(-353928898)
        Me.GetButton05().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetButton05().Size = New System.Drawing.Size(193, 28)
        Me.GetButton05().TabIndex = 44
        Me.GetButton05().Text = EnvironmentProbe.GetString(-353929015)
        Me.GetButton05().UseVisualStyleBackColor = False
        '
        'TextBox06
        '
        Me.GetTextBox06().AcceptsReturn = True
        Me.GetTextBox06().BackColor = System.Drawing.Color.White
        Me.GetTextBox06().BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GetTextBox06().Cursor = System.Windows.Forms.Cursors.IBeam
        Me.GetTextBox06().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetTextBox06().ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GetTextBox06().Location = New System.Drawing.Point(4, 670)
        Me.GetTextBox06().Margin = New System.Windows.Forms.Padding(4)
        Me.GetTextBox06().MaxLength = 0
        Me.GetTextBox06().Name = EnvironmentProbe.GetString(-354036438)
        Me.GetTextBox06().ReadOnly = True
        Me.GetTextBox06().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetTextBox06().Size = New System.Drawing.Size(1053, 14)
        Me.GetTextBox06().TabIndex = 76
        Me.GetTextBox06().Text = EnvironmentProbe.GetString(-354036422)
        '
        'Button07
        '
        Me.GetButton07().BackColor = System.Drawing.SystemColors.Control
        Me.GetButton07().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetButton07().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354030512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetButton07().ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetButton07().Location = New System.Drawing.Point(5, 516)
        Me.GetButton07().Margin = New System.Windows.Forms.Padding(4)
        Me.GetButton07().Name = EnvironmentProbe.GetString(-353928985)
        Me.GetButton07().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetButton07().Size = New System.Drawing.Size(223, 28)
        Me.GetButton07().TabIndex = 82
        Me.GetButton07().Text = EnvironmentProbe.GetString(-353928970)
        Me.GetButton07().UseVisualStyleBackColor = False
        '
        'ComboBox09
        '
        Me.GetComboBox09().BackColor = System.Drawing.SystemColors.Window
        Me.GetComboBox09().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetComboBox09().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetComboBox09().ForeColor = System.Drawing.SystemColors.WindowText
        Me.GetComboBox09().Location = New System.Drawing.Point(248, 11)
        Me.GetComboBox09().Margin = New System.Windows.Forms.Padding(4)
        Me.GetComboBox09().Name = EnvironmentProbe.GetString(-353929076)
        Me.GetComboBox09().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetComboBox09().Size = New System.Drawing.Size(53, 25)
        Me.GetComboBox09().TabIndex = 80
        Me.GetToolTip08().SetToolTip(Me.GetComboBox09(), EnvironmentProbe.GetString(-353929057))
        Me.GetComboBox09().Visible = False
        '
        'Button10
        '
        Me.GetButton10().BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GetButton10().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetButton10().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetButton10().ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetButton10().Image = CType(resources.GetObject(EnvironmentProbe.GetString(-354036529)), System.Drawing.Image)
        Me.GetButton10().Location = New System.Drawing.Point(179, 1)
        Me.GetButton10().Margin = New System.Windows.Forms.Padding(4)
        Me.GetButton10().Name = EnvironmentProbe.GetString(-354036505)
        Me.GetButton10().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetButton10().Size = New System.Drawing.Size(49, 46)
        Me.GetButton10().TabIndex = 71
        Me.GetButton10().TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GetToolTip08().SetToolTip(Me.GetButton10(), EnvironmentProbe.GetString(-354036495))
        Me.GetButton10().UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.GetButton11().BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GetButton11().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetButton11().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetButton11().ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetButton11().Image = CType(resources.GetObject(EnvironmentProbe.GetString(-354029954)), System.Drawing.Image)
        Me.GetButton11().Location = New System.Drawing.Point(119, 1)
        Me.GetButton11().Margin = New System.Windows.Forms.Padding(4)
        Me.GetButton11().Name = EnvironmentProbe.GetString(-354030060)
        Me.GetButton11().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetButton11().Size = New System.Drawing.Size(49, 46)
        Me.GetButton11().TabIndex = 72
        Me.GetButton11().TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GetToolTip08().SetToolTip(Me.GetButton11(), EnvironmentProbe.GetString(-354036598))
        Me.GetButton11().UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.GetButton12().BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GetButton12().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetButton12().Enabled = False
        Me.GetButton12().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetButton12().ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetButton12().Image = CType(resources.GetObject(EnvironmentProbe.GetString(-354036669)), System.Drawing.Image)
        Me.GetButton12().Location = New System.Drawing.Point(59, 1)
        Me.GetButton12().Margin = New System.Windows.Forms.Padding(4)
        Me.GetButton12().Name = EnvironmentProbe.GetString(-354036636)
        Me.GetButton12().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetButton12().Size = New System.Drawing.Size(49, 46)
        Me.GetButton12().TabIndex = 74
        Me.GetButton12().TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GetToolTip08().SetToolTip(Me.GetButton12(), EnvironmentProbe.GetString(-354036617))
        Me.GetButton12().UseVisualStyleBackColor = False
        '
        'Button39
        '
        Me.GetButton39().BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GetButton39().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetButton39().Enabled = False
        Me.GetButton39().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetButton39().ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetButton39().Image = CType(resources.GetObject(EnvironmentProbe.GetString(-354036707)), System.Drawing.Image)
        Me.GetButton39().Location = New System.Drawing.Point(1, 1)
        Me.GetButton39().Margin = New System.Windows.Forms.Padding(4)
        Me.GetButton39().Name = EnvironmentProbe.GetString(-354036684)
        Me.GetButton39().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetButton39().Size = New System.Drawing.Size(49, 46)
        Me.GetButton39().TabIndex = 76
        Me.GetButton39().TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GetToolTip08().SetToolTip(Me.GetButton39(), EnvironmentProbe.GetString(-354035771))
        Me.GetButton39().UseVisualStyleBackColor = False
        '
        'GalleryHost
        '
        Me.GetGalleryHost().Controls.Add(Me.GetGallery())
        Me.GetGalleryHost().Location = New System.Drawing.Point(1075, 66)
        Me.GetGalleryHost().Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GetGalleryHost().Name = EnvironmentProbe.GetString(-354035808)
        Me.GetGalleryHost().Size = New System.Drawing.Size(163, 711)
        Me.GetGalleryHost().TabIndex = 124
        Me.GetToolTip08().SetToolTip(Me.GetGalleryHost(), EnvironmentProbe.GetString(-354035789))
        '
        'Gallery
        '
        Me.GetGallery().Cursor = System.Windows.Forms.Cursors.Hand
        Me.GetGallery().Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetGallery().ItemLayout = CType(0, Nevron.UI.WinForm.Controls.GalleryPanelLayout)
        Me.GetGallery().Items.AddRange(New Nevron.UI.WinForm.Controls.NGalleryItem() {Me.GetGalleryItem50(), Me.GetGalleryItem51(), Me.GetGalleryItem52(), Me.GetGalleryItem53(), Me.GetGalleryItem54(), Me.GetGalleryItem55(), Me.GetGalleryItem56(), Me.GetGalleryItem57(), Me.GetGalleryItem58(), Me.GetGalleryItem59(), Me.GetGalleryItem60(), Me.GetGalleryItem61(), Me.GetGalleryItem62(), Me.GetGalleryItem63(), Me.GetGalleryItem64(), Me.GetGalleryItem65(), Me.GetGalleryItem02(), Me.GetGalleryItem03(), Me.GetGalleryItem04(), Me.GetGalleryItem05(), Me.GetGalleryItem06(), Me.GetGalleryItem07(), Me.GetGalleryItem08(), Me.GetGalleryItem09(), Me.GetGalleryItem10(), Me.GetGalleryItem11(), Me.GetGalleryItem12(), Me.GetGalleryItem13(), Me.GetGalleryItem14(), Me.GetGalleryItem15(), Me.GetGalleryItem16(), Me.GetGalleryItem17(), Me.GetGalleryItem18(), Me.GetGalleryItem19(), Me.GetGalleryItem20(), Me.GetGalleryItem21(), Me.GetGalleryItem22(), Me.GetGalleryItem23(), Me.GetGalleryItem24(), Me.GetGalleryItem25(), Me.GetGalleryItem26(), Me.GetGalleryItem27(), Me.GetGalleryItem28(), Me.GetGalleryItem29(), Me.GetGalleryItem30()})
        Me.GetGallery().ItemSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGallery().Location = New System.Drawing.Point(0, 0)
        Me.GetGallery().Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GetGallery().Name = EnvironmentProbe.GetString(-354035880)
        Me.GetGallery().Palette.Scheme = CType(0, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.GetGallery().Size = New System.Drawing.Size(163, 711)
        Me.GetGallery().TabIndex = 0
        Me.GetGallery().Text = EnvironmentProbe.GetString(-354035880)
        Me.GetGallery().TooltipInfo.InitialDelay = 10
        Me.GetGallery().VScrollVisibility = CType(2, Nevron.UI.ScrollVisibility)
        '
        'GalleryItem50
        '
        Me.GetGalleryItem50().Label.ImageIndex = 0
        Me.GetGalleryItem50().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem50().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem50().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem50().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'ImageList49
        '
        Me.GetImageList49().ImageStream = CType(resources.GetObject(EnvironmentProbe.GetString(-354035851)), System.Windows.Forms.ImageListStreamer)
        Me.GetImageList49().TransparentColor = System.Drawing.Color.Transparent
        Me.GetImageList49().Images.SetKeyName(0, EnvironmentProbe.GetString(-354035952))
        Me.GetImageList49().Images.SetKeyName(1, EnvironmentProbe.GetString(-354035933))
        Me.GetImageList49().Images.SetKeyName(2, EnvironmentProbe.GetString(-354035906))
        Me.GetImageList49().Images.SetKeyName(3, EnvironmentProbe.GetString(-354036023))
        Me.GetImageList49().Images.SetKeyName(4, EnvironmentProbe.GetString(-354035996))
        Me.GetImageList49().Images.SetKeyName(5, EnvironmentProbe.GetString(-354035973))
        Me.GetImageList49().Images.SetKeyName(6, EnvironmentProbe.GetString(-354036080))
        Me.GetImageList49().Images.SetKeyName(7, EnvironmentProbe.GetString(-354036054))
        Me.GetImageList49().Images.SetKeyName(8, EnvironmentProbe.GetString(-354036146))
        Me.GetImageList49().Images.SetKeyName(9, EnvironmentProbe.GetString(-354036124))
        Me.GetImageList49().Images.SetKeyName(10, EnvironmentProbe.GetString(-354036111))
        Me.GetImageList49().Images.SetKeyName(11, EnvironmentProbe.GetString(-354036208))
        Me.GetImageList49().Images.SetKeyName(12, EnvironmentProbe.GetString(-354036170))
        Me.GetImageList49().Images.SetKeyName(13, EnvironmentProbe.GetString(-354035252))
        Me.GetImageList49().Images.SetKeyName(14, EnvironmentProbe.GetString(-354035227))
        Me.GetImageList49().Images.SetKeyName(15, EnvironmentProbe.GetString(-354035203))
        Me.GetImageList49().Images.SetKeyName(16, EnvironmentProbe.GetString(-354035306))
        Me.GetImageList49().Images.SetKeyName(17, EnvironmentProbe.GetString(-354035287))
        Me.GetImageList49().Images.SetKeyName(18, EnvironmentProbe.GetString(-354035384))
        Me.GetImageList49().Images.SetKeyName(19, EnvironmentProbe.GetString(-354035348))
        Me.GetImageList49().Images.SetKeyName(20, EnvironmentProbe.GetString(-354035334))
        Me.GetImageList49().Images.SetKeyName(21, EnvironmentProbe.GetString(-354055798))
        Me.GetImageList49().Images.SetKeyName(22, EnvironmentProbe.GetString(-354035424))
        Me.GetImageList49().Images.SetKeyName(23, EnvironmentProbe.GetString(-354035393))
        Me.GetImageList49().Images.SetKeyName(24, EnvironmentProbe.GetString(-354035496))
        Me.GetImageList49().Images.SetKeyName(25, EnvironmentProbe.GetString(-354035462))
        Me.GetImageList49().Images.SetKeyName(26, EnvironmentProbe.GetString(-354035567))
        Me.GetImageList49().Images.SetKeyName(27, EnvironmentProbe.GetString(-354035539))
        Me.GetImageList49().Images.SetKeyName(28, EnvironmentProbe.GetString(-354035636))
        Me.GetImageList49().Images.SetKeyName(29, EnvironmentProbe.GetString(-354035622))
        Me.GetImageList49().Images.SetKeyName(30, EnvironmentProbe.GetString(-354035598))
        Me.GetImageList49().Images.SetKeyName(31, EnvironmentProbe.GetString(-354035689))
        Me.GetImageList49().Images.SetKeyName(32, EnvironmentProbe.GetString(-354035657))
        Me.GetImageList49().Images.SetKeyName(33, EnvironmentProbe.GetString(-354034740))
        Me.GetImageList49().Images.SetKeyName(34, EnvironmentProbe.GetString(-354034715))
        Me.GetImageList49().Images.SetKeyName(35, EnvironmentProbe.GetString(-354034696))
        Me.GetImageList49().Images.SetKeyName(36, EnvironmentProbe.GetString(-354034797))
        Me.GetImageList49().Images.SetKeyName(37, EnvironmentProbe.GetString(-354034769))
        Me.GetImageList49().Images.SetKeyName(38, EnvironmentProbe.GetString(-354034867))
        Me.GetImageList49().Images.SetKeyName(39, EnvironmentProbe.GetString(-354034841))
        Me.GetImageList49().Images.SetKeyName(40, EnvironmentProbe.GetString(-354034820))
        Me.GetImageList49().Images.SetKeyName(41, EnvironmentProbe.GetString(-354034936))
        Me.GetImageList49().Images.SetKeyName(42, EnvironmentProbe.GetString(-354034903))
        Me.GetImageList49().Images.SetKeyName(43, EnvironmentProbe.GetString(-354034995))
        Me.GetImageList49().Images.SetKeyName(44, EnvironmentProbe.GetString(-354034984))
        '
        'GalleryItem51
        '
        Me.GetGalleryItem51().Label.ImageIndex = 1
        Me.GetGalleryItem51().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem51().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem51().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem51().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem52
        '
        Me.GetGalleryItem52().Label.ImageIndex = 2
        Me.GetGalleryItem52().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem52().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem52().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem52().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem53
        '
        Me.GetGalleryItem53().Label.ImageIndex = 3
        Me.GetGalleryItem53().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem53().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem53().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem53().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem54
        '
        Me.GetGalleryItem54().Label.ImageIndex = 4
        Me.GetGalleryItem54().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem54().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem54().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem54().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem55
        '
        Me.GetGalleryItem55().Label.ImageIndex = 5
        Me.GetGalleryItem55().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem55().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem55().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem55().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem56
        '
        Me.GetGalleryItem56().Label.ImageIndex = 6
        Me.GetGalleryItem56().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem56().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem56().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem56().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem57
        '
        Me.GetGalleryItem57().Label.ImageIndex = 7
        Me.GetGalleryItem57().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem57().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem57().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem57().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem58
        '
        Me.GetGalleryItem58().Label.ImageIndex = 8
        Me.GetGalleryItem58().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem58().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem58().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem58().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem59
        '
        Me.GetGalleryItem59().Label.ImageIndex = 9
        Me.GetGalleryItem59().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem59().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem59().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem59().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem60
        '
        Me.GetGalleryItem60().Label.ImageIndex = 10
        Me.GetGalleryItem60().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem60().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem60().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem60().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem61
        '
        Me.GetGalleryItem61().Label.ImageIndex = 11
        Me.GetGalleryItem61().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem61().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem61().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem61().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem62
        '
        Me.GetGalleryItem62().Label.ImageIndex = 12
        Me.GetGalleryItem62().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem62().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem62().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem62().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem63
        '
        Me.GetGalleryItem63().Label.ImageIndex = 13
        Me.GetGalleryItem63().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem63().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem63().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem63().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem64
        '
        Me.GetGalleryItem64().Label.ImageIndex = 14
        Me.GetGalleryItem64().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem64().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem64().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem64().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem65
        '
        Me.GetGalleryItem65().Label.ImageIndex = 15
        Me.GetGalleryItem65().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem65().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem65().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem65().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem02
        '
        Me.GetGalleryItem02().Label.ImageIndex = 16
        Me.GetGalleryItem02().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem02().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem02().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem02().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem03
        '
        Me.GetGalleryItem03().Label.ImageIndex = 17
        Me.GetGalleryItem03().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem03().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem03().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem03().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem04
        '
        Me.GetGalleryItem04().Label.ImageIndex = 18
        Me.GetGalleryItem04().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem04().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem04().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem04().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem05
        '
        Me.GetGalleryItem05().Label.ImageIndex = 19
        Me.GetGalleryItem05().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem05().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem05().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem05().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem06
        '
        Me.GetGalleryItem06().Label.ImageIndex = 20
        Me.GetGalleryItem06().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem06().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem06().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem06().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem07
        '
        Me.GetGalleryItem07().Label.ImageIndex = 21
        Me.GetGalleryItem07().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem07().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem07().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem07().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem08
        '
        Me.GetGalleryItem08().Label.ImageIndex = 22
        Me.GetGalleryItem08().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem08().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem08().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem08().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem09
        '
        Me.GetGalleryItem09().Label.ImageIndex = 23
        Me.GetGalleryItem09().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem09().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem09().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem09().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem10
        '
        Me.GetGalleryItem10().Label.ImageIndex = 24
        Me.GetGalleryItem10().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem10().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem10().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem10().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem11
        '
        Me.GetGalleryItem11().Label.ImageIndex = 25
        Me.GetGalleryItem11().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem11().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem11().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem11().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem12
        '
        Me.GetGalleryItem12().Label.ImageIndex = 26
        Me.GetGalleryItem12().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem12().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem12().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem12().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem13
        '
        Me.GetGalleryItem13().Label.ImageIndex = 27
        Me.GetGalleryItem13().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem13().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem13().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem13().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem14
        '
        Me.GetGalleryItem14().Label.ImageIndex = 28
        Me.GetGalleryItem14().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem14().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem14().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem14().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem15
        '
        Me.GetGalleryItem15().Label.ImageIndex = 29
        Me.GetGalleryItem15().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem15().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem15().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem15().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem16
        '
        Me.GetGalleryItem16().Label.ImageIndex = 30
        Me.GetGalleryItem16().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem16().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem16().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem16().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem17
        '
        Me.GetGalleryItem17().Label.ImageIndex = 31
        Me.GetGalleryItem17().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem17().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem17().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem17().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem18
        '
        Me.GetGalleryItem18().Label.ImageIndex = 32
        Me.GetGalleryItem18().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem18().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem18().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem18().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem19
        '
        Me.GetGalleryItem19().Label.ImageIndex = 33
        Me.GetGalleryItem19().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem19().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem19().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem19().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem20
        '
        Me.GetGalleryItem20().Label.ImageIndex = 34
        Me.GetGalleryItem20().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem20().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem20().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem20().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem21
        '
        Me.GetGalleryItem21().Label.ImageIndex = 35
        Me.GetGalleryItem21().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem21().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem21().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem21().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem22
        '
        Me.GetGalleryItem22().Label.ImageIndex = 36
        Me.GetGalleryItem22().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem22().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem22().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem22().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem23
        '
        Me.GetGalleryItem23().Label.ImageIndex = 37
        Me.GetGalleryItem23().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem23().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem23().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem23().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem24
        '
        Me.GetGalleryItem24().Label.ImageIndex = 38
        Me.GetGalleryItem24().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem24().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem24().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem24().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem25
        '
        Me.GetGalleryItem25().Label.ImageIndex = 39
        Me.GetGalleryItem25().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem25().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem25().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem25().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem26
        '
        Me.GetGalleryItem26().Label.ImageIndex = 40
        Me.GetGalleryItem26().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem26().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem26().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem26().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem27
        '
        Me.GetGalleryItem27().Label.ImageIndex = 41
        Me.GetGalleryItem27().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem27().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem27().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem27().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem28
        '
        Me.GetGalleryItem28().Label.ImageIndex = 42
        Me.GetGalleryItem28().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem28().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem28().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem28().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem29
        '
        Me.GetGalleryItem29().Label.ImageIndex = 43
        Me.GetGalleryItem29().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem29().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem29().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem29().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'GalleryItem30
        '
        Me.GetGalleryItem30().Label.ImageIndex = 44
        Me.GetGalleryItem30().Label.ImageList = Me.GetImageList49()
        Me.GetGalleryItem30().Label.ImageSize = New Nevron.GraphicsCore.NSize(90.0!, 90.0!)
        Me.GetGalleryItem30().Label.ImageSourceRect = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.GetGalleryItem30().Label.Padding = New Nevron.UI.NPadding(4)
        '
        'PreviewPicture
        '
        Me.GetPreviewPicture().Cursor = System.Windows.Forms.Cursors.Hand
        Me.GetPreviewPicture().Image = CType(resources.GetObject(EnvironmentProbe.GetString(-354034946)), System.Drawing.Image)
        Me.GetPreviewPicture().Location = New System.Drawing.Point(1320, 229)
        Me.GetPreviewPicture().Margin = New System.Windows.Forms.Padding(4)
        Me.GetPreviewPicture().Name = EnvironmentProbe.GetString(-354035050)
        Me.GetPreviewPicture().Size = New System.Drawing.Size(21, 20)
        Me.GetPreviewPicture().TabIndex = 126
        Me.GetPreviewPicture().TabStop = False
        Me.GetToolTip08().SetToolTip(Me.GetPreviewPicture(), EnvironmentProbe.GetString(-354035040))
        '
        'ChartPego13
        '
        Me.GetChartPego13().Location = New System.Drawing.Point(8, 6)
        Me.GetChartPego13().Margin = New System.Windows.Forms.Padding(4)
        Me.GetChartPego13().Name = EnvironmentProbe.GetString(-354035143)
        Me.GetChartPego13().Size = New System.Drawing.Size(796, 620)
        Me.GetChartPego13().TabIndex = 89
        Me.GetChartPego13().Text = EnvironmentProbe.GetString(-354035143)
        Me.GetChartPego13().Visible = False
        '
        'ChartPe3do14
        '
        Me.GetChartPe3do14().Location = New System.Drawing.Point(8, 6)
        Me.GetChartPe3do14().Margin = New System.Windows.Forms.Padding(4)
        Me.GetChartPe3do14().Name = EnvironmentProbe.GetString(-354034227)
        Me.GetChartPe3do14().Size = New System.Drawing.Size(796, 620)
        Me.GetChartPe3do14().TabIndex = 88
        Me.GetChartPe3do14().Text = EnvironmentProbe.GetString(-354034227)
        Me.GetChartPe3do14().Visible = False
        '
        'ChartPesgo15
        '
        Me.GetChartPesgo15().Location = New System.Drawing.Point(8, 6)
        Me.GetChartPesgo15().Margin = New System.Windows.Forms.Padding(4)
        Me.GetChartPesgo15().Name = EnvironmentProbe.GetString(-354034222)
        Me.GetChartPesgo15().Size = New System.Drawing.Size(796, 620)
        Me.GetChartPesgo15().TabIndex = 87
        Me.GetChartPesgo15().Text = EnvironmentProbe.GetString(-354034222)
        Me.GetChartPesgo15().Visible = False
        '
        'ImageList16
        '
        Me.GetImageList16().ImageStream = CType(resources.GetObject(EnvironmentProbe.GetString(-354034201)), System.Windows.Forms.ImageListStreamer)
        Me.GetImageList16().TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GetImageList16().Images.SetKeyName(0, String.Empty)
        Me.GetImageList16().Images.SetKeyName(1, String.Empty)
        Me.GetImageList16().Images.SetKeyName(2, EnvironmentProbe.GetString(-353929033))
        Me.GetImageList16().Images.SetKeyName(3, EnvironmentProbe.GetString(-353929150))
        '
        'Timer19
        '
        Me.GetTimer19().Interval = 250
        '
        'ComboBox20
        '
        Me.GetComboBox20().BackColor = System.Drawing.SystemColors.Window
        Me.GetComboBox20().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetComboBox20().DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GetComboBox20().Enabled = False
        Me.GetComboBox20().ForeColor = System.Drawing.SystemColors.WindowText
        Me.GetComboBox20().Location = New System.Drawing.Point(16, 150)
        Me.GetComboBox20().Margin = New System.Windows.Forms.Padding(4)
        Me.GetComboBox20().Name = EnvironmentProbe.GetString(-353929124)
        Me.GetComboBox20().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetComboBox20().Size = New System.Drawing.Size(192, 25)
        Me.GetComboBox20().TabIndex = 30
        '
        'ComboBox24
        '
        Me.GetComboBox24().BackColor = System.Drawing.SystemColors.Window
        Me.GetComboBox24().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetComboBox24().DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GetComboBox24().ForeColor = System.Drawing.SystemColors.WindowText
        Me.GetComboBox24().Location = New System.Drawing.Point(16, 185)
        Me.GetComboBox24().Margin = New System.Windows.Forms.Padding(4)
        Me.GetComboBox24().Name = EnvironmentProbe.GetString(-354034353)
        Me.GetComboBox24().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetComboBox24().Size = New System.Drawing.Size(191, 25)
        Me.GetComboBox24().TabIndex = 18
        '
        'GroupBox25
        '
        Me.GetGroupBox25().BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GetGroupBox25().Controls.Add(Me.GetNButton48())
        Me.GetGroupBox25().Controls.Add(Me.GetGroupBox36())
        Me.GetGroupBox25().Controls.Add(Me.GetButton34())
        Me.GetGroupBox25().Controls.Add(Me.GetButton35())
        Me.GetGroupBox25().Controls.Add(Me.GetComboBox20())
        Me.GetGroupBox25().Controls.Add(Me.GetComboBox24())
        Me.GetGroupBox25().Controls.Add(Me.GetComboBox26())
        Me.GetGroupBox25().Controls.Add(Me.GetGroupBox27())
        Me.GetGroupBox25().Controls.Add(Me.GetComboBox28())
        Me.GetGroupBox25().Controls.Add(Me.GetGroupBox29())
        Me.GetGroupBox25().Controls.Add(Me.Label1QB)
        Me.GetGroupBox25().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetGroupBox25().ForeColor = System.Drawing.Color.White
        Me.GetGroupBox25().Location = New System.Drawing.Point(7, 196)
        Me.GetGroupBox25().Margin = New System.Windows.Forms.Padding(4)
        Me.GetGroupBox25().Name = EnvironmentProbe.GetString(-354034339)
        Me.GetGroupBox25().Padding = New System.Windows.Forms.Padding(0)
        Me.GetGroupBox25().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetGroupBox25().Size = New System.Drawing.Size(223, 313)
        Me.GetGroupBox25().TabIndex = 68
        Me.GetGroupBox25().TabStop = False
        Me.GetGroupBox25().Text = EnvironmentProbe.GetString(-354034328)
        '
        'NButton48
        '
        Me.GetNButton48().Border.BaseColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(23, Byte), Integer))
        Me.GetNButton48().Border.Style = CType(5, Nevron.UI.BorderStyle3D)
        Me.GetNButton48().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 7.25!, System.Drawing.FontStyle.Bold)
        Me.GetNButton48().Image = CType(resources.GetObject(EnvironmentProbe.GetString(-354034306)), System.Drawing.Image)
        Me.GetNButton48().Location = New System.Drawing.Point(16, 217)
        Me.GetNButton48().Margin = New System.Windows.Forms.Padding(4)
        Me.GetNButton48().Name = EnvironmentProbe.GetString(-354034412)
        Me.GetNButton48().Size = New System.Drawing.Size(193, 28)
        Me.GetNButton48().TabIndex = 103
        Me.GetNButton48().Text = EnvironmentProbe.GetString(-354034396)
        Me.GetNButton48().TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.GetNButton48().UseVisualStyleBackColor = False
        '
        'GroupBox36
        '
        Me.GetGroupBox36().BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GetGroupBox36().Controls.Add(Me.GetComboBox37())
        Me.GetGroupBox36().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetGroupBox36().ForeColor = System.Drawing.Color.White
        Me.GetGroupBox36().Location = New System.Drawing.Point(16, 246)
        Me.GetGroupBox36().Margin = New System.Windows.Forms.Padding(4)
        Me.GetGroupBox36().Name = EnvironmentProbe.GetString(-353929105)
        Me.GetGroupBox36().Padding = New System.Windows.Forms.Padding(0)
        Me.GetGroupBox36().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetGroupBox36().Size = New System.Drawing.Size(192, 50)
        Me.GetGroupBox36().TabIndex = 99
        Me.GetGroupBox36().TabStop = False
        Me.GetGroupBox36().Text = EnvironmentProbe.GetString(-353929091)
        '
        'ComboBox37
        '
        Me.GetComboBox37().BackColor = System.Drawing.SystemColors.Window
        Me.GetComboBox37().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetComboBox37().DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GetComboBox37().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold)
        Me.GetComboBox37().ForeColor = System.Drawing.SystemColors.WindowText
        Me.GetComboBox37().Location = New System.Drawing.Point(9, 17)
        Me.GetComboBox37().Margin = New System.Windows.Forms.Padding(4)
        Me.GetComboBox37().Name = EnvironmentProbe.GetString(-353929199)
        Me.GetComboBox37().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetComboBox37().Size = New System.Drawing.Size(171, 25)
        Me.GetComboBox37().TabIndex = 17
        '
        'Button34
        '
        Me.GetButton34().BackColor = System.Drawing.SystemColors.Control
        Me.GetButton34().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetButton34().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354030512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetButton34().ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetButton34().Location = New System.Drawing.Point(15, 57)
        Me.GetButton34().Margin = New System.Windows.Forms.Padding(4)
        Me.GetButton34().Name = EnvironmentProbe.GetString(-353929177)
        Me.GetButton34().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetButton34().Size = New System.Drawing.Size(193, 28)
        Me.GetButton34().TabIndex = 98
        Me.GetButton34().Text = EnvironmentProbe.GetString(-353929161)
        Me.GetButton34().UseVisualStyleBackColor = False
        '
        'Button35
        '
        Me.GetButton35().BackColor = System.Drawing.SystemColors.Control
        Me.GetButton35().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetButton35().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354030512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetButton35().ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetButton35().ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GetButton35().Location = New System.Drawing.Point(16, 25)
        Me.GetButton35().Margin = New System.Windows.Forms.Padding(4)
        Me.GetButton35().Name = EnvironmentProbe.GetString(-354055259)
        Me.GetButton35().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetButton35().Size = New System.Drawing.Size(193, 28)
        Me.GetButton35().TabIndex = 97
        Me.GetButton35().Text = EnvironmentProbe.GetString(-353928243)
        Me.GetButton35().UseVisualStyleBackColor = False
        '
        'ComboBox26
        '
        Me.GetComboBox26().BackColor = System.Drawing.SystemColors.Window
        Me.GetComboBox26().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetComboBox26().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetComboBox26().ForeColor = System.Drawing.SystemColors.WindowText
        Me.GetComboBox26().Location = New System.Drawing.Point(29, 107)
        Me.GetComboBox26().Margin = New System.Windows.Forms.Padding(4)
        Me.GetComboBox26().Name = EnvironmentProbe.GetString(-354034472)
        Me.GetComboBox26().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetComboBox26().Size = New System.Drawing.Size(53, 25)
        Me.GetComboBox26().TabIndex = 40
        '
        'GroupBox27
        '
        Me.GetGroupBox27().BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GetGroupBox27().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetGroupBox27().ForeColor = System.Drawing.Color.White
        Me.GetGroupBox27().Location = New System.Drawing.Point(19, 90)
        Me.GetGroupBox27().Margin = New System.Windows.Forms.Padding(4)
        Me.GetGroupBox27().Name = EnvironmentProbe.GetString(-354034455)
        Me.GetGroupBox27().Padding = New System.Windows.Forms.Padding(0)
        Me.GetGroupBox27().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetGroupBox27().Size = New System.Drawing.Size(76, 55)
        Me.GetGroupBox27().TabIndex = 41
        Me.GetGroupBox27().TabStop = False
        Me.GetGroupBox27().Text = EnvironmentProbe.GetString(-354034434)
        '
        'ComboBox28
        '
        Me.GetComboBox28().BackColor = System.Drawing.SystemColors.Window
        Me.GetComboBox28().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetComboBox28().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetComboBox28().ForeColor = System.Drawing.SystemColors.WindowText
        Me.GetComboBox28().Location = New System.Drawing.Point(144, 106)
        Me.GetComboBox28().Margin = New System.Windows.Forms.Padding(4)
        Me.GetComboBox28().Name = EnvironmentProbe.GetString(-354034557)
        Me.GetComboBox28().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetComboBox28().Size = New System.Drawing.Size(53, 25)
        Me.GetComboBox28().TabIndex = 42
        '
        'GroupBox29
        '
        Me.GetGroupBox29().BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GetGroupBox29().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetGroupBox29().ForeColor = System.Drawing.Color.White
        Me.GetGroupBox29().Location = New System.Drawing.Point(132, 89)
        Me.GetGroupBox29().Margin = New System.Windows.Forms.Padding(4)
        Me.GetGroupBox29().Name = EnvironmentProbe.GetString(-354034530)
        Me.GetGroupBox29().Padding = New System.Windows.Forms.Padding(0)
        Me.GetGroupBox29().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetGroupBox29().Size = New System.Drawing.Size(76, 55)
        Me.GetGroupBox29().TabIndex = 43
        Me.GetGroupBox29().TabStop = False
        Me.GetGroupBox29().Text = EnvironmentProbe.GetString(-354034525)
        '
        'ChartPepco30
        '
        Me.GetChartPepco30().Location = New System.Drawing.Point(8, 6)
        Me.GetChartPepco30().Margin = New System.Windows.Forms.Padding(4)
        Me.GetChartPepco30().Name = EnvironmentProbe.GetString(-353928226)
        Me.GetChartPepco30().Size = New System.Drawing.Size(796, 620)
        Me.GetChartPepco30().TabIndex = 90
        Me.GetChartPepco30().Text = EnvironmentProbe.GetString(-353928226)
        Me.GetChartPepco30().Visible = False
        '
        'Panel31
        '
        Me.GetPanel31().Controls.Add(Me.GetChartPepco30())
        Me.GetPanel31().Controls.Add(Me.GetChartPego13())
        Me.GetPanel31().Controls.Add(Me.GetChartPe3do14())
        Me.GetPanel31().Controls.Add(Me.GetChartPesgo15())
        Me.GetPanel31().Controls.Add(Me.GetPagesGrid())
        Me.GetPanel31().Location = New System.Drawing.Point(248, 33)
        Me.GetPanel31().Margin = New System.Windows.Forms.Padding(4)
        Me.GetPanel31().Name = EnvironmentProbe.GetString(-354034512)
        Me.GetPanel31().Size = New System.Drawing.Size(819, 634)
        Me.GetPanel31().TabIndex = 92
        '
        'PagesGrid
        '
        Me.GetPagesGrid().AllowUserToAddRows = False
        Me.GetPagesGrid().AllowUserToDeleteRows = False
        Me.GetPagesGrid().AllowUserToResizeRows = False
        Me.GetPagesGrid().BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354055518), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GetPagesGrid().ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.GetPagesGrid().ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GetPagesGrid().ContextMenuStrip = Me.GetContextMenu()
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354055518), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GetPagesGrid().DefaultCellStyle = DataGridViewCellStyle3
        Me.GetPagesGrid().Dock = System.Windows.Forms.DockStyle.Fill
        Me.GetPagesGrid().EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GetPagesGrid().EnableHeadersVisualStyles = False
        Me.GetPagesGrid().Location = New System.Drawing.Point(0, 0)
        Me.GetPagesGrid().MultiSelect = False
        Me.GetPagesGrid().Name = EnvironmentProbe.GetString(-354031543)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354055518), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GetPagesGrid().RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GetPagesGrid().RowHeadersWidth = 51
        Me.GetPagesGrid().RowTemplate.Height = 24
        Me.GetPagesGrid().Size = New System.Drawing.Size(819, 634)
        Me.GetPagesGrid().TabIndex = 92
        '
        'ContextMenu
        '
        Me.GetContextMenu().ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.GetContextMenu().Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetContextMenuItemOne(), Me.GetContextMenuItemTwo()})
        Me.GetContextMenu().Name = EnvironmentProbe.GetString(-353928221)
        Me.GetContextMenu().Size = New System.Drawing.Size(247, 52)
        '
        'ContextMenuItemOne
        '
        Me.GetContextMenuItemOne().Name = EnvironmentProbe.GetString(-353928194)
        Me.GetContextMenuItemOne().Size = New System.Drawing.Size(246, 24)
        Me.GetContextMenuItemOne().Text = EnvironmentProbe.GetString(-353928276)
        '
        'ContextMenuItemTwo
        '
        Me.GetContextMenuItemTwo().Name = EnvironmentProbe.GetString(-353928369)
        Me.GetContextMenuItemTwo().Size = New System.Drawing.Size(246, 24)
        Me.GetContextMenuItemTwo().Text = EnvironmentProbe.GetString(-353928323)
        '
        'Panel32
        '
        Me.GetPanel32().Controls.Add(Me.GetActionButton())
        Me.GetPanel32().Controls.Add(Me.GetGroupBox01())
        Me.GetPanel32().Controls.Add(Me.GetButton07())
        Me.GetPanel32().Controls.Add(Me.GetGroupBox25())
        Me.GetPanel32().Location = New System.Drawing.Point(1, 33)
        Me.GetPanel32().Margin = New System.Windows.Forms.Padding(4)
        Me.GetPanel32().Name = EnvironmentProbe.GetString(-354034595)
        Me.GetPanel32().Size = New System.Drawing.Size(237, 586)
        Me.GetPanel32().TabIndex = 94
        '
        'ActionButton
        '
        Me.GetActionButton().BackColor = System.Drawing.SystemColors.Control
        Me.GetActionButton().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetActionButton().Enabled = False
        Me.GetActionButton().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354030512), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetActionButton().ForeColor = System.Drawing.SystemColors.ControlText
        Me.GetActionButton().Location = New System.Drawing.Point(5, 552)
        Me.GetActionButton().Margin = New System.Windows.Forms.Padding(4)
        Me.GetActionButton().Name = EnvironmentProbe.GetString(-353928417)
        Me.GetActionButton().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetActionButton().Size = New System.Drawing.Size(223, 28)
        Me.GetActionButton().TabIndex = 83
        Me.GetActionButton().Text = EnvironmentProbe.GetString(-353928403)
        Me.GetActionButton().UseVisualStyleBackColor = False
        Me.GetActionButton().Visible = False
        '
        'Panel33
        '
        Me.GetPanel33().BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GetPanel33().Controls.Add(Me.GetButton39())
        Me.GetPanel33().Controls.Add(Me.GetButton10())
        Me.GetPanel33().Controls.Add(Me.GetButton11())
        Me.GetPanel33().Controls.Add(Me.GetButton12())
        Me.GetPanel33().Location = New System.Drawing.Point(4, 730)
        Me.GetPanel33().Margin = New System.Windows.Forms.Padding(4)
        Me.GetPanel33().Name = EnvironmentProbe.GetString(-354033960)
        Me.GetPanel33().Size = New System.Drawing.Size(236, 53)
        Me.GetPanel33().TabIndex = 95
        '
        'Label38
        '
        Me.GetLabel38().BackColor = System.Drawing.Color.Transparent
        Me.GetLabel38().Cursor = System.Windows.Forms.Cursors.Default
        Me.GetLabel38().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetLabel38().ForeColor = System.Drawing.Color.White
        Me.GetLabel38().Location = New System.Drawing.Point(532, 1)
        Me.GetLabel38().Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.GetLabel38().Name = EnvironmentProbe.GetString(-354033944)
        Me.GetLabel38().RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GetLabel38().Size = New System.Drawing.Size(535, 21)
        Me.GetLabel38().TabIndex = 96
        Me.GetLabel38().Text = EnvironmentProbe.GetString(-354033922)
        Me.GetLabel38().Visible = False
        '
        'ToolStrip41
        '
        Me.GetToolStrip41().BackColor = System.Drawing.Color.White
        Me.GetToolStrip41().ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.GetToolStrip41().Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetToolStripButton42(), Me.GetToolStripButton47(), Me.GetToolStripSplitButton43(), Me.GetToolStripTextBox46()})
        Me.GetToolStrip41().Location = New System.Drawing.Point(0, 0)
        Me.GetToolStrip41().Name = EnvironmentProbe.GetString(-354034067)
        Me.GetToolStrip41().Size = New System.Drawing.Size(1604, 63)
        Me.GetToolStrip41().TabIndex = 122
        Me.GetToolStrip41().Text = EnvironmentProbe.GetString(-354034067)
        '
        'ToolStripButton42
        '
        Me.GetToolStripButton42().AutoSize = False
        Me.GetToolStripButton42().DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolStripButton42().Image = CType(resources.GetObject(EnvironmentProbe.GetString(-354034050)), System.Drawing.Image)
        Me.GetToolStripButton42().ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GetToolStripButton42().ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolStripButton42().Name = EnvironmentProbe.GetString(-354034157)
        Me.GetToolStripButton42().Size = New System.Drawing.Size(60, 60)
        Me.GetToolStripButton42().Text = EnvironmentProbe.GetString(-354034134)
        '
        'ToolStripButton47
        '
        Me.GetToolStripButton47().DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.GetToolStripButton47().Image = CType(resources.GetObject(EnvironmentProbe.GetString(-354034114)), System.Drawing.Image)
        Me.GetToolStripButton47().ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GetToolStripButton47().Name = EnvironmentProbe.GetString(-354041389)
        Me.GetToolStripButton47().Size = New System.Drawing.Size(29, 60)
        Me.GetToolStripButton47().Text = EnvironmentProbe.GetString(-354041366)
        '
        'ToolStripSplitButton43
        '
        Me.GetToolStripSplitButton43().DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetToolStripMenuItem44(), Me.GetToolStripMenuItem45()})
        Me.GetToolStripSplitButton43().DropDownItems.Add(Me.AboutMenuItem)
        Me.GetToolStripSplitButton43().Name = EnvironmentProbe.GetString(-354041472)
        Me.GetToolStripSplitButton43().Size = New System.Drawing.Size(19, 60)
        Me.GetToolStripSplitButton43().Visible = False
        '
        'ToolStripMenuItem44
        '
        Me.GetToolStripMenuItem44().Name = EnvironmentProbe.GetString(-354041446)
        Me.GetToolStripMenuItem44().Size = New System.Drawing.Size(142, 26)
        Me.GetToolStripMenuItem44().Text = EnvironmentProbe.GetString(-354041416)
        '
        'ToolStripMenuItem45
        '
        Me.GetToolStripMenuItem45().Name = EnvironmentProbe.GetString(-354041523)
        Me.GetToolStripMenuItem45().Size = New System.Drawing.Size(142, 26)
        Me.GetToolStripMenuItem45().Text = EnvironmentProbe.GetString(-354041492)
        '
        'ToolStripTextBox46
        '
        Me.GetToolStripTextBox46().BackColor = System.Drawing.Color.White
        Me.GetToolStripTextBox46().BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GetToolStripTextBox46().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354029936), 7.2!, System.Drawing.FontStyle.Bold)
        Me.GetToolStripTextBox46().Name = EnvironmentProbe.GetString(-354041486)
        Me.GetToolStripTextBox46().ReadOnly = True
        Me.GetToolStripTextBox46().Size = New System.Drawing.Size(1100, 63)
        Me.GetToolStripTextBox46().Text = EnvironmentProbe.GetString(-354041590)
        '
        'StatusLabel
        '
        Me.GetStatusLabel().AutoSize = True
        Me.GetStatusLabel().Font = New System.Drawing.Font(EnvironmentProbe.GetString(-354030512), 8.25!, System.Drawing.FontStyle.Bold)
        Me.GetStatusLabel().Location = New System.Drawing.Point(1301, 146)
        Me.GetStatusLabel().Name = EnvironmentProbe.GetString(-354041557)
        Me.GetStatusLabel().Size = New System.Drawing.Size(99, 16)
        Me.GetStatusLabel().TabIndex = 125
        Me.GetStatusLabel().Text = EnvironmentProbe.GetString(-354041658)
        Me.GetStatusLabel().Visible = False
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(248, 690)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(400, 17)
        Me.TitleLabel.TabIndex = 127
        '
        'Label1QB
        '
        Me.Label1QB.Location = New System.Drawing.Point(96, 110)
        Me.Label1QB.Name = "Label1QB"
        Me.Label1QB.Size = New System.Drawing.Size(36, 17)
        Me.Label1QB.TabIndex = 104
        '
        'LabelRiepilogoVDQ
        '
        Me.LabelRiepilogoVDQ.Location = New System.Drawing.Point(248, 710)
        Me.LabelRiepilogoVDQ.Name = "LabelRiepilogoVDQ"
        Me.LabelRiepilogoVDQ.Size = New System.Drawing.Size(800, 17)
        Me.LabelRiepilogoVDQ.TabIndex = 128
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(0, 790)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.Size = New System.Drawing.Size(1604, 17)
        Me.HeaderLabel.TabIndex = 129
        '
        'SaveTableButton
        '
        Me.SaveTableButton.Location = New System.Drawing.Point(1250, 750)
        Me.SaveTableButton.Name = "SaveTableButton"
        Me.SaveTableButton.Size = New System.Drawing.Size(120, 28)
        Me.SaveTableButton.TabIndex = 130
        Me.SaveTableButton.Text = "SaveTableButton"
        Me.SaveTableButton.UseVisualStyleBackColor = True
        '
        'ReportFileButton
        '
        Me.ReportFileButton.Location = New System.Drawing.Point(1380, 750)
        Me.ReportFileButton.Name = "ReportFileButton"
        Me.ReportFileButton.Size = New System.Drawing.Size(120, 28)
        Me.ReportFileButton.TabIndex = 131
        Me.ReportFileButton.Text = "ReportFileButton"
        Me.ReportFileButton.UseVisualStyleBackColor = True
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(142, 26)
        Me.AboutMenuItem.Text = "AboutMenuItem"
        '
        'MainForm6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(152, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1604, 881)
        Me.Controls.Add(Me.GetPreviewPicture())
        Me.Controls.Add(Me.GetStatusLabel())
        Me.Controls.Add(Me.GetGalleryHost())
        Me.Controls.Add(Me.GetToolStrip41())
        Me.Controls.Add(Me.GetLabel38())
        Me.Controls.Add(Me.GetTextBox06())
        Me.Controls.Add(Me.GetPanel33())
        Me.Controls.Add(Me.GetPanel32())
        Me.Controls.Add(Me.GetPanel31())
        Me.Controls.Add(Me.GetComboBox09())
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.LabelRiepilogoVDQ)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.SaveTableButton)
        Me.Controls.Add(Me.ReportFileButton)
        Me.Icon = CType(resources.GetObject(EnvironmentProbe.GetString(-354030273)), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = EnvironmentProbe.GetString(-353928507)
        Me.Text = EnvironmentProbe.GetString(-354041728)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GetGroupBox01().ResumeLayout(False)
        Me.GetGalleryHost().ResumeLayout(False)
        CType(Me.GetGallery(), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GetPreviewPicture(), System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetGroupBox25().ResumeLayout(False)
        Me.GetGroupBox36().ResumeLayout(False)
        Me.GetPanel31().ResumeLayout(False)
        CType(Me.GetPagesGrid(), System.ComponentModel.ISupportInitialize).EndInit()
        Me.GetContextMenu().ResumeLayout(False)
        Me.GetPanel32().ResumeLayout(False)
        Me.GetPanel33().ResumeLayout(False)
        Me.GetToolStrip41().ResumeLayout(False)
        Me.GetToolStrip41().PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button02 As System.Windows.Forms.Button
    Friend WithEvents Button03 As System.Windows.Forms.Button
    Friend WithEvents Button04 As System.Windows.Forms.Button
    Friend WithEvents Button05 As System.Windows.Forms.Button
    Friend WithEvents TextBox06 As System.Windows.Forms.TextBox
    Friend WithEvents Button07 As System.Windows.Forms.Button
    Friend WithEvents ToolTip08 As System.Windows.Forms.ToolTip
    Friend WithEvents ComboBox09 As System.Windows.Forms.ComboBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents GalleryItem50 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents ImageList49 As System.Windows.Forms.ImageList
    Friend WithEvents GalleryItem51 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem52 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem53 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem54 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem55 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem56 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem57 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem58 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem59 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem60 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem61 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem62 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem63 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem64 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem65 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents ChartPego13 As Gigasoft.ProEssentials.Pego
    Friend WithEvents ChartPe3do14 As Gigasoft.ProEssentials.Pe3do
    Friend WithEvents ChartPesgo15 As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents ImageList16 As System.Windows.Forms.ImageList
    Friend WithEvents PrintDialog17 As System.Windows.Forms.PrintDialog
    Friend WithEvents ColorDialog18 As System.Windows.Forms.ColorDialog
    Friend WithEvents Timer19 As System.Windows.Forms.Timer
    Friend WithEvents ComboBox20 As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog21 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog22 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FontDialog23 As System.Windows.Forms.FontDialog
    Friend WithEvents ComboBox24 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents NButton48 As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents GroupBox36 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox37 As System.Windows.Forms.ComboBox
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents ComboBox26 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox28 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents ChartPepco30 As Gigasoft.ProEssentials.Pepco
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents PagesGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuItemOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip41 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton42 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton47 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSplitButton43 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripMenuItem44 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem45 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripTextBox46 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents Label1QB As System.Windows.Forms.Label
    Friend WithEvents LabelRiepilogoVDQ As System.Windows.Forms.Label
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents SaveTableButton As System.Windows.Forms.Button
    Friend WithEvents ReportFileButton As System.Windows.Forms.Button
    Friend WithEvents AboutMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend Function GetGroupBox01() As System.Windows.Forms.GroupBox
        Return GroupBox01
    End Function

    Friend Sub SetGroupBox01(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox01 = value
    End Sub

    Friend Function GetButton40() As System.Windows.Forms.Button
        Return Button40
    End Function

    Friend Sub SetButton40(ByVal value As System.Windows.Forms.Button)
        Button40 = value
    End Sub

    Friend Function GetButton02() As System.Windows.Forms.Button
        Return Button02
    End Function

    Friend Sub SetButton02(ByVal value As System.Windows.Forms.Button)
        Button02 = value
    End Sub

    Friend Function GetButton03() As System.Windows.Forms.Button
        Return Button03
    End Function

    Friend Sub SetButton03(ByVal value As System.Windows.Forms.Button)
        Button03 = value
    End Sub

    Friend Function GetButton04() As System.Windows.Forms.Button
        Return Button04
    End Function

    Friend Sub SetButton04(ByVal value As System.Windows.Forms.Button)
        Button04 = value
    End Sub

    Friend Function GetButton05() As System.Windows.Forms.Button
        Return Button05
    End Function

    Friend Sub SetButton05(ByVal value As System.Windows.Forms.Button)
        Button05 = value
    End Sub

    Friend Function GetTextBox06() As System.Windows.Forms.TextBox
        Return TextBox06
    End Function

    Friend Sub SetTextBox06(ByVal value As System.Windows.Forms.TextBox)
        TextBox06 = value
    End Sub

    Friend Function GetButton07() As System.Windows.Forms.Button
        Return Button07
    End Function

    Friend Sub SetButton07(ByVal value As System.Windows.Forms.Button)
        Button07 = value
    End Sub

    Friend Function GetToolTip08() As System.Windows.Forms.ToolTip
        Return ToolTip08
    End Function

    Friend Sub SetToolTip08(ByVal value As System.Windows.Forms.ToolTip)
        ToolTip08 = value
    End Sub

    Friend Function GetComboBox09() As System.Windows.Forms.ComboBox
        Return ComboBox09
    End Function

    Friend Sub SetComboBox09(ByVal value As System.Windows.Forms.ComboBox)
        ComboBox09 = value
    End Sub

    Friend Function GetButton10() As System.Windows.Forms.Button
        Return Button10
    End Function

    Friend Sub SetButton10(ByVal value As System.Windows.Forms.Button)
        Button10 = value
    End Sub

    Friend Function GetButton11() As System.Windows.Forms.Button
        Return Button11
    End Function

    Friend Sub SetButton11(ByVal value As System.Windows.Forms.Button)
        Button11 = value
    End Sub

    Friend Function GetButton12() As System.Windows.Forms.Button
        Return Button12
    End Function

    Friend Sub SetButton12(ByVal value As System.Windows.Forms.Button)
        Button12 = value
    End Sub

    Friend Function GetButton39() As System.Windows.Forms.Button
        Return Button39
    End Function

    Friend Sub SetButton39(ByVal value As System.Windows.Forms.Button)
        Button39 = value
    End Sub

    Friend Function GetGalleryHost() As System.Windows.Forms.Panel
        Return GalleryHost
    End Function

    Friend Sub SetGalleryHost(ByVal value As System.Windows.Forms.Panel)
        GalleryHost = value
    End Sub

    Friend Function GetGallery() As Nevron.UI.WinForm.Controls.NGalleryPanel
        Return Gallery
    End Function

    Friend Sub SetGallery(ByVal value As Nevron.UI.WinForm.Controls.NGalleryPanel)
        Gallery = value
    End Sub

    Friend Function GetGalleryItem50() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem50
    End Function

    Friend Sub SetGalleryItem50(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem50 = value
    End Sub

    Friend Function GetImageList49() As System.Windows.Forms.ImageList
        Return ImageList49
    End Function

    Friend Sub SetImageList49(ByVal value As System.Windows.Forms.ImageList)
        ImageList49 = value
    End Sub

    Friend Function GetGalleryItem51() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem51
    End Function

    Friend Sub SetGalleryItem51(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem51 = value
    End Sub

    Friend Function GetGalleryItem52() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem52
    End Function

    Friend Sub SetGalleryItem52(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem52 = value
    End Sub

    Friend Function GetGalleryItem53() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem53
    End Function

    Friend Sub SetGalleryItem53(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem53 = value
    End Sub

    Friend Function GetGalleryItem54() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem54
    End Function

    Friend Sub SetGalleryItem54(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem54 = value
    End Sub

    Friend Function GetGalleryItem55() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem55
    End Function

    Friend Sub SetGalleryItem55(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem55 = value
    End Sub

    Friend Function GetGalleryItem56() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem56
    End Function

    Friend Sub SetGalleryItem56(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem56 = value
    End Sub

    Friend Function GetGalleryItem57() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem57
    End Function

    Friend Sub SetGalleryItem57(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem57 = value
    End Sub

    Friend Function GetGalleryItem58() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem58
    End Function

    Friend Sub SetGalleryItem58(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem58 = value
    End Sub

    Friend Function GetGalleryItem59() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem59
    End Function

    Friend Sub SetGalleryItem59(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem59 = value
    End Sub

    Friend Function GetGalleryItem60() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem60
    End Function

    Friend Sub SetGalleryItem60(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem60 = value
    End Sub

    Friend Function GetGalleryItem61() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem61
    End Function

    Friend Sub SetGalleryItem61(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem61 = value
    End Sub

    Friend Function GetGalleryItem62() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem62
    End Function

    Friend Sub SetGalleryItem62(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem62 = value
    End Sub

    Friend Function GetGalleryItem63() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem63
    End Function

    Friend Sub SetGalleryItem63(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem63 = value
    End Sub

    Friend Function GetGalleryItem64() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem64
    End Function

    Friend Sub SetGalleryItem64(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem64 = value
    End Sub

    Friend Function GetGalleryItem65() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem65
    End Function

    Friend Sub SetGalleryItem65(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem65 = value
    End Sub

    Friend Function GetGalleryItem02() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem02
    End Function

    Friend Sub SetGalleryItem02(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem02 = value
    End Sub

    Friend Function GetGalleryItem03() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem03
    End Function

    Friend Sub SetGalleryItem03(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem03 = value
    End Sub

    Friend Function GetGalleryItem04() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem04
    End Function

    Friend Sub SetGalleryItem04(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem04 = value
    End Sub

    Friend Function GetGalleryItem05() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem05
    End Function

    Friend Sub SetGalleryItem05(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem05 = value
    End Sub

    Friend Function GetGalleryItem06() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem06
    End Function

    Friend Sub SetGalleryItem06(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem06 = value
    End Sub

    Friend Function GetGalleryItem07() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem07
    End Function

    Friend Sub SetGalleryItem07(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem07 = value
    End Sub

    Friend Function GetGalleryItem08() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem08
    End Function

    Friend Sub SetGalleryItem08(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem08 = value
    End Sub

    Friend Function GetGalleryItem09() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem09
    End Function

    Friend Sub SetGalleryItem09(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem09 = value
    End Sub

    Friend Function GetGalleryItem10() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem10
    End Function

    Friend Sub SetGalleryItem10(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem10 = value
    End Sub

    Friend Function GetGalleryItem11() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem11
    End Function

    Friend Sub SetGalleryItem11(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem11 = value
    End Sub

    Friend Function GetGalleryItem12() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem12
    End Function

    Friend Sub SetGalleryItem12(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem12 = value
    End Sub

    Friend Function GetGalleryItem13() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem13
    End Function

    Friend Sub SetGalleryItem13(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem13 = value
    End Sub

    Friend Function GetGalleryItem14() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem14
    End Function

    Friend Sub SetGalleryItem14(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem14 = value
    End Sub

    Friend Function GetGalleryItem15() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem15
    End Function

    Friend Sub SetGalleryItem15(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem15 = value
    End Sub

    Friend Function GetGalleryItem16() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem16
    End Function

    Friend Sub SetGalleryItem16(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem16 = value
    End Sub

    Friend Function GetGalleryItem17() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem17
    End Function

    Friend Sub SetGalleryItem17(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem17 = value
    End Sub

    Friend Function GetGalleryItem18() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem18
    End Function

    Friend Sub SetGalleryItem18(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem18 = value
    End Sub

    Friend Function GetGalleryItem19() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem19
    End Function

    Friend Sub SetGalleryItem19(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem19 = value
    End Sub

    Friend Function GetGalleryItem20() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem20
    End Function

    Friend Sub SetGalleryItem20(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem20 = value
    End Sub

    Friend Function GetGalleryItem21() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem21
    End Function

    Friend Sub SetGalleryItem21(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem21 = value
    End Sub

    Friend Function GetGalleryItem22() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem22
    End Function

    Friend Sub SetGalleryItem22(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem22 = value
    End Sub

    Friend Function GetGalleryItem23() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem23
    End Function

    Friend Sub SetGalleryItem23(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem23 = value
    End Sub

    Friend Function GetGalleryItem24() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem24
    End Function

    Friend Sub SetGalleryItem24(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem24 = value
    End Sub

    Friend Function GetGalleryItem25() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem25
    End Function

    Friend Sub SetGalleryItem25(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem25 = value
    End Sub

    Friend Function GetGalleryItem26() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem26
    End Function

    Friend Sub SetGalleryItem26(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem26 = value
    End Sub

    Friend Function GetGalleryItem27() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem27
    End Function

    Friend Sub SetGalleryItem27(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem27 = value
    End Sub

    Friend Function GetGalleryItem28() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem28
    End Function

    Friend Sub SetGalleryItem28(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem28 = value
    End Sub

    Friend Function GetGalleryItem29() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem29
    End Function

    Friend Sub SetGalleryItem29(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem29 = value
    End Sub

    Friend Function GetGalleryItem30() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem30
    End Function

    Friend Sub SetGalleryItem30(ByVal value As Nevron.UI.WinForm.Controls.NGalleryItem)
        GalleryItem30 = value
    End Sub

    Friend Function GetPreviewPicture() As System.Windows.Forms.PictureBox
        Return PreviewPicture
    End Function

    Friend Sub SetPreviewPicture(ByVal value As System.Windows.Forms.PictureBox)
        PreviewPicture = value
    End Sub

    Friend Function GetChartPego13() As Gigasoft.ProEssentials.Pego
        Return ChartPego13
    End Function

    Friend Sub SetChartPego13(ByVal value As Gigasoft.ProEssentials.Pego)
        ChartPego13 = value
    End Sub

    Friend Function GetChartPe3do14() As Gigasoft.ProEssentials.Pe3do
        Return ChartPe3do14
    End Function

    Friend Sub SetChartPe3do14(ByVal value As Gigasoft.ProEssentials.Pe3do)
        ChartPe3do14 = value
    End Sub

    Friend Function GetChartPesgo15() As Gigasoft.ProEssentials.Pesgo
        Return ChartPesgo15
    End Function

    Friend Sub SetChartPesgo15(ByVal value As Gigasoft.ProEssentials.Pesgo)
        ChartPesgo15 = value
    End Sub

    Friend Function GetImageList16() As System.Windows.Forms.ImageList
        Return ImageList16
    End Function

    Friend Sub SetImageList16(ByVal value As System.Windows.Forms.ImageList)
        ImageList16 = value
    End Sub

    Friend Sub SetPrintDialog17(ByVal value As System.Windows.Forms.PrintDialog)
        PrintDialog17 = value
    End Sub

    Friend Sub SetColorDialog18(ByVal value As System.Windows.Forms.ColorDialog)
        ColorDialog18 = value
    End Sub

    Friend Function GetTimer19() As System.Windows.Forms.Timer
        Return Timer19
    End Function

    Friend Sub SetTimer19(ByVal value As System.Windows.Forms.Timer)
        Timer19 = value
    End Sub

    Friend Function GetComboBox20() As System.Windows.Forms.ComboBox
        Return ComboBox20
    End Function

    Friend Sub SetComboBox20(ByVal value As System.Windows.Forms.ComboBox)
        ComboBox20 = value
    End Sub

    Friend Sub SetOpenFileDialog21(ByVal value As System.Windows.Forms.OpenFileDialog)
        OpenFileDialog21 = value
    End Sub

    Friend Sub SetSaveFileDialog22(ByVal value As System.Windows.Forms.SaveFileDialog)
        SaveFileDialog22 = value
    End Sub

    Friend Sub SetFontDialog23(ByVal value As System.Windows.Forms.FontDialog)
        FontDialog23 = value
    End Sub

    Friend Function GetComboBox24() As System.Windows.Forms.ComboBox
        Return ComboBox24
    End Function

    Friend Sub SetComboBox24(ByVal value As System.Windows.Forms.ComboBox)
        ComboBox24 = value
    End Sub

    Friend Function GetGroupBox25() As System.Windows.Forms.GroupBox
        Return GroupBox25
    End Function

    Friend Sub SetGroupBox25(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox25 = value
    End Sub

    Friend Function GetNButton48() As Nevron.UI.WinForm.Controls.NButton
        Return NButton48
    End Function

    Friend Sub SetNButton48(ByVal value As Nevron.UI.WinForm.Controls.NButton)
        NButton48 = value
    End Sub

    Friend Function GetGroupBox36() As System.Windows.Forms.GroupBox
        Return GroupBox36
    End Function

    Friend Sub SetGroupBox36(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox36 = value
    End Sub

    Friend Function GetComboBox37() As System.Windows.Forms.ComboBox
        Return ComboBox37
    End Function

    Friend Sub SetComboBox37(ByVal value As System.Windows.Forms.ComboBox)
        ComboBox37 = value
    End Sub

    Friend Function GetButton34() As System.Windows.Forms.Button
        Return Button34
    End Function

    Friend Sub SetButton34(ByVal value As System.Windows.Forms.Button)
        Button34 = value
    End Sub

    Friend Function GetButton35() As System.Windows.Forms.Button
        Return Button35
    End Function

    Friend Sub SetButton35(ByVal value As System.Windows.Forms.Button)
        Button35 = value
    End Sub

    Friend Function GetComboBox26() As System.Windows.Forms.ComboBox
        Return ComboBox26
    End Function

    Friend Sub SetComboBox26(ByVal value As System.Windows.Forms.ComboBox)
        ComboBox26 = value
    End Sub

    Friend Function GetGroupBox27() As System.Windows.Forms.GroupBox
        Return GroupBox27
    End Function

    Friend Sub SetGroupBox27(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox27 = value
    End Sub

    Friend Function GetComboBox28() As System.Windows.Forms.ComboBox
        Return ComboBox28
    End Function

    Friend Sub SetComboBox28(ByVal value As System.Windows.Forms.ComboBox)
        ComboBox28 = value
    End Sub

    Friend Function GetGroupBox29() As System.Windows.Forms.GroupBox
        Return GroupBox29
    End Function

    Friend Sub SetGroupBox29(ByVal value As System.Windows.Forms.GroupBox)
        GroupBox29 = value
    End Sub

    Friend Function GetChartPepco30() As Gigasoft.ProEssentials.Pepco
        Return ChartPepco30
    End Function

    Friend Sub SetChartPepco30(ByVal value As Gigasoft.ProEssentials.Pepco)
        ChartPepco30 = value
    End Sub

    Friend Function GetPanel31() As System.Windows.Forms.Panel
        Return Panel31
    End Function

    Friend Sub SetPanel31(ByVal value As System.Windows.Forms.Panel)
        Panel31 = value
    End Sub

    Friend Function GetPagesGrid() As System.Windows.Forms.DataGridView
        Return PagesGrid
    End Function

    Friend Sub SetPagesGrid(ByVal value As System.Windows.Forms.DataGridView)
        PagesGrid = value
    End Sub

    Friend Function GetContextMenu() As System.Windows.Forms.ContextMenuStrip
        Return ContextMenu
    End Function

    Friend Sub SetContextMenu(ByVal value As System.Windows.Forms.ContextMenuStrip)
        ContextMenu = value
    End Sub

    Friend Function GetContextMenuItemOne() As System.Windows.Forms.ToolStripMenuItem
        Return ContextMenuItemOne
    End Function

    Friend Sub SetContextMenuItemOne(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        ContextMenuItemOne = value
    End Sub

    Friend Function GetContextMenuItemTwo() As System.Windows.Forms.ToolStripMenuItem
        Return ContextMenuItemTwo
    End Function

    Friend Sub SetContextMenuItemTwo(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        ContextMenuItemTwo = value
    End Sub

    Friend Function GetPanel32() As System.Windows.Forms.Panel
        Return Panel32
    End Function

    Friend Sub SetPanel32(ByVal value As System.Windows.Forms.Panel)
        Panel32 = value
    End Sub

    Friend Function GetActionButton() As System.Windows.Forms.Button
        Return ActionButton
    End Function

    Friend Sub SetActionButton(ByVal value As System.Windows.Forms.Button)
        ActionButton = value
    End Sub

    Friend Function GetPanel33() As System.Windows.Forms.Panel
        Return Panel33
    End Function

    Friend Sub SetPanel33(ByVal value As System.Windows.Forms.Panel)
        Panel33 = value
    End Sub

    Friend Function GetLabel38() As System.Windows.Forms.Label
        Return Label38
    End Function

    Friend Sub SetLabel38(ByVal value As System.Windows.Forms.Label)
        Label38 = value
    End Sub

    Friend Function GetToolStrip41() As System.Windows.Forms.ToolStrip
        Return ToolStrip41
    End Function

    Friend Sub SetToolStrip41(ByVal value As System.Windows.Forms.ToolStrip)
        ToolStrip41 = value
    End Sub

    Friend Function GetToolStripButton42() As System.Windows.Forms.ToolStripButton
        Return ToolStripButton42
    End Function

    Friend Sub SetToolStripButton42(ByVal value As System.Windows.Forms.ToolStripButton)
        ToolStripButton42 = value
    End Sub

    Friend Function GetToolStripButton47() As System.Windows.Forms.ToolStripButton
        Return ToolStripButton47
    End Function

    Friend Sub SetToolStripButton47(ByVal value As System.Windows.Forms.ToolStripButton)
        ToolStripButton47 = value
    End Sub

    Friend Function GetToolStripSplitButton43() As System.Windows.Forms.ToolStripSplitButton
        Return ToolStripSplitButton43
    End Function

    Friend Sub SetToolStripSplitButton43(ByVal value As System.Windows.Forms.ToolStripSplitButton)
        ToolStripSplitButton43 = value
    End Sub

    Friend Function GetToolStripMenuItem44() As System.Windows.Forms.ToolStripMenuItem
        Return ToolStripMenuItem44
    End Function

    Friend Sub SetToolStripMenuItem44(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        ToolStripMenuItem44 = value
    End Sub

    Friend Function GetToolStripMenuItem45() As System.Windows.Forms.ToolStripMenuItem
        Return ToolStripMenuItem45
    End Function

    Friend Sub SetToolStripMenuItem45(ByVal value As System.Windows.Forms.ToolStripMenuItem)
        ToolStripMenuItem45 = value
    End Sub

    Friend Function GetToolStripTextBox46() As System.Windows.Forms.ToolStripTextBox
        Return ToolStripTextBox46
    End Function

    Friend Sub SetToolStripTextBox46(ByVal value As System.Windows.Forms.ToolStripTextBox)
        ToolStripTextBox46 = value
    End Sub

    Friend Function GetStatusLabel() As System.Windows.Forms.Label
        Return StatusLabel
    End Function

    Friend Sub SetStatusLabel(ByVal value As System.Windows.Forms.Label)
        StatusLabel = value
    End Sub

    Friend Function GetHeaderLabel() As System.Windows.Forms.Label
        Return HeaderLabel
    End Function

    Friend Function GetSaveTableButton() As System.Windows.Forms.Button
        Return SaveTableButton
    End Function

    Friend Function GetAboutMenuItem() As System.Windows.Forms.ToolStripMenuItem
        Return AboutMenuItem
    End Function

End Class

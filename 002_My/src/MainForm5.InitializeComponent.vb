Partial Friend NotInheritable Class MainForm5

    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm5))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.cmd_OpenFolderLanguages_2 = New System.Windows.Forms.Button()
        Me.cmd_new = New System.Windows.Forms.Button()
        Me.cmd_delete = New System.Windows.Forms.Button()
        Me.lst_Dictionaries = New System.Windows.Forms.ListBox()
        Me.cmd_SaveAndClose = New System.Windows.Forms.Button()
        Me.dlg_SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.fontDialog1 = New System.Windows.Forms.FontDialog()
        Me.colorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.dlg_OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.dlg_PrintDialog = New System.Windows.Forms.PrintDialog()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.lblInfo1 = New System.Windows.Forms.Label()
        Me.lblInfo2 = New System.Windows.Forms.Label()
        Me.lblInfo3 = New System.Windows.Forms.Label()
        Me.lblInfo4 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.rdo_Place2 = New System.Windows.Forms.RadioButton()
        Me.rdo_Place1 = New System.Windows.Forms.RadioButton()
        Me.cmd_LoadExcel = New System.Windows.Forms.Button()
        Me.cmd_ExportExcel = New System.Windows.Forms.Button()
        Me.lbl9 = New System.Windows.Forms.Button()
        Me.lbl8 = New System.Windows.Forms.RadioButton()
        Me.lbl7 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chk_Doc = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.trackBar1 = New System.Windows.Forms.TrackBar()
        Me.cmd_help = New System.Windows.Forms.Button()
        Me.cmd_info = New System.Windows.Forms.RadioButton()
        Me.cmd_reset = New System.Windows.Forms.RadioButton()
        Me.cmd_min = New System.Windows.Forms.Label()
        Me.cmd_max = New System.Windows.Forms.Label()
        Me.rdo_DocSmaller = New System.Windows.Forms.Label()
        Me.rdo_DocLager = New System.Windows.Forms.Label()
        Me.grp_Doc = New System.Windows.Forms.Label()
        Me.PicBox_Tab_Doc2 = New System.Windows.Forms.PictureBox()
        Me.PicBox_Tab_Doc1 = New System.Windows.Forms.PictureBox()
        Me.PicBox_Tab_Skl = New System.Windows.Forms.PictureBox()
        Me.PicBox_Tab_Str = New System.Windows.Forms.PictureBox()
        Me.poctangle1 = New System.Windows.Forms.PictureBox()
        Me.poctangle2 = New System.Windows.Forms.PictureBox()
        Me.pic_Map = New System.Windows.Forms.GroupBox()
        Me.poctangle3 = New System.Windows.Forms.PictureBox()
        Me.poctangle4 = New System.Windows.Forms.PictureBox()
        Me.pic_Files = New System.Windows.Forms.PictureBox()
        Me.lblLabels = New System.Windows.Forms.Label()
        Me.lbl7.SuspendLayout()
        CType(Me.trackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Tab_Doc2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Tab_Doc1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Tab_Skl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Tab_Str, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.poctangle1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.poctangle2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pic_Map.SuspendLayout()
        CType(Me.poctangle3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.poctangle4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Files, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_OpenFolderLanguages_2
        '
        Me.cmd_OpenFolderLanguages_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmd_OpenFolderLanguages_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_OpenFolderLanguages_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_OpenFolderLanguages_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_OpenFolderLanguages_2.Image = CType(resources.GetObject("cmd_OpenFolderLanguages_2.Image"), System.Drawing.Image)
        Me.cmd_OpenFolderLanguages_2.Location = New System.Drawing.Point(317, 520)
        Me.cmd_OpenFolderLanguages_2.Name = "cmd_OpenFolderLanguages_2"
        Me.cmd_OpenFolderLanguages_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_OpenFolderLanguages_2.Size = New System.Drawing.Size(37, 37)
        Me.cmd_OpenFolderLanguages_2.TabIndex = 54
        Me.cmd_OpenFolderLanguages_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_OpenFolderLanguages_2, "Alphabetic" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dictionaries")
        Me.cmd_OpenFolderLanguages_2.UseVisualStyleBackColor = False
        '
        'cmd_new
        '
        Me.cmd_new.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.cmd_new.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_new.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_new.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_new.Image = CType(resources.GetObject("cmd_new.Image"), System.Drawing.Image)
        Me.cmd_new.Location = New System.Drawing.Point(369, 520)
        Me.cmd_new.Name = "cmd_new"
        Me.cmd_new.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_new.Size = New System.Drawing.Size(37, 37)
        Me.cmd_new.TabIndex = 52
        Me.cmd_new.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_new, "Create a new dictionary")
        Me.cmd_new.UseVisualStyleBackColor = False
        '
        'cmd_delete
        '
        Me.cmd_delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.cmd_delete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_delete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_delete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_delete.Image = CType(resources.GetObject("cmd_delete.Image"), System.Drawing.Image)
        Me.cmd_delete.Location = New System.Drawing.Point(472, 520)
        Me.cmd_delete.Name = "cmd_delete"
        Me.cmd_delete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_delete.Size = New System.Drawing.Size(37, 37)
        Me.cmd_delete.TabIndex = 46
        Me.cmd_delete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_delete, "Delete selected dictionary")
        Me.cmd_delete.UseVisualStyleBackColor = False
        '
        'lst_Dictionaries
        '
        Me.lst_Dictionaries.BackColor = System.Drawing.Color.White
        Me.lst_Dictionaries.Cursor = System.Windows.Forms.Cursors.Default
        Me.lst_Dictionaries.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lst_Dictionaries.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lst_Dictionaries.ItemHeight = 16
        Me.lst_Dictionaries.Location = New System.Drawing.Point(319, 42)
        Me.lst_Dictionaries.Name = "lst_Dictionaries"
        Me.lst_Dictionaries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lst_Dictionaries.Size = New System.Drawing.Size(193, 404)
        Me.lst_Dictionaries.Sorted = True
        Me.lst_Dictionaries.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.lst_Dictionaries, "List of selected dictionaries")
        '
        'cmd_SaveAndClose
        '
        Me.cmd_SaveAndClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.cmd_SaveAndClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_SaveAndClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_SaveAndClose.Image = CType(resources.GetObject("cmd_SaveAndClose.Image"), System.Drawing.Image)
        Me.cmd_SaveAndClose.Location = New System.Drawing.Point(422, 520)
        Me.cmd_SaveAndClose.Name = "cmd_SaveAndClose"
        Me.cmd_SaveAndClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_SaveAndClose.Size = New System.Drawing.Size(37, 37)
        Me.cmd_SaveAndClose.TabIndex = 45
        Me.cmd_SaveAndClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_SaveAndClose.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.AutoArrange = False
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.CheckBoxes = True
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.GridLines = True
        Me.ListView1.LabelWrap = False
        Me.ListView1.Location = New System.Drawing.Point(12, 42)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(251, 515)
        Me.ListView1.TabIndex = 51
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblHelp.Location = New System.Drawing.Point(450, 28)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHelp.Size = New System.Drawing.Size(65, 13)
        Me.lblHelp.TabIndex = 49
        Me.lblHelp.Text = "[Help]"
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblInfo1
        '
        Me.lblInfo1.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo1.ForeColor = System.Drawing.Color.Red
        Me.lblInfo1.Location = New System.Drawing.Point(167, 28)
        Me.lblInfo1.Name = "lblInfo1"
        Me.lblInfo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo1.Size = New System.Drawing.Size(105, 17)
        Me.lblInfo1.TabIndex = 48
        Me.lblInfo1.Text = "[Help]"
        Me.lblInfo1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblInfo2
        '
        Me.lblInfo2.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblInfo2.Location = New System.Drawing.Point(10, 28)
        Me.lblInfo2.Name = "lblInfo2"
        Me.lblInfo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo2.Size = New System.Drawing.Size(149, 17)
        Me.lblInfo2.TabIndex = 47
        Me.lblInfo2.Text = "[Left click Info for ""Quick Help""]"
        '
        'lblInfo3
        '
        Me.lblInfo3.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo3.ForeColor = System.Drawing.Color.Black
        Me.lblInfo3.Location = New System.Drawing.Point(15, 5)
        Me.lblInfo3.Name = "lblInfo3"
        Me.lblInfo3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo3.Size = New System.Drawing.Size(496, 21)
        Me.lblInfo3.TabIndex = 44
        Me.lblInfo3.Text = "[IMPORT SELECTED DICTIONARIES]"
        Me.lblInfo3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblInfo4
        '
        Me.lblInfo4.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblInfo4.Location = New System.Drawing.Point(319, 28)
        Me.lblInfo4.Name = "lblInfo4"
        Me.lblInfo4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo4.Size = New System.Drawing.Size(133, 13)
        Me.lblInfo4.TabIndex = 43
        Me.lblInfo4.Text = "[Selected dictionaries]"
        '
        'lbl6
        '
        Me.lbl6.BackColor = System.Drawing.Color.Transparent
        Me.lbl6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl6.Font = New System.Drawing.Font("", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl6.ForeColor = System.Drawing.Color.Black
        Me.lbl6.Location = New System.Drawing.Point(151, 2)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl6.Size = New System.Drawing.Size(248, 21)
        Me.lbl6.TabIndex = 42
        Me.lbl6.Text = ""
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbl6.Visible = False
        '
        'rdo_Place2
        '
        Me.rdo_Place2.BackColor = System.Drawing.SystemColors.Control
        Me.rdo_Place2.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdo_Place2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdo_Place2.Location = New System.Drawing.Point(789, 33)
        Me.rdo_Place2.Name = "rdo_Place2"
        Me.rdo_Place2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdo_Place2.Size = New System.Drawing.Size(15, 15)
        Me.rdo_Place2.TabIndex = 25
        Me.rdo_Place2.TabStop = True
        Me.rdo_Place2.UseVisualStyleBackColor = False
        '
        'rdo_Place1
        '
        Me.rdo_Place1.BackColor = System.Drawing.SystemColors.Control
        Me.rdo_Place1.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdo_Place1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdo_Place1.Location = New System.Drawing.Point(727, 33)
        Me.rdo_Place1.Name = "rdo_Place1"
        Me.rdo_Place1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdo_Place1.Size = New System.Drawing.Size(15, 15)
        Me.rdo_Place1.TabIndex = 24
        Me.rdo_Place1.TabStop = True
        Me.rdo_Place1.UseVisualStyleBackColor = False
        '
        'cmd_LoadExcel
        '
        Me.cmd_LoadExcel.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_LoadExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_LoadExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_LoadExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_LoadExcel.Location = New System.Drawing.Point(317, 476)
        Me.cmd_LoadExcel.Name = "cmd_LoadExcel"
        Me.cmd_LoadExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_LoadExcel.Size = New System.Drawing.Size(193, 20)
        Me.cmd_LoadExcel.TabIndex = 57
        Me.cmd_LoadExcel.Text = "LOAd EXCEL File"
        Me.cmd_LoadExcel.UseVisualStyleBackColor = False
        '
        'cmd_ExportExcel
        '
        Me.cmd_ExportExcel.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_ExportExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_ExportExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_ExportExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_ExportExcel.Location = New System.Drawing.Point(318, 455)
        Me.cmd_ExportExcel.Name = "cmd_ExportExcel"
        Me.cmd_ExportExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_ExportExcel.Size = New System.Drawing.Size(193, 20)
        Me.cmd_ExportExcel.TabIndex = 56
        Me.cmd_ExportExcel.Text = "EXPORT to excel File"
        Me.cmd_ExportExcel.UseVisualStyleBackColor = False
        '
        'lbl9
        '
        Me.lbl9.BackColor = System.Drawing.SystemColors.Control
        Me.lbl9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl9.Location = New System.Drawing.Point(317, 497)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl9.Size = New System.Drawing.Size(193, 20)
        Me.lbl9.TabIndex = 55
        Me.lbl9.Text = "Message:"
        Me.lbl9.UseVisualStyleBackColor = False
        '
        'lbl8
        '
        Me.lbl8.BackColor = System.Drawing.SystemColors.Control
        Me.lbl8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl8.Location = New System.Drawing.Point(856, 33)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl8.Size = New System.Drawing.Size(15, 15)
        Me.lbl8.TabIndex = 23
        Me.lbl8.TabStop = True
        Me.lbl8.UseVisualStyleBackColor = False
        '
        'lbl7
        '
        Me.lbl7.BackColor = System.Drawing.SystemColors.Control
        Me.lbl7.Controls.Add(Me.Label2)
        Me.lbl7.Controls.Add(Me.chk_Doc)
        Me.lbl7.Controls.Add(Me.Label4)
        Me.lbl7.Controls.Add(Me.Label3)
        Me.lbl7.Controls.Add(Me.trackBar1)
        Me.lbl7.Controls.Add(Me.cmd_help)
        Me.lbl7.Controls.Add(Me.rdo_Place2)
        Me.lbl7.Controls.Add(Me.rdo_Place1)
        Me.lbl7.Controls.Add(Me.lbl8)
        Me.lbl7.Controls.Add(Me.cmd_info)
        Me.lbl7.Controls.Add(Me.cmd_reset)
        Me.lbl7.Controls.Add(Me.cmd_min)
        Me.lbl7.Controls.Add(Me.cmd_max)
        Me.lbl7.Controls.Add(Me.rdo_DocSmaller)
        Me.lbl7.Controls.Add(Me.rdo_DocLager)
        Me.lbl7.Controls.Add(Me.grp_Doc)
        Me.lbl7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl7.Location = New System.Drawing.Point(12, 570)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Padding = New System.Windows.Forms.Padding(0)
        Me.lbl7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl7.Size = New System.Drawing.Size(1008, 74)
        Me.lbl7.TabIndex = 53
        Me.lbl7.TabStop = False
        Me.lbl7.Text = "[Startup files]"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(565, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(36, 17)
        Me.Label2.TabIndex = 121
        Me.Label2.Text = "[ON]"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk_Doc
        '
        Me.chk_Doc.BackColor = System.Drawing.SystemColors.Control
        Me.chk_Doc.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk_Doc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk_Doc.Location = New System.Drawing.Point(548, 33)
        Me.chk_Doc.Name = "chk_Doc"
        Me.chk_Doc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk_Doc.Size = New System.Drawing.Size(15, 15)
        Me.chk_Doc.TabIndex = 120
        Me.chk_Doc.TabStop = True
        Me.chk_Doc.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(327, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(170, 17)
        Me.Label4.TabIndex = 118
        Me.Label4.Text = "[Only selected words]"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(39, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(170, 17)
        Me.Label3.TabIndex = 117
        Me.Label3.Text = "[Only selected words]"
        '
        'trackBar1
        '
        Me.trackBar1.AutoSize = False
        Me.trackBar1.LargeChange = 2
        Me.trackBar1.Location = New System.Drawing.Point(60, 41)
        Me.trackBar1.Name = "trackBar1"
        Me.trackBar1.Size = New System.Drawing.Size(410, 30)
        Me.trackBar1.SmallChange = 2
        Me.trackBar1.TabIndex = 119
        Me.trackBar1.TickFrequency = 5
        Me.trackBar1.Value = 1
        '
        'cmd_help
        '
        Me.cmd_help.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmd_help.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_help.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_help.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_help.Image = CType(resources.GetObject("cmd_help.Image"), System.Drawing.Image)
        Me.cmd_help.Location = New System.Drawing.Point(960, 21)
        Me.cmd_help.Name = "cmd_help"
        Me.cmd_help.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_help.Size = New System.Drawing.Size(37, 37)
        Me.cmd_help.TabIndex = 116
        Me.cmd_help.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_help.UseVisualStyleBackColor = False
        '
        'cmd_info
        '
        Me.cmd_info.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_info.Checked = True
        Me.cmd_info.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_info.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_info.Location = New System.Drawing.Point(663, 33)
        Me.cmd_info.Name = "cmd_info"
        Me.cmd_info.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_info.Size = New System.Drawing.Size(15, 15)
        Me.cmd_info.TabIndex = 22
        Me.cmd_info.TabStop = True
        Me.cmd_info.UseVisualStyleBackColor = False
        '
        'cmd_reset
        '
        Me.cmd_reset.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_reset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_reset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_reset.Location = New System.Drawing.Point(608, 33)
        Me.cmd_reset.Name = "cmd_reset"
        Me.cmd_reset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_reset.Size = New System.Drawing.Size(15, 15)
        Me.cmd_reset.TabIndex = 21
        Me.cmd_reset.TabStop = True
        Me.cmd_reset.UseVisualStyleBackColor = False
        '
        'cmd_min
        '
        Me.cmd_min.BackColor = System.Drawing.Color.Transparent
        Me.cmd_min.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_min.ForeColor = System.Drawing.Color.Black
        Me.cmd_min.Location = New System.Drawing.Point(804, 33)
        Me.cmd_min.Name = "cmd_min"
        Me.cmd_min.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_min.Size = New System.Drawing.Size(37, 15)
        Me.cmd_min.TabIndex = 20
        Me.cmd_min.Text = "[some]"
        Me.cmd_min.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmd_max
        '
        Me.cmd_max.BackColor = System.Drawing.Color.Transparent
        Me.cmd_max.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_max.ForeColor = System.Drawing.Color.Black
        Me.cmd_max.Location = New System.Drawing.Point(742, 33)
        Me.cmd_max.Name = "cmd_max"
        Me.cmd_max.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_max.Size = New System.Drawing.Size(37, 15)
        Me.cmd_max.TabIndex = 19
        Me.cmd_max.Text = "[all]"
        Me.cmd_max.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo_DocSmaller
        '
        Me.rdo_DocSmaller.BackColor = System.Drawing.Color.Transparent
        Me.rdo_DocSmaller.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdo_DocSmaller.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdo_DocSmaller.ForeColor = System.Drawing.Color.Black
        Me.rdo_DocSmaller.Location = New System.Drawing.Point(871, 33)
        Me.rdo_DocSmaller.Name = "rdo_DocSmaller"
        Me.rdo_DocSmaller.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdo_DocSmaller.Size = New System.Drawing.Size(73, 15)
        Me.rdo_DocSmaller.TabIndex = 18
        Me.rdo_DocSmaller.Text = "[few]"
        Me.rdo_DocSmaller.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdo_DocLager
        '
        Me.rdo_DocLager.BackColor = System.Drawing.Color.Transparent
        Me.rdo_DocLager.Cursor = System.Windows.Forms.Cursors.Default
        Me.rdo_DocLager.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdo_DocLager.ForeColor = System.Drawing.Color.Black
        Me.rdo_DocLager.Location = New System.Drawing.Point(678, 33)
        Me.rdo_DocLager.Name = "rdo_DocLager"
        Me.rdo_DocLager.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdo_DocLager.Size = New System.Drawing.Size(44, 15)
        Me.rdo_DocLager.TabIndex = 17
        Me.rdo_DocLager.Text = "[many]"
        Me.rdo_DocLager.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp_Doc
        '
        Me.grp_Doc.BackColor = System.Drawing.Color.Transparent
        Me.grp_Doc.Cursor = System.Windows.Forms.Cursors.Default
        Me.grp_Doc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_Doc.ForeColor = System.Drawing.Color.Black
        Me.grp_Doc.Location = New System.Drawing.Point(624, 33)
        Me.grp_Doc.Name = "grp_Doc"
        Me.grp_Doc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grp_Doc.Size = New System.Drawing.Size(33, 17)
        Me.grp_Doc.TabIndex = 16
        Me.grp_Doc.Text = "[Doc.]"
        Me.grp_Doc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicBox_Tab_Doc2
        '
        Me.PicBox_Tab_Doc2.BackColor = System.Drawing.Color.White
        Me.PicBox_Tab_Doc2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBox_Tab_Doc2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Tab_Doc2.Location = New System.Drawing.Point(8, 9)
        Me.PicBox_Tab_Doc2.Name = "PicBox_Tab_Doc2"
        Me.PicBox_Tab_Doc2.Size = New System.Drawing.Size(130, 130)
        Me.PicBox_Tab_Doc2.TabIndex = 77
        Me.PicBox_Tab_Doc2.TabStop = False
        '
        'PicBox_Tab_Doc1
        '
        Me.PicBox_Tab_Doc1.BackColor = System.Drawing.Color.White
        Me.PicBox_Tab_Doc1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBox_Tab_Doc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Tab_Doc1.Location = New System.Drawing.Point(170, 9)
        Me.PicBox_Tab_Doc1.Name = "PicBox_Tab_Doc1"
        Me.PicBox_Tab_Doc1.Size = New System.Drawing.Size(130, 130)
        Me.PicBox_Tab_Doc1.TabIndex = 78
        Me.PicBox_Tab_Doc1.TabStop = False
        '
        'PicBox_Tab_Skl
        '
        Me.PicBox_Tab_Skl.BackColor = System.Drawing.Color.White
        Me.PicBox_Tab_Skl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBox_Tab_Skl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Tab_Skl.Location = New System.Drawing.Point(8, 179)
        Me.PicBox_Tab_Skl.Name = "PicBox_Tab_Skl"
        Me.PicBox_Tab_Skl.Size = New System.Drawing.Size(130, 130)
        Me.PicBox_Tab_Skl.TabIndex = 79
        Me.PicBox_Tab_Skl.TabStop = False
        '
        'PicBox_Tab_Str
        '
        Me.PicBox_Tab_Str.BackColor = System.Drawing.Color.White
        Me.PicBox_Tab_Str.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBox_Tab_Str.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Tab_Str.Location = New System.Drawing.Point(170, 179)
        Me.PicBox_Tab_Str.Name = "PicBox_Tab_Str"
        Me.PicBox_Tab_Str.Size = New System.Drawing.Size(130, 130)
        Me.PicBox_Tab_Str.TabIndex = 80
        Me.PicBox_Tab_Str.TabStop = False
        '
        'poctangle1
        '
        Me.poctangle1.BackColor = System.Drawing.Color.White
        Me.poctangle1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.poctangle1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.poctangle1.Location = New System.Drawing.Point(8, 351)
        Me.poctangle1.Name = "poctangle1"
        Me.poctangle1.Size = New System.Drawing.Size(130, 130)
        Me.poctangle1.TabIndex = 81
        Me.poctangle1.TabStop = False
        '
        'poctangle2
        '
        Me.poctangle2.BackColor = System.Drawing.Color.White
        Me.poctangle2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.poctangle2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.poctangle2.InitialImage = Resources2.ResourceBitmap58()
        Me.poctangle2.Location = New System.Drawing.Point(170, 351)
        Me.poctangle2.Name = "poctangle2"
        Me.poctangle2.Size = New System.Drawing.Size(130, 130)
        Me.poctangle2.TabIndex = 82
        Me.poctangle2.TabStop = False
        '
        'pic_Map
        '
        Me.pic_Map.Controls.Add(Me.poctangle3)
        Me.pic_Map.Controls.Add(Me.poctangle4)
        Me.pic_Map.Controls.Add(Me.pic_Files)
        Me.pic_Map.Controls.Add(Me.poctangle2)
        Me.pic_Map.Controls.Add(Me.poctangle1)
        Me.pic_Map.Controls.Add(Me.PicBox_Tab_Str)
        Me.pic_Map.Controls.Add(Me.PicBox_Tab_Skl)
        Me.pic_Map.Controls.Add(Me.PicBox_Tab_Doc1)
        Me.pic_Map.Controls.Add(Me.PicBox_Tab_Doc2)
        Me.pic_Map.Location = New System.Drawing.Point(552, 59)
        Me.pic_Map.Name = "pic_Map"
        Me.pic_Map.Size = New System.Drawing.Size(468, 498)
        Me.pic_Map.TabIndex = 83
        Me.pic_Map.TabStop = False
        '
        'poctangle3
        '
        Me.poctangle3.BackColor = System.Drawing.Color.White
        Me.poctangle3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.poctangle3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.poctangle3.Location = New System.Drawing.Point(331, 351)
        Me.poctangle3.Name = "poctangle3"
        Me.poctangle3.Size = New System.Drawing.Size(130, 130)
        Me.poctangle3.TabIndex = 85
        Me.poctangle3.TabStop = False
        '
        'poctangle4
        '
        Me.poctangle4.BackColor = System.Drawing.Color.White
        Me.poctangle4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.poctangle4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.poctangle4.Location = New System.Drawing.Point(331, 9)
        Me.poctangle4.Name = "poctangle4"
        Me.poctangle4.Size = New System.Drawing.Size(130, 130)
        Me.poctangle4.TabIndex = 84
        Me.poctangle4.TabStop = False
        '
        'pic_Files
        '
        Me.pic_Files.BackColor = System.Drawing.Color.White
        Me.pic_Files.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_Files.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pic_Files.Location = New System.Drawing.Point(331, 179)
        Me.pic_Files.Name = "pic_Files"
        Me.pic_Files.Size = New System.Drawing.Size(130, 130)
        Me.pic_Files.TabIndex = 83
        Me.pic_Files.TabStop = False
        '
        'lblLabels
        '
        Me.lblLabels.BackColor = System.Drawing.Color.Transparent
        Me.lblLabels.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLabels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabels.ForeColor = System.Drawing.Color.Black
        Me.lblLabels.Location = New System.Drawing.Point(565, 42)
        Me.lblLabels.Name = "lblLabels"
        Me.lblLabels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLabels.Size = New System.Drawing.Size(455, 21)
        Me.lblLabels.TabIndex = 84
        Me.lblLabels.Text = "[Select the view mode: two-dimensional maps or networks]"
        Me.lblLabels.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MainForm5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1032, 649)
        Me.Controls.Add(Me.lblLabels)
        Me.Controls.Add(Me.pic_Map)
        Me.Controls.Add(Me.cmd_SaveAndClose)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.lblInfo1)
        Me.Controls.Add(Me.lblInfo2)
        Me.Controls.Add(Me.lblInfo3)
        Me.Controls.Add(Me.lblInfo4)
        Me.Controls.Add(Me.lbl6)
        Me.Controls.Add(Me.cmd_LoadExcel)
        Me.Controls.Add(Me.cmd_ExportExcel)
        Me.Controls.Add(Me.lbl9)
        Me.Controls.Add(Me.cmd_OpenFolderLanguages_2)
        Me.Controls.Add(Me.lbl7)
        Me.Controls.Add(Me.cmd_new)
        Me.Controls.Add(Me.cmd_delete)
        Me.Controls.Add(Me.lst_Dictionaries)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dictionaries"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "[Dictionaries]"
        Me.lbl7.ResumeLayout(False)
        CType(Me.trackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Tab_Doc2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Tab_Doc1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Tab_Skl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Tab_Str, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.poctangle1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.poctangle2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pic_Map.ResumeLayout(False)
        CType(Me.poctangle3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.poctangle4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Files, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

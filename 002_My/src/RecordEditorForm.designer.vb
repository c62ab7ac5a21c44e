Partial Public NotInheritable Class RecordEditorForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RecordEditorForm))
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.AddDimensionButton = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Button11 = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Button12 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button18 = New System.Windows.Forms.Button
        Me.ImportButton = New System.Windows.Forms.Button
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Panel11.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel18.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel16.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.SystemColors.Window
        Me.Panel11.Controls.Add(Me.Panel13)
        Me.Panel11.Controls.Add(Me.Panel12)
        Me.Panel11.Controls.Add(Me.Panel8)
        Me.Panel11.Controls.Add(Me.Panel1)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(0, 159)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel11.Name = EnvironmentProbe.dgh(-353907264)
        Me.Panel11.Size = New System.Drawing.Size(499, 264)
        Me.Panel11.TabIndex = 4
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.ListBox1)
        Me.Panel13.Controls.Add(Me.Label8)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(0, 38)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel13.Name = EnvironmentProbe.dgh(-353907245)
        Me.Panel13.Size = New System.Drawing.Size(247, 167)
        Me.Panel13.TabIndex = 4
        '
        'ListBox1
        '
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(0, 19)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox1.Name = EnvironmentProbe.dgh(-353877965)
        Me.ListBox1.Size = New System.Drawing.Size(247, 148)
        Me.ListBox1.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354030512), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Moccasin
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = EnvironmentProbe.dgh(-353907210)
        Me.Label8.Size = New System.Drawing.Size(247, 19)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = EnvironmentProbe.dgh(-353877041)
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.ListBox2)
        Me.Panel12.Controls.Add(Me.Label10)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel12.Location = New System.Drawing.Point(247, 38)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel12.Name = EnvironmentProbe.dgh(-353907312)
        Me.Panel12.Size = New System.Drawing.Size(252, 167)
        Me.Panel12.TabIndex = 5
        '
        'ListBox2
        '
        Me.ListBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(0, 19)
        Me.ListBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox2.Name = EnvironmentProbe.dgh(-353877025)
        Me.ListBox2.Size = New System.Drawing.Size(252, 148)
        Me.ListBox2.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354030512), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Moccasin
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = EnvironmentProbe.dgh(-353907275)
        Me.Label10.Size = New System.Drawing.Size(252, 19)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = EnvironmentProbe.dgh(-353877004)
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Moccasin
        Me.Panel8.Controls.Add(Me.Button6)
        Me.Panel8.Controls.Add(Me.Label6)
        Me.Panel8.Controls.Add(Me.AddDimensionButton)
        Me.Panel8.Controls.Add(Me.TextBox1)
        Me.Panel8.Controls.Add(Me.Panel2)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 205)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel8.Name = EnvironmentProbe.dgh(-353907370)
        Me.Panel8.Size = New System.Drawing.Size(499, 59)
        Me.Panel8.TabIndex = 3
        '
        'Button6
        '
        Me.Button6.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353876999)), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(183, 20)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = EnvironmentProbe.dgh(-353877097)
        Me.Button6.Size = New System.Drawing.Size(35, 32)
        Me.Button6.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.Button6, EnvironmentProbe.dgh(-353877081))
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354030512), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(0, 2)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = EnvironmentProbe.dgh(-353907354)
        Me.Label6.Size = New System.Drawing.Size(201, 18)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = EnvironmentProbe.dgh(-353877178)
        '
        'AddDimensionButton
        '
        Me.AddDimensionButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353907454)), System.Drawing.Image)
        Me.AddDimensionButton.Location = New System.Drawing.Point(140, 20)
        Me.AddDimensionButton.Margin = New System.Windows.Forms.Padding(4)
        Me.AddDimensionButton.Name = EnvironmentProbe.dgh(-353907432)
        Me.AddDimensionButton.Size = New System.Drawing.Size(35, 32)
        Me.AddDimensionButton.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.AddDimensionButton, EnvironmentProbe.dgh(-353877147))
        Me.AddDimensionButton.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(4, 23)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.MaxLength = 25
        Me.TextBox1.Name = EnvironmentProbe.dgh(-353907416)
        Me.TextBox1.Size = New System.Drawing.Size(136, 22)
        Me.TextBox1.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button11)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Button12)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(247, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = EnvironmentProbe.dgh(-353907400)
        Me.Panel2.Size = New System.Drawing.Size(252, 59)
        Me.Panel2.TabIndex = 0
        Me.Panel2.Visible = False
        '
        'Button11
        '
        Me.Button11.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353877136)), System.Drawing.Image)
        Me.Button11.Location = New System.Drawing.Point(183, 20)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = EnvironmentProbe.dgh(-353877233)
        Me.Button11.Size = New System.Drawing.Size(35, 32)
        Me.Button11.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.Button11, EnvironmentProbe.dgh(-353877224))
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354030512), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(4, 2)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = EnvironmentProbe.dgh(-353907511)
        Me.Label11.Size = New System.Drawing.Size(243, 18)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = EnvironmentProbe.dgh(-353877188)
        '
        'Button12
        '
        Me.Button12.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353907477)), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(140, 20)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = EnvironmentProbe.dgh(-353907582)
        Me.Button12.Size = New System.Drawing.Size(35, 32)
        Me.Button12.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.Button12, EnvironmentProbe.dgh(-353877287))
        Me.Button12.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(4, 23)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.MaxLength = 25
        Me.TextBox2.Name = EnvironmentProbe.dgh(-353907565)
        Me.TextBox2.Size = New System.Drawing.Size(136, 22)
        Me.TextBox2.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = EnvironmentProbe.dgh(-353907540)
        Me.Panel1.Size = New System.Drawing.Size(499, 38)
        Me.Panel1.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Moccasin
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(379, 12)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = EnvironmentProbe.dgh(-353877271)
        Me.Label15.Size = New System.Drawing.Size(72, 17)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = EnvironmentProbe.dgh(-353877375)
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Orange
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Location = New System.Drawing.Point(364, 5)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = EnvironmentProbe.dgh(-354324916)
        Me.Label17.Size = New System.Drawing.Size(13, 28)
        Me.Label17.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Yellow
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(352, 5)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = EnvironmentProbe.dgh(-354324801)
        Me.Label7.Size = New System.Drawing.Size(13, 28)
        Me.Label7.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Moccasin
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(223, 12)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = EnvironmentProbe.dgh(-353877359)
        Me.Label9.Size = New System.Drawing.Size(93, 17)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = EnvironmentProbe.dgh(-353877333)
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gray
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(208, 5)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = EnvironmentProbe.dgh(-354030232)
        Me.Label3.Size = New System.Drawing.Size(13, 28)
        Me.Label3.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(196, 5)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = EnvironmentProbe.dgh(-354030254)
        Me.Label4.Size = New System.Drawing.Size(13, 28)
        Me.Label4.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Moccasin
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354030512), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = EnvironmentProbe.dgh(-353907595)
        Me.Label5.Size = New System.Drawing.Size(499, 38)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = EnvironmentProbe.dgh(-353877440)
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button18)
        Me.Panel3.Controls.Add(Me.ImportButton)
        Me.Panel3.Controls.Add(Me.Panel18)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = EnvironmentProbe.dgh(-353908112)
        Me.Panel3.Size = New System.Drawing.Size(499, 159)
        Me.Panel3.TabIndex = 5
        '
        'Button18
        '
        Me.Button18.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353877409)), System.Drawing.Image)
        Me.Button18.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button18.Location = New System.Drawing.Point(269, 90)
        Me.Button18.Margin = New System.Windows.Forms.Padding(4)
        Me.Button18.Name = EnvironmentProbe.dgh(-353877391)
        Me.Button18.Size = New System.Drawing.Size(225, 65)
        Me.Button18.TabIndex = 2
        Me.Button18.Text = EnvironmentProbe.dgh(-353877491)
        Me.Button18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button18.UseVisualStyleBackColor = True
        '
        'ImportButton
        '
        Me.ImportButton.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353877472)), System.Drawing.Image)
        Me.ImportButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ImportButton.Location = New System.Drawing.Point(4, 90)
        Me.ImportButton.Margin = New System.Windows.Forms.Padding(4)
        Me.ImportButton.Name = EnvironmentProbe.dgh(-353876543)
        Me.ImportButton.Size = New System.Drawing.Size(225, 65)
        Me.ImportButton.TabIndex = 1
        Me.ImportButton.Text = EnvironmentProbe.dgh(-353876508)
        Me.ImportButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ImportButton.UseVisualStyleBackColor = True
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.Moccasin
        Me.Panel18.Controls.Add(Me.PictureBox1)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel18.Location = New System.Drawing.Point(0, 0)
        Me.Panel18.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel18.Name = EnvironmentProbe.dgh(-353912860)
        Me.Panel18.Size = New System.Drawing.Size(499, 87)
        Me.Panel18.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353876495)), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = EnvironmentProbe.dgh(-353876596)
        Me.PictureBox1.Size = New System.Drawing.Size(499, 87)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.DescriptionTextBox)
        Me.Panel16.Controls.Add(Me.Button2)
        Me.Panel16.Controls.Add(Me.Button1)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel16.Location = New System.Drawing.Point(0, 423)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel16.Name = EnvironmentProbe.dgh(-353876591)
        Me.Panel16.Size = New System.Drawing.Size(499, 120)
        Me.Panel16.TabIndex = 6
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.DescriptionTextBox.Font = New System.Drawing.Font(EnvironmentProbe.dgh(-354055518), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionTextBox.Location = New System.Drawing.Point(0, 0)
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = EnvironmentProbe.dgh(-354166082)
        Me.DescriptionTextBox.ReadOnly = True
        Me.DescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionTextBox.Size = New System.Drawing.Size(499, 70)
        Me.DescriptionTextBox.TabIndex = 2
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353876575)), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(303, 80)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = EnvironmentProbe.dgh(-353876666)
        Me.Button2.Size = New System.Drawing.Size(123, 35)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = EnvironmentProbe.dgh(-353590835)
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject(EnvironmentProbe.dgh(-353876643)), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(52, 80)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = EnvironmentProbe.dgh(-353876623)
        Me.Button1.Size = New System.Drawing.Size(123, 35)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = EnvironmentProbe.dgh(-353876721)
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = EnvironmentProbe.dgh(-353913815)
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = EnvironmentProbe.dgh(-353876717)
        Me.SaveFileDialog1.Filter = EnvironmentProbe.dgh(-353876699)
        '
        'RecordEditorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 543)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject(EnvironmentProbe.dgh(-354030273)), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = EnvironmentProbe.dgh(-353876793)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = EnvironmentProbe.dgh(-353876781)
        Me.TopMost = True
        Me.Panel11.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Panel11 As System.Windows.Forms.Panel
    Private WithEvents Panel13 As System.Windows.Forms.Panel
    Private WithEvents ListBox1 As System.Windows.Forms.ListBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Panel12 As System.Windows.Forms.Panel
    Private WithEvents ListBox2 As System.Windows.Forms.ListBox
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents Panel8 As System.Windows.Forms.Panel
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents AddDimensionButton As System.Windows.Forms.Button
    Private WithEvents TextBox1 As System.Windows.Forms.TextBox
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Button12 As System.Windows.Forms.Button
    Private WithEvents TextBox2 As System.Windows.Forms.TextBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Panel3 As System.Windows.Forms.Panel
    Private WithEvents Panel18 As System.Windows.Forms.Panel
    Private WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents Panel16 As System.Windows.Forms.Panel
    Private WithEvents Button1 As System.Windows.Forms.Button
    Private WithEvents Button2 As System.Windows.Forms.Button
    Private WithEvents Button6 As System.Windows.Forms.Button
    Private WithEvents Button11 As System.Windows.Forms.Button
    Private WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents ImportButton As System.Windows.Forms.Button
    Private WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Private WithEvents Button18 As System.Windows.Forms.Button
    Private WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm14
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents AnimationTimer As System.Windows.Forms.Timer

#Region "Windows Form Designer generated code"

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm14))
        Me.AnimationTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SidePanel = New System.Windows.Forms.Panel()
        Me.SlowerIcon = New System.Windows.Forms.PictureBox()
        Me.FasterIcon = New System.Windows.Forms.PictureBox()
        Me.PauseIcon = New System.Windows.Forms.PictureBox()
        Me.PlayIcon = New System.Windows.Forms.PictureBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ClearButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.DetailsButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.IndexSpinner = New Nevron.UI.WinForm.Controls.NNumericUpDown()
        Me.InfoTextBox = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NButton2 = New Nevron.UI.WinForm.Controls.NButton()
        Me.NButton1 = New Nevron.UI.WinForm.Controls.NButton()
        Me.GraphPanel = New System.Windows.Forms.Panel()
        Me.GraphControl = New Gigasoft.ProEssentials.Pe3do()
        Me.SidePanel.SuspendLayout()
        CType(Me.SlowerIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FasterIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PauseIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PlayIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IndexSpinner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GraphPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'AnimationTimer
        '
        '
        'SidePanel
        '
        Me.SidePanel.Controls.Add(Me.SlowerIcon)
        Me.SidePanel.Controls.Add(Me.FasterIcon)
        Me.SidePanel.Controls.Add(Me.PauseIcon)
        Me.SidePanel.Controls.Add(Me.PlayIcon)
        Me.SidePanel.Controls.Add(Me.Label25)
        Me.SidePanel.Controls.Add(Me.ClearButton)
        Me.SidePanel.Controls.Add(Me.DetailsButton)
        Me.SidePanel.Controls.Add(Me.IndexSpinner)
        Me.SidePanel.Controls.Add(Me.InfoTextBox)
        Me.SidePanel.Controls.Add(Me.DataGrid)
        Me.SidePanel.Controls.Add(Me.Label5)
        Me.SidePanel.Controls.Add(Me.NButton2)
        Me.SidePanel.Controls.Add(Me.NButton1)
        Me.SidePanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.SidePanel.Location = New System.Drawing.Point(833, 0)
        Me.SidePanel.Name = "SidePanel"
        Me.SidePanel.Size = New System.Drawing.Size(200, 794)
        Me.SidePanel.TabIndex = 5
        '
        'SlowerIcon
        '
        Me.SlowerIcon.BackColor = System.Drawing.Color.Transparent
        Me.SlowerIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SlowerIcon.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.SlowerIcon.Location = New System.Drawing.Point(106, 65)
        Me.SlowerIcon.Name = "SlowerIcon"
        Me.SlowerIcon.Size = New System.Drawing.Size(24, 24)
        Me.SlowerIcon.TabIndex = 52
        Me.SlowerIcon.TabStop = False
        '
        'FasterIcon
        '
        Me.FasterIcon.BackColor = System.Drawing.Color.Transparent
        Me.FasterIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.FasterIcon.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.FasterIcon.Location = New System.Drawing.Point(146, 65)
        Me.FasterIcon.Name = "FasterIcon"
        Me.FasterIcon.Size = New System.Drawing.Size(24, 24)
        Me.FasterIcon.TabIndex = 51
        Me.FasterIcon.TabStop = False
        '
        'PauseIcon
        '
        Me.PauseIcon.BackColor = System.Drawing.Color.Transparent
        Me.PauseIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PauseIcon.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PauseIcon.Location = New System.Drawing.Point(26, 65)
        Me.PauseIcon.Name = "PauseIcon"
        Me.PauseIcon.Size = New System.Drawing.Size(24, 24)
        Me.PauseIcon.TabIndex = 50
        Me.PauseIcon.TabStop = False
        '
        'PlayIcon
        '
        Me.PlayIcon.BackColor = System.Drawing.Color.Transparent
        Me.PlayIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PlayIcon.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PlayIcon.Location = New System.Drawing.Point(66, 65)
        Me.PlayIcon.Name = "PlayIcon"
        Me.PlayIcon.Size = New System.Drawing.Size(24, 24)
        Me.PlayIcon.TabIndex = 49
        Me.PlayIcon.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(17, 35)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(165, 13)
        Me.Label25.TabIndex = 48
        Me.Label25.Text = "Speed rotation: move slider [SR]"
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(140, 110)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(46, 20)
        Me.ClearButton.TabIndex = 47
        Me.ClearButton.Text = "STOP"
        '
        'DetailsButton
        '
        Me.DetailsButton.Location = New System.Drawing.Point(17, 110)
        Me.DetailsButton.Name = "DetailsButton"
        Me.DetailsButton.Size = New System.Drawing.Size(46, 20)
        Me.DetailsButton.TabIndex = 46
        Me.DetailsButton.Text = "START"
        '
        'IndexSpinner
        '
        Me.IndexSpinner.Location = New System.Drawing.Point(69, 110)
        Me.IndexSpinner.Name = "IndexSpinner"
        Me.IndexSpinner.Size = New System.Drawing.Size(64, 20)
        Me.IndexSpinner.TabIndex = 45
        '
        'InfoTextBox
        '
        Me.InfoTextBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoTextBox.Location = New System.Drawing.Point(17, 145)
        Me.InfoTextBox.Multiline = True
        Me.InfoTextBox.Name = "InfoTextBox"
        Me.InfoTextBox.Size = New System.Drawing.Size(171, 20)
        Me.InfoTextBox.TabIndex = 40
        Me.InfoTextBox.Text = "NTxOutput"
        '
        'DataGrid
        '
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.Location = New System.Drawing.Point(172, 507)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.Size = New System.Drawing.Size(25, 36)
        Me.DataGrid.TabIndex = 39
        Me.DataGrid.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(182, 13)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Virtual time [VT] :  move the slider "
        '
        'NButton2
        '
        Me.NButton2.Location = New System.Drawing.Point(16, 580)
        Me.NButton2.Name = "NButton2"
        Me.NButton2.Size = New System.Drawing.Size(170, 23)
        Me.NButton2.TabIndex = 36
        Me.NButton2.Text = "Reset view"
        '
        'NButton1
        '
        Me.NButton1.Location = New System.Drawing.Point(16, 550)
        Me.NButton1.Name = "NButton1"
        Me.NButton1.Size = New System.Drawing.Size(170, 23)
        Me.NButton1.TabIndex = 35
        Me.NButton1.Text = "Settings"
        '
        'GraphPanel
        '
        Me.GraphPanel.Controls.Add(Me.GraphControl)
        Me.GraphPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GraphPanel.Location = New System.Drawing.Point(0, 0)
        Me.GraphPanel.Name = "GraphPanel"
        Me.GraphPanel.Size = New System.Drawing.Size(833, 794)
        Me.GraphPanel.TabIndex = 6
        '
        'GraphControl
        '
        Me.GraphControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GraphControl.Location = New System.Drawing.Point(0, 0)
        Me.GraphControl.Name = "GraphControl"
        Me.GraphControl.Size = New System.Drawing.Size(833, 794)
        Me.GraphControl.TabIndex = 1
        Me.GraphControl.Text = "GraphControl"
        '
        'MainForm14
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1033, 794)
        Me.Controls.Add(Me.GraphPanel)
        Me.Controls.Add(Me.SidePanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm14"
        Me.Text = "Generalized Procrustes analysis"
        Me.SidePanel.ResumeLayout(False)
        Me.SidePanel.PerformLayout()
        CType(Me.SlowerIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FasterIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PauseIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PlayIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IndexSpinner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GraphPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents SidePanel As Panel
    Friend WithEvents InfoTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents DataGrid As DataGridView
    Private WithEvents Label5 As Label
    Private WithEvents NButton2 As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents NButton1 As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents GraphPanel As Panel
    Friend WithEvents GraphControl As Gigasoft.ProEssentials.Pe3do
    Friend WithEvents IndexSpinner As Nevron.UI.WinForm.Controls.NNumericUpDown
    Friend WithEvents ClearButton As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents DetailsButton As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents Label25 As Label
    Friend WithEvents SlowerIcon As PictureBox
    Friend WithEvents FasterIcon As PictureBox
    Friend WithEvents PauseIcon As PictureBox
    Friend WithEvents PlayIcon As PictureBox
End Class

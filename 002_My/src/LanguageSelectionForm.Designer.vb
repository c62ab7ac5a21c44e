<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial NotInheritable Class LanguageSelectionForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LanguageSelectionForm))
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.HiddenHintLabel = New System.Windows.Forms.Label()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.ConfirmLabel = New System.Windows.Forms.Label()
        Me.CancelLabel = New System.Windows.Forms.Label()
        Me.lbAlwaysSave = New System.Windows.Forms.Label()
        Me.SkipLabel = New System.Windows.Forms.Label()
        Me.rbOpenNewLabAlwaysSave = New System.Windows.Forms.RadioButton()
        Me.rbOpenNewNeverSave = New System.Windows.Forms.RadioButton()
        Me.rbCloseAlwaysSave = New System.Windows.Forms.RadioButton()
        Me.rbCloseNeverSave = New System.Windows.Forms.RadioButton()
        Me.BackgroundPicture = New System.Windows.Forms.PictureBox()
        Me.ContentPanel.SuspendLayout()
        CType(Me.BackgroundPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HiddenHintLabel
        '
        Me.HiddenHintLabel.BackColor = System.Drawing.Color.Transparent
        Me.HiddenHintLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HiddenHintLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HiddenHintLabel.ForeColor = System.Drawing.Color.White
        Me.HiddenHintLabel.Location = New System.Drawing.Point(638, 501)
        Me.HiddenHintLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HiddenHintLabel.Name = "btOpenKNlabSite"
        Me.HiddenHintLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HiddenHintLabel.Size = New System.Drawing.Size(62, 25)
        Me.HiddenHintLabel.TabIndex = 9
        Me.HiddenHintLabel.Text = "visit"
        Me.HiddenHintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HiddenHintLabel.Visible = False
        '
        'CaptionLabel
        '
        Me.CaptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.CaptionLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CaptionLabel.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel.ForeColor = System.Drawing.Color.White
        Me.CaptionLabel.Location = New System.Drawing.Point(12, 347)
        Me.CaptionLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CaptionLabel.Name = "lbNewLab"
        Me.CaptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CaptionLabel.Size = New System.Drawing.Size(328, 20)
        Me.CaptionLabel.TabIndex = 11
        Me.CaptionLabel.Text = "Open Gallefen and knowledge navigation lab"
        Me.CaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ContentPanel
        '
        Me.ContentPanel.BackColor = System.Drawing.Color.Black
        Me.ContentPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ContentPanel.Controls.Add(Me.ConfirmLabel)
        Me.ContentPanel.Controls.Add(Me.CancelLabel)
        Me.ContentPanel.Controls.Add(Me.lbAlwaysSave)
        Me.ContentPanel.Controls.Add(Me.SkipLabel)
        Me.ContentPanel.Controls.Add(Me.rbOpenNewLabAlwaysSave)
        Me.ContentPanel.Controls.Add(Me.rbOpenNewNeverSave)
        Me.ContentPanel.Controls.Add(Me.rbCloseAlwaysSave)
        Me.ContentPanel.Controls.Add(Me.rbCloseNeverSave)
        Me.ContentPanel.Controls.Add(Me.CaptionLabel)
        Me.ContentPanel.Controls.Add(Me.HiddenHintLabel)
        Me.ContentPanel.Controls.Add(Me.BackgroundPicture)
        Me.ContentPanel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Margin = New System.Windows.Forms.Padding(4)
        Me.ContentPanel.Name = "pnDialog"
        Me.ContentPanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ContentPanel.Size = New System.Drawing.Size(774, 399)
        Me.ContentPanel.TabIndex = 0
        Me.ContentPanel.TabStop = True
        '
        'ConfirmLabel
        '
        Me.ConfirmLabel.BackColor = System.Drawing.Color.Transparent
        Me.ConfirmLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfirmLabel.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmLabel.ForeColor = System.Drawing.Color.White
        Me.ConfirmLabel.Location = New System.Drawing.Point(448, 345)
        Me.ConfirmLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ConfirmLabel.Name = "lbSave"
        Me.ConfirmLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ConfirmLabel.Size = New System.Drawing.Size(80, 25)
        Me.ConfirmLabel.TabIndex = 7
        Me.ConfirmLabel.Text = "Save"
        Me.ConfirmLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CancelLabel
        '
        Me.CancelLabel.BackColor = System.Drawing.Color.Transparent
        Me.CancelLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelLabel.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelLabel.ForeColor = System.Drawing.Color.White
        Me.CancelLabel.Location = New System.Drawing.Point(530, 345)
        Me.CancelLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CancelLabel.Name = "lbClose"
        Me.CancelLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelLabel.Size = New System.Drawing.Size(80, 25)
        Me.CancelLabel.TabIndex = 6
        Me.CancelLabel.Text = "Cancel"
        Me.CancelLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbAlwaysSave
        '
        Me.lbAlwaysSave.BackColor = System.Drawing.Color.Transparent
        Me.lbAlwaysSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbAlwaysSave.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAlwaysSave.ForeColor = System.Drawing.Color.White
        Me.lbAlwaysSave.Location = New System.Drawing.Point(609, 345)
        Me.lbAlwaysSave.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbAlwaysSave.Name = "lbAlwaysSave"
        Me.lbAlwaysSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbAlwaysSave.Size = New System.Drawing.Size(80, 25)
        Me.lbAlwaysSave.TabIndex = 5
        Me.lbAlwaysSave.Text = "Always"
        Me.lbAlwaysSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SkipLabel
        '
        Me.SkipLabel.BackColor = System.Drawing.Color.Transparent
        Me.SkipLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SkipLabel.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SkipLabel.ForeColor = System.Drawing.Color.White
        Me.SkipLabel.Location = New System.Drawing.Point(371, 345)
        Me.SkipLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SkipLabel.Name = "lbNeverSave"
        Me.SkipLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SkipLabel.Size = New System.Drawing.Size(70, 25)
        Me.SkipLabel.TabIndex = 4
        Me.SkipLabel.Text = "Never"
        Me.SkipLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbOpenNewLabAlwaysSave
        '
        Me.rbOpenNewLabAlwaysSave.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbOpenNewLabAlwaysSave.Image = CType(resources.GetObject("rbOpenNewLab.Image"), System.Drawing.Image)
        Me.rbOpenNewLabAlwaysSave.Location = New System.Drawing.Point(450, 289)
        Me.rbOpenNewLabAlwaysSave.Margin = New System.Windows.Forms.Padding(4)
        Me.rbOpenNewLabAlwaysSave.Name = "rbOpenNewLabAlwaysSave"
        Me.rbOpenNewLabAlwaysSave.Size = New System.Drawing.Size(74, 96)
        Me.rbOpenNewLabAlwaysSave.TabIndex = 27
        Me.rbOpenNewLabAlwaysSave.Text = "Open Gallefen and knowledge navigation lab (without closing this software)"
        Me.rbOpenNewLabAlwaysSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbOpenNewLabAlwaysSave.UseVisualStyleBackColor = True
        '
        'rbOpenNewNeverSave
        '
        Me.rbOpenNewNeverSave.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbOpenNewNeverSave.Image = CType(resources.GetObject("rbOpenNewNeverSave.Image"), System.Drawing.Image)
        Me.rbOpenNewNeverSave.Location = New System.Drawing.Point(532, 289)
        Me.rbOpenNewNeverSave.Margin = New System.Windows.Forms.Padding(4)
        Me.rbOpenNewNeverSave.Name = "rbOpenNewNeverSave"
        Me.rbOpenNewNeverSave.Size = New System.Drawing.Size(74, 96)
        Me.rbOpenNewNeverSave.TabIndex = 26
        Me.rbOpenNewNeverSave.Text = "Open Gallefen and knowledge navigation lab (without closing this software)"
        Me.rbOpenNewNeverSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbOpenNewNeverSave.UseVisualStyleBackColor = True
        '
        'rbCloseAlwaysSave
        '
        Me.rbCloseAlwaysSave.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbCloseAlwaysSave.Image = CType(resources.GetObject("rbCloseAlwaysSave.Image"), System.Drawing.Image)
        Me.rbCloseAlwaysSave.Location = New System.Drawing.Point(613, 289)
        Me.rbCloseAlwaysSave.Margin = New System.Windows.Forms.Padding(4)
        Me.rbCloseAlwaysSave.Name = "rbCloseAlwaysSave"
        Me.rbCloseAlwaysSave.Size = New System.Drawing.Size(74, 96)
        Me.rbCloseAlwaysSave.TabIndex = 25
        Me.rbCloseAlwaysSave.Text = "Close without saving"
        Me.rbCloseAlwaysSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbCloseAlwaysSave.UseVisualStyleBackColor = True
        '
        'rbCloseNeverSave
        '
        Me.rbCloseNeverSave.BackColor = System.Drawing.Color.Black
        Me.rbCloseNeverSave.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbCloseNeverSave.Image = CType(resources.GetObject("rbCloseNeverSave.Image"), System.Drawing.Image)
        Me.rbCloseNeverSave.Location = New System.Drawing.Point(369, 289)
        Me.rbCloseNeverSave.Margin = New System.Windows.Forms.Padding(4)
        Me.rbCloseNeverSave.Name = "rbCloseNeverSave"
        Me.rbCloseNeverSave.Size = New System.Drawing.Size(74, 96)
        Me.rbCloseNeverSave.TabIndex = 24
        Me.rbCloseNeverSave.Text = "Save and close"
        Me.rbCloseNeverSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbCloseNeverSave.UseVisualStyleBackColor = False
        '
        'BackgroundPicture
        '
        Me.BackgroundPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackgroundPicture.Image = CType(resources.GetObject("btOpenKnSite.Image"), System.Drawing.Image)
        Me.BackgroundPicture.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPicture.Name = "btOpenKnSite"
        Me.BackgroundPicture.Size = New System.Drawing.Size(772, 397)
        Me.BackgroundPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BackgroundPicture.TabIndex = 15
        Me.BackgroundPicture.TabStop = False
        '
        'LanguageSelectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(774, 399)
        Me.Controls.Add(Me.ContentPanel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(136, 96)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LanguageSelectionForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Choose a function"
        Me.ContentPanel.ResumeLayout(False)
        CType(Me.BackgroundPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public HelpToolTip As ToolTip
    Public WithEvents HiddenHintLabel As Label
    Public WithEvents CaptionLabel As Label
    Public WithEvents ContentPanel As Panel
    Public WithEvents ConfirmLabel As Label
    Public WithEvents CancelLabel As Label
    Public WithEvents lbAlwaysSave As Label
    Public WithEvents SkipLabel As Label
    Friend WithEvents BackgroundPicture As PictureBox
    Private WithEvents rbOpenNewLabAlwaysSave As RadioButton
    Private WithEvents rbOpenNewNeverSave As RadioButton
    Private WithEvents rbCloseAlwaysSave As RadioButton
    Private WithEvents rbCloseNeverSave As RadioButton
End Class

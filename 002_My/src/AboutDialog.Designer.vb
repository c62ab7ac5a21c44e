<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AboutDialog
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.QuitButton = New System.Windows.Forms.Button()
        Me.FirstOption = New System.Windows.Forms.RadioButton()
        Me.BrowserOption = New System.Windows.Forms.RadioButton()
        Me.DefaultOption = New System.Windows.Forms.RadioButton()
        Me.MessageLabel = New Nevron.UI.WinForm.Controls.NRichTextLabel()
        CType(Me.MessageLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Location = New System.Drawing.Point(344, 307)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CloseButton.Name = "btnOK"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(140, 30)
        Me.CloseButton.TabIndex = 15
        Me.CloseButton.Text = "Continue"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'btnQuit
        '
        Me.QuitButton.BackColor = System.Drawing.SystemColors.Control
        Me.QuitButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.QuitButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuitButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.QuitButton.Location = New System.Drawing.Point(32, 307)
        Me.QuitButton.Margin = New System.Windows.Forms.Padding(4)
        Me.QuitButton.Name = "btnQuit"
        Me.QuitButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.QuitButton.Size = New System.Drawing.Size(140, 30)
        Me.QuitButton.TabIndex = 14
        Me.QuitButton.Text = "Quit"
        Me.QuitButton.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.FirstOption.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.FirstOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.FirstOption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstOption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FirstOption.Location = New System.Drawing.Point(35, 268)
        Me.FirstOption.Margin = New System.Windows.Forms.Padding(4)
        Me.FirstOption.Name = "RadioButton1"
        Me.FirstOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FirstOption.Size = New System.Drawing.Size(438, 21)
        Me.FirstOption.TabIndex = 11
        Me.FirstOption.TabStop = True
        Me.FirstOption.Text = "Get the free package for article analysis!"
        Me.FirstOption.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.BrowserOption.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.BrowserOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.BrowserOption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowserOption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BrowserOption.Location = New System.Drawing.Point(35, 238)
        Me.BrowserOption.Margin = New System.Windows.Forms.Padding(4)
        Me.BrowserOption.Name = "RadioButton2"
        Me.BrowserOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BrowserOption.Size = New System.Drawing.Size(449, 21)
        Me.BrowserOption.TabIndex = 10
        Me.BrowserOption.TabStop = True
        Me.BrowserOption.Text = "Download 'How to analyze a scientific article as a text'"
        Me.BrowserOption.UseVisualStyleBackColor = False
        '
        'RadioButton3
        '
        Me.DefaultOption.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.DefaultOption.Checked = True
        Me.DefaultOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.DefaultOption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DefaultOption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DefaultOption.Location = New System.Drawing.Point(35, 208)
        Me.DefaultOption.Margin = New System.Windows.Forms.Padding(4)
        Me.DefaultOption.Name = "RadioButton3"
        Me.DefaultOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DefaultOption.Size = New System.Drawing.Size(450, 21)
        Me.DefaultOption.TabIndex = 9
        Me.DefaultOption.TabStop = True
        Me.DefaultOption.Text = "Display this message at next start"
        Me.DefaultOption.UseVisualStyleBackColor = False
        '
        'NRichTextLabel1
        '
        Me.MessageLabel.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.Item.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.MessageLabel.Item.ImageSize = New Nevron.GraphicsCore.NSize(20, 20)
        Me.MessageLabel.Location = New System.Drawing.Point(34, 0)
        Me.MessageLabel.Name = "NRichTextLabel1"
        Me.MessageLabel.Size = New System.Drawing.Size(452, 201)
        Me.MessageLabel.TabIndex = 17
        Me.MessageLabel.Text = "New articles/papers added"
        '
        'QuickReadme
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(501, 358)
        Me.ControlBox = False
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.QuitButton)
        Me.Controls.Add(Me.FirstOption)
        Me.Controls.Add(Me.BrowserOption)
        Me.Controls.Add(Me.DefaultOption)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "QuickReadme"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sample data from ""Scopus"""
        CType(Me.MessageLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents ToolTip As System.Windows.Forms.ToolTip
    Public WithEvents QuitButton As System.Windows.Forms.Button
    Public WithEvents FirstOption As System.Windows.Forms.RadioButton
    Public WithEvents BrowserOption As System.Windows.Forms.RadioButton
    Public WithEvents DefaultOption As System.Windows.Forms.RadioButton
    Friend WithEvents MessageLabel As Nevron.UI.WinForm.Controls.NRichTextLabel
End Class

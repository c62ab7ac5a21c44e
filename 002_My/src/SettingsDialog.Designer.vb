<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SettingsDialog
#Region "Codice generato da Progettazione Windows Form "
    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Public TipProvider As System.Windows.Forms.ToolTip
    Public WithEvents BTN_Aborts As System.Windows.Forms.Button
    Public WithEvents BTN_FULL As System.Windows.Forms.Button
    Public WithEvents LBL_12 As System.Windows.Forms.Label
    Public WithEvents LBL_17 As System.Windows.Forms.Label
    Public WithEvents LBL_18 As System.Windows.Forms.Label
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TipProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.BTN_Aborts = New System.Windows.Forms.Button()
        Me.BTN_FULL = New System.Windows.Forms.Button()
        Me.LBL_12 = New System.Windows.Forms.Label()
        Me.LBL_17 = New System.Windows.Forms.Label()
        Me.LBL_18 = New System.Windows.Forms.Label()
        Me.NumericUpDownELENCO_ANNI = New System.Windows.Forms.NumericUpDown()
        Me.ItaLabel1 = New System.Windows.Forms.Label()
        CType(Me.NumericUpDownELENCO_ANNI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BTN_Aborts
        '
        Me.BTN_Aborts.BackColor = System.Drawing.SystemColors.Control
        Me.BTN_Aborts.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTN_Aborts.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Aborts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTN_Aborts.Location = New System.Drawing.Point(53, 101)
        Me.BTN_Aborts.Margin = New System.Windows.Forms.Padding(4)
        Me.BTN_Aborts.Name = "BTN_Aborts"
        Me.BTN_Aborts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTN_Aborts.Size = New System.Drawing.Size(141, 30)
        Me.BTN_Aborts.TabIndex = 1
        Me.BTN_Aborts.Text = "YES"
        Me.BTN_Aborts.UseVisualStyleBackColor = False
        '
        'BTN_FULL
        '
        Me.BTN_FULL.BackColor = System.Drawing.SystemColors.Control
        Me.BTN_FULL.Cursor = System.Windows.Forms.Cursors.Default
        Me.BTN_FULL.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_FULL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BTN_FULL.Location = New System.Drawing.Point(340, 101)
        Me.BTN_FULL.Margin = New System.Windows.Forms.Padding(4)
        Me.BTN_FULL.Name = "BTN_FULL"
        Me.BTN_FULL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BTN_FULL.Size = New System.Drawing.Size(141, 30)
        Me.BTN_FULL.TabIndex = 3
        Me.BTN_FULL.Text = "NO"
        Me.BTN_FULL.UseVisualStyleBackColor = False
        '
        'LBL_12
        '
        Me.LBL_12.BackColor = System.Drawing.Color.Transparent
        Me.LBL_12.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBL_12.Font = New System.Drawing.Font("Arial Black", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBL_12.Location = New System.Drawing.Point(202, 69)
        Me.LBL_12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBL_12.Name = "LBL_12"
        Me.LBL_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBL_12.Size = New System.Drawing.Size(249, 25)
        Me.LBL_12.TabIndex = 2
        Me.LBL_12.Text = "COUNT:"
        Me.LBL_12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_17
        '
        Me.LBL_17.BackColor = System.Drawing.Color.Transparent
        Me.LBL_17.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBL_17.Font = New System.Drawing.Font("Arial Black", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBL_17.Location = New System.Drawing.Point(50, 40)
        Me.LBL_17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBL_17.Name = "LBL_17"
        Me.LBL_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBL_17.Size = New System.Drawing.Size(461, 21)
        Me.LBL_17.TabIndex = 1
        Me.LBL_17.Text = "Empty title"
        Me.LBL_17.Visible = False
        '
        'LBL_18
        '
        Me.LBL_18.BackColor = System.Drawing.Color.Transparent
        Me.LBL_18.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBL_18.Font = New System.Drawing.Font("Arial Black", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBL_18.Location = New System.Drawing.Point(50, 10)
        Me.LBL_18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBL_18.Name = "LBL_18"
        Me.LBL_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBL_18.Size = New System.Drawing.Size(461, 21)
        Me.LBL_18.TabIndex = 0
        Me.LBL_18.Text = "Empty title"
        Me.LBL_18.Visible = False
        '
        'NumericUpDownELENCO_ANNI
        '
        Me.NumericUpDownELENCO_ANNI.BackColor = System.Drawing.Color.AliceBlue
        Me.NumericUpDownELENCO_ANNI.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownELENCO_ANNI.Location = New System.Drawing.Point(142, 69)
        Me.NumericUpDownELENCO_ANNI.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDownELENCO_ANNI.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownELENCO_ANNI.Name = "NumericUpDownELENCO_ANNI"
        Me.NumericUpDownELENCO_ANNI.Size = New System.Drawing.Size(47, 24)
        Me.NumericUpDownELENCO_ANNI.TabIndex = 92
        Me.NumericUpDownELENCO_ANNI.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ItaLabel1
        '
        Me.ItaLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ItaLabel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ItaLabel1.Font = New System.Drawing.Font("Arial Black", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItaLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ItaLabel1.Location = New System.Drawing.Point(34, 68)
        Me.ItaLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ItaLabel1.Name = "Empty title"
        Me.ItaLabel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ItaLabel1.Size = New System.Drawing.Size(101, 25)
        Me.ItaLabel1.TabIndex = 93
        Me.ItaLabel1.Text = "SELECTION:"
        Me.ItaLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Forma_SOLO_PARAMETRI
        '
        Me.AcceptButton = Me.BTN_Aborts
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(521, 138)
        Me.ControlBox = False
        Me.Controls.Add(Me.ItaLabel1)
        Me.Controls.Add(Me.NumericUpDownELENCO_ANNI)
        Me.Controls.Add(Me.BTN_Aborts)
        Me.Controls.Add(Me.BTN_FULL)
        Me.Controls.Add(Me.LBL_12)
        Me.Controls.Add(Me.LBL_17)
        Me.Controls.Add(Me.LBL_18)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Forma_SOLO_PARAMETRI"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ELEMENTS SELECTION"
        Me.TopMost = True
        CType(Me.NumericUpDownELENCO_ANNI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NumericUpDownELENCO_ANNI As System.Windows.Forms.NumericUpDown
    Public WithEvents ItaLabel1 As System.Windows.Forms.Label
#End Region
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IntervalSettingsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IntervalSettingsForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.bnCondensation = New System.Windows.Forms.Button()
        Me.bnClose = New System.Windows.Forms.Button()
        Me.bnMDS = New System.Windows.Forms.Button()
        Me.optPCA = New System.Windows.Forms.RadioButton()
        Me.optMDS = New System.Windows.Forms.RadioButton()
        Me.optBoth = New System.Windows.Forms.RadioButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.tbAnalysisUnit = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nudThresholdMode1Correlation = New System.Windows.Forms.NumericUpDown()
        Me.lbWarnMaxThreshold = New System.Windows.Forms.Label()
        Me.lbThresholdCorrelation = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudThresholdMode1Correlation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ToolTip1.ForeColor = System.Drawing.SystemColors.ControlText
        '
        'bnCondensation
        '
        Me.bnCondensation.BackColor = System.Drawing.Color.LightSteelBlue
        Me.bnCondensation.Cursor = System.Windows.Forms.Cursors.Default
        Me.bnCondensation.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnCondensation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bnCondensation.Image = CType(resources.GetObject("bnCondensation.Image"), System.Drawing.Image)
        Me.bnCondensation.Location = New System.Drawing.Point(415, 123)
        Me.bnCondensation.Margin = New System.Windows.Forms.Padding(4)
        Me.bnCondensation.Name = "bnCondensation"
        Me.bnCondensation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bnCondensation.Size = New System.Drawing.Size(48, 46)
        Me.bnCondensation.TabIndex = 39
        Me.bnCondensation.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.bnCondensation, "Start the multidendrogram")
        Me.bnCondensation.UseVisualStyleBackColor = False
        '
        'bnClose
        '
        Me.bnClose.BackColor = System.Drawing.Color.AliceBlue
        Me.bnClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.bnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bnClose.Image = CType(resources.GetObject("bnClose.Image"), System.Drawing.Image)
        Me.bnClose.Location = New System.Drawing.Point(269, 123)
        Me.bnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.bnClose.Name = "bnClose"
        Me.bnClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bnClose.Size = New System.Drawing.Size(46, 46)
        Me.bnClose.TabIndex = 37
        Me.bnClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.bnClose, "Close the dialog box")
        Me.bnClose.UseVisualStyleBackColor = False
        '
        'bnMDS
        '
        Me.bnMDS.BackColor = System.Drawing.Color.AliceBlue
        Me.bnMDS.Cursor = System.Windows.Forms.Cursors.Default
        Me.bnMDS.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnMDS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bnMDS.Image = CType(resources.GetObject("bnMDS.Image"), System.Drawing.Image)
        Me.bnMDS.Location = New System.Drawing.Point(344, 123)
        Me.bnMDS.Margin = New System.Windows.Forms.Padding(4)
        Me.bnMDS.Name = "bnMDS"
        Me.bnMDS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.bnMDS.Size = New System.Drawing.Size(46, 46)
        Me.bnMDS.TabIndex = 38
        Me.bnMDS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.bnMDS.UseVisualStyleBackColor = False
        '
        'optPCA
        '
        Me.optPCA.BackColor = System.Drawing.Color.LightSteelBlue
        Me.optPCA.Cursor = System.Windows.Forms.Cursors.Default
        Me.optPCA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPCA.Location = New System.Drawing.Point(190, 66)
        Me.optPCA.Margin = New System.Windows.Forms.Padding(4)
        Me.optPCA.Name = "optPCA"
        Me.optPCA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optPCA.Size = New System.Drawing.Size(21, 16)
        Me.optPCA.TabIndex = 18
        Me.optPCA.TabStop = True
        Me.optPCA.Text = "1"
        Me.optPCA.UseVisualStyleBackColor = False
        '
        'optMDS
        '
        Me.optMDS.BackColor = System.Drawing.Color.LightSteelBlue
        Me.optMDS.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMDS.Enabled = False
        Me.optMDS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMDS.Location = New System.Drawing.Point(190, 45)
        Me.optMDS.Margin = New System.Windows.Forms.Padding(4)
        Me.optMDS.Name = "optMDS"
        Me.optMDS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMDS.Size = New System.Drawing.Size(21, 16)
        Me.optMDS.TabIndex = 15
        Me.optMDS.TabStop = True
        Me.optMDS.Text = "1"
        Me.optMDS.UseVisualStyleBackColor = False
        '
        'optBoth
        '
        Me.optBoth.BackColor = System.Drawing.Color.LightSteelBlue
        Me.optBoth.Checked = True
        Me.optBoth.Cursor = System.Windows.Forms.Cursors.Default
        Me.optBoth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBoth.Location = New System.Drawing.Point(190, 24)
        Me.optBoth.Margin = New System.Windows.Forms.Padding(4)
        Me.optBoth.Name = "optBoth"
        Me.optBoth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optBoth.Size = New System.Drawing.Size(21, 16)
        Me.optBoth.TabIndex = 14
        Me.optBoth.TabStop = True
        Me.optBoth.Text = "1"
        Me.optBoth.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(10, 65)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(171, 18)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "PCA - Principal Component Analysis"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(50, 44)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(131, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "MDS - Multidimensional Scaling"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox7.Controls.Add(Me.optPCA)
        Me.GroupBox7.Controls.Add(Me.optMDS)
        Me.GroupBox7.Controls.Add(Me.optBoth)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox7.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox7.Size = New System.Drawing.Size(252, 91)
        Me.GroupBox7.TabIndex = 21
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Connection"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(18, 22)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(166, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Analysis"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(152, 18)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Search space"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox2.Controls.Add(Me.tbAnalysisUnit)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(6, 119)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(252, 50)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Lexicon cardinality"
        '
        'tbAnalysisUnit
        '
        Me.tbAnalysisUnit.AcceptsReturn = True
        Me.tbAnalysisUnit.BackColor = System.Drawing.SystemColors.Window
        Me.tbAnalysisUnit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbAnalysisUnit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbAnalysisUnit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tbAnalysisUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.tbAnalysisUnit.Location = New System.Drawing.Point(163, 19)
        Me.tbAnalysisUnit.Margin = New System.Windows.Forms.Padding(4)
        Me.tbAnalysisUnit.MaxLength = 0
        Me.tbAnalysisUnit.Name = "tbAnalysisUnit"
        Me.tbAnalysisUnit.ReadOnly = True
        Me.tbAnalysisUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbAnalysisUnit.Size = New System.Drawing.Size(85, 24)
        Me.tbAnalysisUnit.TabIndex = 43
        Me.tbAnalysisUnit.Text = "1000"
        Me.tbAnalysisUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox1.Controls.Add(Me.nudThresholdMode1Correlation)
        Me.GroupBox1.Controls.Add(Me.bnCondensation)
        Me.GroupBox1.Controls.Add(Me.bnMDS)
        Me.GroupBox1.Controls.Add(Me.bnClose)
        Me.GroupBox1.Controls.Add(Me.lbWarnMaxThreshold)
        Me.GroupBox1.Controls.Add(Me.lbThresholdCorrelation)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(535, 188)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        '
        'nudThresholdMode1Correlation
        '
        Me.nudThresholdMode1Correlation.Location = New System.Drawing.Point(269, 63)
        Me.nudThresholdMode1Correlation.Margin = New System.Windows.Forms.Padding(4)
        Me.nudThresholdMode1Correlation.Name = "nudThresholdMode1Correlation"
        Me.nudThresholdMode1Correlation.ReadOnly = True
        Me.nudThresholdMode1Correlation.Size = New System.Drawing.Size(48, 22)
        Me.nudThresholdMode1Correlation.TabIndex = 40
        Me.nudThresholdMode1Correlation.Visible = False
        '
        'lbWarnMaxThreshold
        '
        Me.lbWarnMaxThreshold.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lbWarnMaxThreshold.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbWarnMaxThreshold.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbWarnMaxThreshold.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbWarnMaxThreshold.Location = New System.Drawing.Point(279, 162)
        Me.lbWarnMaxThreshold.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbWarnMaxThreshold.Name = "lbWarnMaxThreshold"
        Me.lbWarnMaxThreshold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbWarnMaxThreshold.Size = New System.Drawing.Size(212, 24)
        Me.lbWarnMaxThreshold.TabIndex = 36
        Me.lbWarnMaxThreshold.Text = "HIGH RISK of information loss !"
        Me.lbWarnMaxThreshold.Visible = False
        '
        'lbThresholdCorrelation
        '
        Me.lbThresholdCorrelation.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lbThresholdCorrelation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbThresholdCorrelation.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbThresholdCorrelation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbThresholdCorrelation.Location = New System.Drawing.Point(325, 65)
        Me.lbThresholdCorrelation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbThresholdCorrelation.Name = "lbThresholdCorrelation"
        Me.lbThresholdCorrelation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbThresholdCorrelation.Size = New System.Drawing.Size(145, 18)
        Me.lbThresholdCorrelation.TabIndex = 34
        Me.lbThresholdCorrelation.Text = "Mode I : Min absolute"
        Me.lbThresholdCorrelation.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(266, 42)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(259, 16)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "(Correlation value for common pair experiences)"
        '
        'IntervalSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(541, 196)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmMultidendrogram"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  Multidendrogram and multiplot"
        Me.TopMost = True
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nudThresholdMode1Correlation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents optPCA As System.Windows.Forms.RadioButton
    Public WithEvents optMDS As System.Windows.Forms.RadioButton
    Public WithEvents optBoth As System.Windows.Forms.RadioButton
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents lbWarnMaxThreshold As System.Windows.Forms.Label
    Public WithEvents lbThresholdCorrelation As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents bnCondensation As System.Windows.Forms.Button
    Public WithEvents bnMDS As System.Windows.Forms.Button
    Public WithEvents bnClose As System.Windows.Forms.Button
    Friend WithEvents nudThresholdMode1Correlation As System.Windows.Forms.NumericUpDown
    Public WithEvents tbAnalysisUnit As System.Windows.Forms.TextBox
End Class

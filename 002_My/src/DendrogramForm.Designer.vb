<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DendrogramForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DendrogramForm))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GraphPlot = New Gigasoft.ProEssentials.Pego()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.MatrixGraph = New Gigasoft.ProEssentials.Pesgo()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ExportButton = New System.Windows.Forms.ToolStripButton()
        Me.PopupButton = New System.Windows.Forms.ToolStripButton()
        Me.ApplyButton = New System.Windows.Forms.ToolStripButton()
        Me.RebuildButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'GraphPlot
        '
        Me.GraphPlot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GraphPlot.Location = New System.Drawing.Point(0, 0)
        Me.GraphPlot.Margin = New System.Windows.Forms.Padding(4)
        Me.GraphPlot.Name = "GsoPego1"
        Me.GraphPlot.Size = New System.Drawing.Size(963, 780)
        Me.GraphPlot.TabIndex = 0
        Me.GraphPlot.Text = "GsoPego1"
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.Red
        Me.StatusLabel.Location = New System.Drawing.Point(-3, 1)
        Me.StatusLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.StatusLabel.Name = "Label4"
        Me.StatusLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusLabel.Size = New System.Drawing.Size(827, 18)
        Me.StatusLabel.TabIndex = 20
        Me.StatusLabel.Text = "Label4"
        Me.StatusLabel.Visible = False
        '
        'MatrixGraph
        '
        Me.MatrixGraph.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MatrixGraph.Location = New System.Drawing.Point(0, 0)
        Me.MatrixGraph.Margin = New System.Windows.Forms.Padding(4)
        Me.MatrixGraph.Name = "GsoPego2"
        Me.MatrixGraph.Size = New System.Drawing.Size(963, 780)
        Me.MatrixGraph.TabIndex = 35
        Me.MatrixGraph.Text = "GsoPego2"
        '
        'ToolStrip
        '
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportButton, Me.PopupButton, Me.ApplyButton, Me.RebuildButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip1"
        Me.ToolStrip.Size = New System.Drawing.Size(963, 37)
        Me.ToolStrip.TabIndex = 36
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'ExportButton
        '
        Me.ExportButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExportButton.Image = CType(Resources2.ResourceBitmap20, System.Drawing.Image)
        Me.ExportButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportButton.Name = "btnPDF"
        Me.ExportButton.Size = New System.Drawing.Size(34, 34)
        Me.ExportButton.Text = "ToolStripButton3"
        '
        'PopupButton
        '
        Me.PopupButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PopupButton.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.PopupButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PopupButton.Name = "btnPrint"
        Me.PopupButton.Size = New System.Drawing.Size(34, 34)
        Me.PopupButton.Text = "ToolStripButton1"
        '
        'ApplyButton
        '
        Me.ApplyButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ApplyButton.Image = CType(resources.GetObject("btn_preserve_polarity.Image"), System.Drawing.Image)
        Me.ApplyButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ApplyButton.Name = "btn_preserve_polarity"
        Me.ApplyButton.Size = New System.Drawing.Size(34, 34)
        Me.ApplyButton.Text = "ToolStripButton3"
        Me.ApplyButton.ToolTipText = "Preserve original polarity of correlations"
        Me.ApplyButton.Visible = False
        '
        'RebuildButton
        '
        Me.RebuildButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RebuildButton.Image = CType(resources.GetObject("btn_not_preserve_polarity.Image"), System.Drawing.Image)
        Me.RebuildButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RebuildButton.Name = "btn_not_preserve_polarity"
        Me.RebuildButton.Size = New System.Drawing.Size(34, 34)
        Me.RebuildButton.Text = "ToolStripButton2"
        Me.RebuildButton.Visible = False
        '
        'DendrogramForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(963, 780)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.GraphPlot)
        Me.Controls.Add(Me.MatrixGraph)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(8, 34)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.Name = "DendrogramForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CLaMP"
        Me.TopMost = True
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents GraphPlot As Gigasoft.ProEssentials.Pego
    Public WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents MatrixGraph As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ExportButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PopupButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ApplyButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RebuildButton As System.Windows.Forms.ToolStripButton
End Class

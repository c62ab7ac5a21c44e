<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EntryListForm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta per Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EntryListForm))
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BottomToolStrip = New System.Windows.Forms.ToolStrip
        Me.RefreshButton = New System.Windows.Forms.ToolStripButton
        Me.BrowseButton = New System.Windows.Forms.ToolStripButton
        Me.PathTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.ContentPanel = New System.Windows.Forms.Panel
        Me.MainTabControl = New System.Windows.Forms.TabControl
        Me.GridTabPage = New System.Windows.Forms.TabPage
        Me.EntryGrid = New System.Windows.Forms.DataGridView
        Me.GridContextMenu.SuspendLayout()
        Me.BottomToolStrip.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me.GridTabPage.SuspendLayout()
        CType(Me.EntryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridContextMenu
        '
        Me.GridContextMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyMenuItem, Me.DeleteMenuItem, Me.SaveAsMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(214, 76)
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "Apri"
        Me.CopyMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.CopyMenuItem.Text = "Apri"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = "Rimuovi"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.DeleteMenuItem.Text = "Rimuovi"
        '
        'SaveAsMenuItem
        '
        Me.SaveAsMenuItem.Name = "Salva_come"
        Me.SaveAsMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.SaveAsMenuItem.Text = "Salva_come"
        '
        'BottomToolStrip
        '
        Me.BottomToolStrip.AutoSize = False
        Me.BottomToolStrip.BackColor = System.Drawing.Color.Transparent
        Me.BottomToolStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.BottomToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshButton, Me.BrowseButton, Me.PathTextBox})
        Me.BottomToolStrip.Location = New System.Drawing.Point(0, 436)
        Me.BottomToolStrip.Name = "MenuStrip1"
        Me.BottomToolStrip.Size = New System.Drawing.Size(829, 49)
        Me.BottomToolStrip.TabIndex = 29
        Me.BottomToolStrip.Text = "MenuStrip1"
        '
        'RefreshButton
        '
        Me.RefreshButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RefreshButton.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.RefreshButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RefreshButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshButton.Name = "Button2"
        Me.RefreshButton.Size = New System.Drawing.Size(36, 46)
        Me.RefreshButton.Text = "?"
        '
        'BrowseButton
        '
        Me.BrowseButton.AutoSize = False
        Me.BrowseButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BrowseButton.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.BrowseButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BrowseButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BrowseButton.Name = "Button6"
        Me.BrowseButton.Size = New System.Drawing.Size(40, 40)
        Me.BrowseButton.Text = "sort"
        '
        'PathTextBox
        '
        Me.PathTextBox.AutoSize = False
        Me.PathTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.PathTextBox.Name = "TextBox1"
        Me.PathTextBox.ReadOnly = True
        Me.PathTextBox.Size = New System.Drawing.Size(465, 23)
        Me.PathTextBox.Text = "Dictionary or List: "
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.MainTabControl)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Name = "Panel1"
        Me.ContentPanel.Size = New System.Drawing.Size(829, 436)
        Me.ContentPanel.TabIndex = 30
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.GridTabPage)
        Me.MainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.MainTabControl.Location = New System.Drawing.Point(0, 0)
        Me.MainTabControl.Margin = New System.Windows.Forms.Padding(4)
        Me.MainTabControl.Name = "TabControl1"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(829, 436)
        Me.MainTabControl.TabIndex = 1
        '
        'GridTabPage
        '
        Me.GridTabPage.Controls.Add(Me.EntryGrid)
        Me.GridTabPage.Location = New System.Drawing.Point(4, 25)
        Me.GridTabPage.Margin = New System.Windows.Forms.Padding(4)
        Me.GridTabPage.Name = "TabPage1"
        Me.GridTabPage.Padding = New System.Windows.Forms.Padding(4)
        Me.GridTabPage.Size = New System.Drawing.Size(821, 407)
        Me.GridTabPage.TabIndex = 0
        Me.GridTabPage.Text = "TabPage1"
        Me.GridTabPage.UseVisualStyleBackColor = True
        '
        'EntryGrid
        '
        Me.EntryGrid.AllowUserToAddRows = False
        Me.EntryGrid.BackgroundColor = System.Drawing.SystemColors.Control
        Me.EntryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EntryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.EntryGrid.ContextMenuStrip = Me.GridContextMenu
        Me.EntryGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EntryGrid.Location = New System.Drawing.Point(4, 4)
        Me.EntryGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.EntryGrid.Name = "DataGridView1"
        Me.EntryGrid.ReadOnly = True
        Me.EntryGrid.RowHeadersWidth = 51
        Me.EntryGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.EntryGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.EntryGrid.Size = New System.Drawing.Size(813, 399)
        Me.EntryGrid.TabIndex = 157
        Me.EntryGrid.Visible = False
        '
        'EntryListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(829, 485)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.BottomToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Console"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Console"
        Me.GridContextMenu.ResumeLayout(False)
        Me.BottomToolStrip.ResumeLayout(False)
        Me.BottomToolStrip.PerformLayout()
        Me.ContentPanel.ResumeLayout(False)
        Me.MainTabControl.ResumeLayout(False)
        Me.GridTabPage.ResumeLayout(False)
        CType(Me.EntryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BottomToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents BrowseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PathTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents RefreshButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents GridTabPage As System.Windows.Forms.TabPage
    Friend WithEvents EntryGrid As System.Windows.Forms.DataGridView
End Class

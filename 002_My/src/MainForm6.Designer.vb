<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class MainForm6
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents _chartGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _exportButton As System.Windows.Forms.Button
    Friend WithEvents _printButton As System.Windows.Forms.Button
    Friend WithEvents _copyButton As System.Windows.Forms.Button
    Friend WithEvents _saveButton As System.Windows.Forms.Button
    Friend WithEvents _titleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _browseButton As System.Windows.Forms.Button
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _chartTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _zoomInButton As System.Windows.Forms.Button
    Friend WithEvents _zoomOutButton As System.Windows.Forms.Button
    Friend WithEvents _resetButton As System.Windows.Forms.Button
    Friend WithEvents _proChart As Gigasoft.ProEssentials.Pego
    Friend WithEvents _chart3D As Gigasoft.ProEssentials.Pe3do
    Friend WithEvents _secondaryChart As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents _iconList As System.Windows.Forms.ImageList
    Friend WithEvents _printDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents _colorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents _refreshTimer As System.Windows.Forms.Timer
    Friend WithEvents _fontSizeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _openFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _saveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents _fontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents _lineStyleCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _styleGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _styleCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _dataGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _dataSourceCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _legendGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _legendChart As Gigasoft.ProEssentials.Pepco
    Friend WithEvents _leftPanel As System.Windows.Forms.Panel
    Friend WithEvents _centerPanel As System.Windows.Forms.Panel
    Friend WithEvents _rightPanel As System.Windows.Forms.Panel
    Friend WithEvents _applyButton As System.Windows.Forms.Button
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _layoutGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _layoutCombo As System.Windows.Forms.ComboBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents _undoButton As System.Windows.Forms.Button
    Friend WithEvents _redoButton As System.Windows.Forms.Button
    Friend WithEvents _mainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _newToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _openSplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _fileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _sortMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _searchTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents _helpToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _galleryButton As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents _galleryImages As System.Windows.Forms.ImageList
    Friend WithEvents _galleryItem01 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem02 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem03 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem04 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem05 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem06 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem07 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem08 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem09 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem10 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem11 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem12 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem13 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem14 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem15 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem012 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem022 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem032 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem042 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem052 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem062 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem072 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem082 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem092 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem102 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem112 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem122 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem132 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem142 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem152 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem16 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem17 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem18 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem19 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem20 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem21 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem22 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem23 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem24 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem25 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem26 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem27 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem28 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem29 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryHost As System.Windows.Forms.Panel
    Friend WithEvents GalleryItem30 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _captionLabel As System.Windows.Forms.Label
    Friend WithEvents PreviewPicture As System.Windows.Forms.PictureBox
    Friend WithEvents _dataGrid As System.Windows.Forms.DataGridView
    Friend Shadows WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _contextCopyItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuItemTwo As System.Windows.Forms.ToolStripMenuItem

    Private _pendingAction As String
    Private MaxRange As Integer
    Private _currentValue As Single
    Private _rowIndex As Integer
    Private RowTotal As Integer
    Private PlotLabel As String
    Private PrimaryMenuText As String
    Private SecondaryMenuText As String
    Private CurrentValue As Integer
    Private _itemCount As Short
    Private TotalValue As Single
    Private PointIndex As Integer
    Private ImageToggled As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

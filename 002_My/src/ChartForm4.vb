' Holds the field declarations and disposal logic for a form that combines two ProEssentials chart
' controls with panels, a data grid, a context menu, a toolbar, a 35-item Nevron gallery, image
' lists, preview boxes and buttons. Alongside the controls it keeps plain private state for
' paging, searching, zooming, chart settings and series data. The constructor runs
' InitializeComponent first, and Dispose releases the _components container before handing off to
' the base form.
Imports Nevron.UI.WinForm.Controls

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend NotInheritable Class ChartForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays Nothing unless something assigns it, which is why Dispose checks it before calling
    ''' Dispose on it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods attach to this control's events through Handles clauses, and Friend
    ''' lets other code in the same assembly reach the control directly.
    ''' </summary>
    Friend WithEvents _chart3DControl As Gigasoft.ProEssentials.Pe3do
    Friend WithEvents _surfaceChartControl As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents _leftPanel As System.Windows.Forms.Panel
    Friend WithEvents _rightPanel As System.Windows.Forms.Panel
    Friend WithEvents _bottomPanel As System.Windows.Forms.Panel
    Friend WithEvents _dataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents _contextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _contextCopyItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextPasteItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _toolStripOpenButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripExportSplitButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _printMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _toolStripRefreshButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _galleryPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' GalleryItem1 through GalleryItem35 are separate fields rather than an array, so any loop
    ''' over them has to name each one or go through a containing control.
    ''' </summary>
    Friend WithEvents GalleryItem1 As NGalleryItem
    Friend WithEvents GalleryItem2 As NGalleryItem
    Friend WithEvents GalleryItem3 As NGalleryItem
    Friend WithEvents GalleryItem4 As NGalleryItem
    Friend WithEvents GalleryItem5 As NGalleryItem
    Friend WithEvents GalleryItem6 As NGalleryItem
    Friend WithEvents GalleryItem7 As NGalleryItem
    Friend WithEvents GalleryItem8 As NGalleryItem
    Friend WithEvents GalleryItem9 As NGalleryItem
    Friend WithEvents GalleryItem10 As NGalleryItem
    Friend WithEvents GalleryItem11 As NGalleryItem
    Friend WithEvents GalleryItem12 As NGalleryItem
    Friend WithEvents GalleryItem13 As NGalleryItem
    Friend WithEvents GalleryItem14 As NGalleryItem
    Friend WithEvents GalleryItem15 As NGalleryItem
    Friend WithEvents GalleryItem16 As NGalleryItem
    Friend WithEvents GalleryItem17 As NGalleryItem
    Friend WithEvents GalleryItem18 As NGalleryItem
    Friend WithEvents GalleryItem19 As NGalleryItem
    Friend WithEvents GalleryItem20 As NGalleryItem
    Friend WithEvents GalleryItem21 As NGalleryItem
    Friend WithEvents GalleryItem22 As NGalleryItem
    Friend WithEvents GalleryItem23 As NGalleryItem
    Friend WithEvents GalleryItem24 As NGalleryItem
    Friend WithEvents GalleryItem25 As NGalleryItem
    Friend WithEvents GalleryItem26 As NGalleryItem
    Friend WithEvents GalleryItem27 As NGalleryItem
    Friend WithEvents GalleryItem28 As NGalleryItem
    Friend WithEvents GalleryItem29 As NGalleryItem
    Friend WithEvents GalleryItem30 As NGalleryItem
    Friend WithEvents GalleryItem31 As NGalleryItem
    Friend WithEvents GalleryItem32 As NGalleryItem
    Friend WithEvents GalleryItem33 As NGalleryItem
    Friend WithEvents GalleryItem34 As NGalleryItem
    Friend WithEvents GalleryItem35 As NGalleryItem
    Friend WithEvents IconList As System.Windows.Forms.ImageList
    Friend WithEvents PreviewBox As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' VB identifiers ignore case, so a new field named statusLabel would clash with this one.
    ''' </summary>
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ThumbnailBox As System.Windows.Forms.PictureBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents ThumbnailList As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Form already has CancelButton and HelpButton properties, and Shadows hides them. Code that
    ''' holds a ChartForm4 reference gets these Button fields, while code that holds a plain Form
    ''' reference still reaches the base properties.
    ''' </summary>
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend Shadows WithEvents HelpButton As System.Windows.Forms.Button

    ''' <summary>
    ''' Each of these fields starts at its type's default (0, Nothing or False) unless an
    ''' initializer below sets it.
    ''' </summary>
    Private _maxIndex As Integer
    Private _reportMode As Short
    Private _graphStatus As Short
    Private _titleText As String
    Private _markerSize As Integer
    Private _lineWidth As Integer
    Private _gridLines As Integer
    Private _pointCount As Integer
    Private _maxValue As Integer
    Private _minValue As Integer
    Private _xOffset As Integer
    Private _pointCount2 As Integer
    Private _firstMarkerRow As Integer
    Private _chartTitle As String
    Private _menuText As String
    Private _dataSetIndex As Integer
    Private _fileName As String
    Private _currentPage As Integer
    Private _pageCount As Integer
    Private _exportPath As String
    Private _searchText As String
    Private _lastSearch As String
    Private _fontSize As Integer
    Private _cellWidth As Integer
    Private _cellHeight As Integer
    Private _footerText As String
    Private _headerText As String
    ''' <summary>
    ''' The explicit False matches the Boolean default, so removing the initializer would not change
    ''' the starting value.
    ''' </summary>
    Private _isDirty As Boolean = False
    Private _msgBoxResult As Short
    Private _timerInterval As Integer
    Private _userName As String
    Private _colorName As String
    Private _sampleCount As Integer
    Private _rowCount As Integer
    Private _zoomLevel As Single
    Private _panOffset As Single
    Private _backColorIndex As Integer
    Private _hotSpotHit As Boolean
    Private _galleryColumns As Integer
    Private _rowIndex As Integer
    Private _columnIndex As Integer
    Private _thumbnailSpacing As Integer
    Private _baseLimit As Short
    Private _tempText As String
    Private _pointIndex As Integer
    Private _selectedIndex As Integer
    Private _retryCount As Integer
    Private _dataLoaded As Boolean = False
    Private _isClosing As Boolean = False
    Private _chartOptions As ChartOptions
    Private _seriesNames As String()
    ''' <summary>
    ''' Each jagged array stays Nothing until assigned. Every row is its own Double array and may
    ''' have its own length, so code must check both the outer and the inner arrays before indexing.
    ''' </summary>
    Private _chartValues As Double()()
    Private _chartBaseValues As Double()()
    ''' <summary>
    ''' This is the only state field whose initializer differs from its type's default, so the
    ''' toggle starts out True.
    ''' </summary>
    Private _imageToggled As Boolean = True

    ''' <summary>
    ''' Controls are only available after InitializeComponent has run, so any setup that touches
    ''' them belongs after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this method instead of stopping inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form's Dispose still runs if disposing _components throws.
        Try
            ' When disposing is False, the call comes from finalization rather than an explicit
            ' Dispose, so other managed objects are left alone.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

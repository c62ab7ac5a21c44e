' Designer half of a partial form class that declares every control of a chart window as a
' WithEvents field, along with the form's working state: label and value arrays, counters,
' indices, mode flags and option strings. The constructor builds the control tree through
' InitializeComponent, so handlers elsewhere in the partial class can bind to these fields with
' Handles clauses. Dispose releases the designer's component container before the base form tears
' down its child controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because these fields are declared WithEvents, assigning a different control to any of them
    ''' detaches the Handles-bound handlers from the old instance and attaches them to the new one;
    ''' all of them stay Nothing until InitializeComponent runs.
    ''' </summary>
    Friend WithEvents _tableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _primaryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _headerGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _filterCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _topPanel As System.Windows.Forms.Panel
    Friend WithEvents _sortCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _mainContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _rowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _rowDeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _rowInsertMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _rowMoveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _rowRenameMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _saveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents _bottomPanel As System.Windows.Forms.Panel
    Friend WithEvents _unitCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _scaleCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _colorCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _unitLabel As System.Windows.Forms.Label
    Friend WithEvents _scaleLabel As System.Windows.Forms.Label
    Friend WithEvents _colorLabel As System.Windows.Forms.Label
    Friend WithEvents _legendCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _legendButton As System.Windows.Forms.Button
    Friend WithEvents _axisGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _axisCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _axisPanel As System.Windows.Forms.Panel
    Friend WithEvents _axisButtonFirst As System.Windows.Forms.Button
    Friend WithEvents _axisButtonSecond As System.Windows.Forms.Button
    Friend WithEvents _middlePanel As System.Windows.Forms.Panel
    Friend WithEvents _rightPanel As System.Windows.Forms.Panel
    Friend WithEvents _leftPanel As System.Windows.Forms.Panel
    Friend WithEvents _loadButton As System.Windows.Forms.Button
    Friend WithEvents _zoomOutButton As System.Windows.Forms.Button
    Friend WithEvents _rangeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _rangeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _rangeButton As System.Windows.Forms.Button
    Friend WithEvents _seriesGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _seriesCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _seriesContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _seriesAddMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _seriesRemoveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _addButton As System.Windows.Forms.Button
    Friend WithEvents _removeButton As System.Windows.Forms.Button
    Friend WithEvents _moveUpButton As System.Windows.Forms.Button
    Friend WithEvents _moveDownButton As System.Windows.Forms.Button
    Friend WithEvents _reportBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents _secondaryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _exportCsvButton As System.Windows.Forms.Button
    Friend WithEvents _dataGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _dataCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _toolStripNewButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripOpenButton As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents _toolStripFileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _toolStripHelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _toolStripSearchBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents _toolStripRefreshButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _previewPanel As System.Windows.Forms.Panel
    Friend WithEvents _previewButton As System.Windows.Forms.Button
    Friend WithEvents _chartTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _chartPrevButton As System.Windows.Forms.Button
    Friend WithEvents _chartNextButton As System.Windows.Forms.Button
    Friend WithEvents _styleGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _styleCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _styleButton As System.Windows.Forms.Button
    Friend WithEvents _paletteGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _paletteCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _palettePanel As System.Windows.Forms.Panel
    Friend WithEvents _modeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _radioModeLine As System.Windows.Forms.RadioButton
    Friend WithEvents _radioModeBar As System.Windows.Forms.RadioButton
    Friend WithEvents _radioModePie As System.Windows.Forms.RadioButton
    Friend WithEvents _radioModeArea As System.Windows.Forms.RadioButton
    Friend WithEvents _radioModeScatter As System.Windows.Forms.RadioButton
    Friend WithEvents _thumbnailPicture As System.Windows.Forms.PictureBox
    Friend WithEvents _hintLabel As System.Windows.Forms.Label
    Friend WithEvents _chartControl As Gigasoft.ProEssentials.Pesgo
    Friend WithEvents _secondChartControl As Gigasoft.ProEssentials.Pego
    Friend WithEvents _footerLabel As System.Windows.Forms.Label
    Friend WithEvents _bannerPicture As System.Windows.Forms.PictureBox
    Friend WithEvents _galleryItem1 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem2 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem3 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItem4 As Nevron.UI.WinForm.Controls.NGalleryItem

    ''' <summary>
    ''' Holds no instance until code assigns one, so reading members through it before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Private _chartOptions As ChartOptions
    Private _labelNames() As String
    ''' <summary>
    ''' Both jagged arrays are unallocated: each outer slot needs its own inner Double array before
    ''' values can be stored in it.
    ''' </summary>
    Private _dataValues()() As Double
    Private _dataSeries()() As Double
    ''' <summary>
    ''' Decimal with a default of 250, unlike the Single and Integer numeric fields around it.
    ''' </summary>
    Private _threshold As Decimal = 250
    Private _labelFormat As StringFormat
    ''' <summary>
    ''' The bound 500 is the upper index in Visual Basic, so the array holds 501 slots, 0 through
    ''' 500, each Nothing until set.
    ''' </summary>
    Private _pointLabels(500) As String
    Private _markerSize As Int16
    Private _pageIndex As Integer
    Private _rowIndex As Integer
    Private _columnIndex As Integer
    ''' <summary>
    ''' Declares two fields on one line; both share the Single type.
    ''' </summary>
    Private _maxAbsX, _maxAbsY As Single
    Private _firstPoint As Int16
    Private _pointCount As Integer
    Private Mode As String
    Private _chartMenuText As String
    Private _footerText As String
    ''' <summary>
    ''' Four Int32 counters that start at zero, since no initializer is given.
    ''' </summary>
    Private _recordCountA, _displayCount, _matchCount, _lastIndex As Int32
    Private _minValue, _maxValue As Single
    Private _viewMode As Short
    Private _sampleCount As Integer
    Private _seriesCount As Integer
    Private _pointCount2 As Integer
    Private _pointIndex As Integer
    Private _annotationIndex As Integer
    Private _columnIndex2 As Integer
    Private TitleSuffix As String
    Private _recordCountB As Integer
    Private _lineCount As Integer
    Private PageOffset As Integer
    Private _lineSpacing As Single
    Private _annotationTexts() As String
    Private ActionMode As Short
    ''' <summary>
    ''' Explicitly starts False, which is also the Boolean default.
    ''' </summary>
    Private IsReady As Boolean = False

    Private _selectedName As String
    Private ActionCaption As String = String.Empty
    Private _compactMode As Boolean = False
    Private SubmenuTitles() As String
    ''' <summary>
    ''' Upper bound 16 gives 17 caption slots, indices 0 through 16.
    ''' </summary>
    Private ButtonCaptions(16) As String
    Private IsListMode As Boolean = False
    Private _isVisible As Boolean = True
    Private _selectedValue As String = String.Empty

    ''' <summary>
    ''' These two flags start in opposite states: one True, one False.
    ''' </summary>
    Private _imageShown As Boolean = True
    Private _galleryLoaded As Boolean = False

    Private FirstOption As String = Nothing
    Private SecondOption As String = Nothing
    Private _addCaption As String = Nothing
    ''' <summary>
    ''' Starts at Date.MinValue, so until it is assigned, the time elapsed since it is far beyond
    ''' the 10 seconds in _cooldownSeconds.
    ''' </summary>
    Private _lastRunTime As Date = Date.MinValue
    ''' <summary>
    ''' ReadOnly, so it can be assigned only here or in a constructor; any cooldown length other
    ''' than 10 must be set in one of those places.
    ''' </summary>
    Private ReadOnly _cooldownSeconds As Integer = 10

    ''' <summary>
    ''' InitializeComponent must run before anything else touches a control field, because every
    ''' WithEvents field is Nothing until it has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this method instead of stopping inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the container throws.
        Try
            ' When disposing is False, the call comes from finalization, where managed objects
            ' must not be touched, so the container is skipped. It can also be Nothing when no
            ' component was ever registered with it.
            If disposing AndAlso _components IsNot Nothing Then
                ' Disposes every component that was added to the container, such as the tooltip.
                _components.Dispose()
            End If
        Finally
            ' Hands the same disposing flag to Form.Dispose, which disposes the child controls and
            ' frees the window handle.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class

Imports System.Drawing.Imaging.ImageFormat
Imports System.IO
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO
Imports Gigasoft.ProEssentials.Enums
Imports Gigasoft.ProEssentials
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports Microsoft.VisualBasic.FileIO
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Nevron.ChartWnd
Imports Syncfusion.XlsIO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even when disposing the components throws, so
        ' the form's own resources are still released.
        Try
            ' Components are released only when Dispose is called explicitly (disposing is True),
            ' not during finalization. _components stays Nothing when the designer registered no
            ' components, so the null check is needed.
            If disposing AndAlso _components IsNot Nothing Then
                ' Disposing the container disposes each component that was registered with it.
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents _buttonRemoveRow As System.Windows.Forms.Button
    Friend WithEvents _buttonPrintPreview As System.Windows.Forms.Button
    Friend WithEvents _buttonSelectFont As System.Windows.Forms.Button
    Friend WithEvents _comboBoxXAxis As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread through the message loop. Its handler can
    ''' touch controls directly, but a slow handler freezes the form, and no tick arrives while the
    ''' loop is busy.
    ''' </summary>
    Friend WithEvents _animationTimer As System.Windows.Forms.Timer
    Friend WithEvents _buttonDelete As System.Windows.Forms.Button

    ''' <summary>
    ''' Contains the names of the words for display/printing  ( we use a separate array otherwise 
    ''' it is too slow)
    ''' </summary>
    ''' <remarks></remarks>
    Private _labelNames(50) As String

    ''' <summary>
    ''' True if data are available for plotting.
    ''' </summary>
    ''' <remarks></remarks>
    Private _isDataLoaded As Boolean

    ''' <summary>
    ''' It stores the number of records in the selected word file.
    ''' </summary>
    ''' <remarks></remarks>
    Private _rowCount As Integer

    ''' <summary>
    ''' Store the value of the variable associated with word records.
    ''' </summary>
    ''' <remarks></remarks>
    Private _columnCount As Integer

    ''' <summary>
    ''' Number of words used for analysis ( maximum 50)
    ''' </summary>
    ''' <remarks></remarks>
    Private _rowIndex As Integer

    ''' <summary>
    ''' Store the value of the variable associated with word records.
    ''' </summary>
    ''' <remarks></remarks>
    Private _selectedColumn As Integer

    ''' <summary>
    ''' Will point to the working directory.
    ''' </summary>
    ''' <remarks></remarks>
    Private _currentFilePath As String

    ''' <summary>
    ''' Stores the value used for filtering the word list to be analyzed.
    ''' </summary>
    ''' <remarks></remarks>
    Private _intervalSeconds As Single

    ''' <summary>
    ''' An upper bound of 100000 gives 100001 elements, indices 0 to 100000. At 4 bytes per Single
    ''' this array takes about 400 KB, allocated when the form is constructed. _yValues, _xLabels,
    ''' _yLabels and _categories use the same bound, so a single index stays valid across all five
    ''' only while these bounds match.
    ''' </summary>
    Private _xValues(100000) As Single

    ''' <summary>
    ''' Will eventually store the variable for the records.
    ''' </summary>
    ''' <remarks></remarks>
    Private _yValues(100000) As Single

    ''' <summary>
    ''' Will contain the names of the words (valid ones).
    ''' </summary>
    ''' <remarks></remarks>
    Private _xLabels(100000) As String

    ''' <summary>
    ''' This is for storing the doctag 
    ''' </summary>
    ''' <remarks></remarks>
    Private _yLabels(100000) As String

    ''' <summary>
    ''' This is the ID variable
    ''' </summary>
    ''' <remarks></remarks>
    Private _categories(100000) As String

    ''' <summary>
    ''' This contained the frequencies of the words.
    ''' </summary>
    ''' <remarks></remarks>
    Private _pointCounts(50) As Integer

    ''' <summary>
    ''' Used only if chosen by the user
    ''' </summary>
    ''' <remarks></remarks>
    Private _columnPointCounts(50) As Integer

    ''' <summary>
    ''' This is used for Correspondence analysis
    ''' </summary>
    ''' <remarks></remarks>
    Private Values(50, 50) As Double

    ''' <summary>
    ''' This is used for Crosstables for Correspondence analysis
    ''' </summary>
    ''' <remarks></remarks>
    Private _crossTable(50, 50) As Integer

    ''' <summary>
    ''' For storing crosstables
    ''' </summary>
    ''' <remarks></remarks>
    Private _cellStates(20, 50, 50) As Integer

    ''' <summary>
    ''' This is used for storing the three codes for record group
    ''' </summary>
    ''' <remarks></remarks>
    Private _lineWidths(2) As Short

    ''' <summary>
    ''' For storing Vocabulary
    ''' </summary>
    ''' <remarks></remarks>
    Private _baseIndices(20) As Integer

    ''' <summary>
    ''' For storing N of total words 
    ''' </summary>
    ''' <remarks></remarks>
    Private _baseOffsets(20) As Integer

    ''' <summary>
    ''' Number of records saved
    ''' </summary>
    ''' <remarks></remarks>
    Private MaxValue As Integer


    ''' <summary>
    ''' When true it filters out the contents of the word-cloud area between numeric limits
    ''' for the z axis.
    ''' </summary>
    ''' <remarks></remarks>
    Private _isDirty As Boolean

    ''' <summary>
    ''' It points to the row containing the threshold.
    ''' </summary>
    ''' <remarks></remarks>
    Private RecordCount As Integer

    ''' <summary>
    ''' If true, the words to be analyzed are taken from the top of the frequency list
    ''' onwards ( the ones with smaller frequencies ).
    ''' </summary>
    ''' <remarks></remarks>
    Private _isDirty2 As Boolean

    ''' <summary>
    ''' If true, the words to be analyzed are taken from the bottom of the frequency list
    ''' onwards ( the ones with larger frequencies ).
    ''' </summary>
    ''' <remarks></remarks>
    Private _isLoading As Boolean

    ''' <summary>
    ''' Used to revert to last choice, after clearing selections.
    ''' If true, it replaces with the saved value.
    ''' </summary>
    ''' <remarks></remarks>
    Private _isSortAscending As Boolean

    ''' <summary>
    ''' For thesaurus options.
    ''' </summary>
    ''' <remarks></remarks>
    Private _rowCount2 As Integer

    ''' <summary>
    ''' For thesaurus options.
    ''' </summary>
    ''' <remarks></remarks>
    Private ColumnCount As Integer

    ''' <summary>
    ''' When true, loading settings from file is allowed.
    ''' ( It is a global boolean despite its location).
    ''' When false, settings loading is blocked. This is set to false when
    ''' switching to a different analysis ( as everything must be reset in this case)
    ''' and solves the problem.
    ''' </summary>
    ''' <remarks></remarks>
    Private _isAnimating As Boolean

    ''' <summary>
    ''' Stores the names of the graph tool buttons for later referencing.
    ''' </summary>
    ''' <remarks></remarks>
    Private _filePaths() As String

    ''' <summary>
    ''' The initializer restates the Boolean default, so the field starts False either way.
    ''' </summary>
    Private _isInitialized As Boolean = False

    ''' <summary>
    ''' Stores correspondence table for categorical (Or split file) correspondence analyses
    ''' </summary>
    ''' <remarks></remarks>
    Private _dataTableMain As System.Data.DataTable

    ''' <summary>
    ''' When false, it allows retricting analysis only to words in the text file.
    ''' When true, it allows retricting analysis only to the categorical variable content.
    ''' This is needed because _isDataLoaded cannot be used as the runcorresps procedure changes it.
    ''' </summary>
    ''' <remarks></remarks>
    Private _autoUpdate As Boolean = True

    ''' <summary>
    ''' Contains the full path of the html file for correspondence table
    ''' </summary>
    ''' <remarks></remarks>
    Private _searchText As String = Nothing

    ''' <summary>
    ''' For gscore.
    ''' </summary>
    ''' <remarks></remarks>
    Private _minValue As Single

    ''' <summary>
    ''' For gscale.
    ''' </summary>
    ''' <remarks></remarks>
    Private _maxValue As Single


    ''' <summary>
    ''' It initializes the form.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


End Class

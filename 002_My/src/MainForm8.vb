' Partial Windows Forms form whose constructor builds the designer controls and then attaches its
' own load, resize, closing and closed handlers. It declares matrix, index, range, file and
' coordinate fields. Its nested classes are small data holders: score-ordered items, index pairs
' and index collections.
Partial Class MainForm8

    Private _rowCount As Integer
    Private _columnCount As Integer
    Private _selectedRow As Integer
    Private _selectedColumn As Integer
    Private _matrix As Double(,)
    Private _rowIndices As Integer()
    Private _columnIndices As Integer()
    Private _minValue As Double = 0.0
    Private _maxValue As Double = 0.0
    Private _threshold As Double = 0.0
    Private _currentFile As String = Nothing
    Private _firstLoad As Boolean = True
    Private _isDirty As Boolean = False
    Private _chartType As Integer
    Private _chartOptions As ChartOptions
    Private _rowCoordinates As Double()()
    Private _columnCoordinates As Double()()

    Public Sub New()
        InitializeComponent()
        ' The handlers are attached with AddHandler rather than Handles clauses, so deleting one
        ' of these lines silently detaches that event.
        AddHandler Me.FormClosed, AddressOf MainForm8_FormClosed
        AddHandler Me.Load, AddressOf MainForm8_Load
        AddHandler Me.FormClosing, AddressOf MainForm8_FormClosing
        AddHandler Me.Resize, AddressOf MainForm8_Resize
    End Sub

    ' The form's code gives its load, resize and closing steps no work: none of its fields or
    ' controls is read anywhere, so these handlers only answer the events the constructor wires.
    Private Sub MainForm8_Load(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MainForm8_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MainForm8_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
    End Sub

    Private Sub MainForm8_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
    End Sub

    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim createParameters As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' ORs in WS_EX_COMPOSITED, which makes Windows paint the form and its child controls
            ' bottom-to-top with double buffering to reduce flicker. The OR keeps every extended
            ' style the base class already set.
            createParameters.ExStyle = createParameters.ExStyle Or &H2000000
            Return createParameters
        End Get
    End Property

    ''' <summary>
    ''' Both collections are created empty in the constructor, so neither property is Nothing right
    ''' after construction. Their public setters still let callers replace them.
    ''' </summary>
    Public NotInheritable Class IndexStore

        Public Property Indices As List(Of Integer)

        Public Property IndicesByGroup As Dictionary(Of Integer, List(Of Integer))

        Public Sub New()
            Indices = New List(Of Integer)
            IndicesByGroup = New Dictionary(Of Integer, List(Of Integer))
        End Sub

    End Class

    ''' <summary>
    ''' Both lists start empty. They are public fields, so callers add to them directly.
    ''' </summary>
    Public NotInheritable Class ResultSet
        Public _items As List(Of ScoredItem)
        Public _pairs As List(Of IndexPair)

        Public Sub New()
            _items = New List(Of ScoredItem)
            _pairs = New List(Of IndexPair)
        End Sub
    End Class

    Public NotInheritable Class PlaceholderState
        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Stores the two integers exactly as given, with no range or ordering check.
    ''' </summary>
    Public NotInheritable Class IndexPair
        Public _first As Integer
        Public _second As Integer

        Public Sub New(ByVal first As Integer, ByVal second As Integer)
            _first = first
            _second = second
        End Sub
    End Class

    Public NotInheritable Class ReservedState
        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Instances order by _score alone, so _id never affects sorting.
    ''' </summary>
    Public NotInheritable Class ScoredItem
        Implements IComparable(Of ScoredItem)
        Public _id As Integer
        Public _score As Double
        Public Sub New(ByVal id As Integer, ByVal score As Double)
            _id = id
            _score = score
        End Sub


        ''' <summary>
        '''   Confronta l'istanza corrente con un'altra istanza dello stesso tipo e restituisce un intero che indica se l'ordine relativo dell'istanza corrente rispetto all'altro oggetto è precedente, successivo o uguale.
        ''' </summary>
        ''' <param name="other">Oggetto da confrontare con questa istanza.</param>
        ''' <returns>Valore che indica l’ordinamento relativo degli oggetti confrontati.</returns>
        Public Function CompareTo(ByVal other As ScoredItem) As Integer Implements IComparable(Of ScoredItem).CompareTo
            ' A non-null instance always sorts after Nothing.
            If (other Is Nothing) Then
                Return 1
            End If
            ' Uses Double.CompareTo. For example, 2.5 against 4.0 gives a negative result, so an
            ' ascending sort puts 2.5 first. Equal scores return 0 even when the ids differ, and
            ' NaN sorts before every number.
            Return _score.CompareTo(other._score)
        End Function
    End Class

    ''' <summary>
    ''' There is no constructor or setter, so both counts stay 0 and DOCUMENTI stays Nothing unless
    ''' code inside the class assigns them.
    ''' </summary>
    Public NotInheritable Class GridState
        Private ReadOnly Property numeroDelleRighe As Integer
        Private ReadOnly Property numeroDelleColonne As Integer
        Private Property DOCUMENTI As Integer(,)
    End Class

End Class

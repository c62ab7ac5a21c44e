''' <summary>
''' Holds a jagged array of doubles with separate row and column counts.
''' </summary>
Friend Class Matrix
    Public Rows As Integer
    Public Columns As Integer
    Public Values As Double()()
End Class

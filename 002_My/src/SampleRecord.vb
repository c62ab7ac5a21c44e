''' <summary>
''' Groups a row index, a value array and two matrices per sample.
''' </summary>
Friend NotInheritable Class SampleRecord
    ' Fields
    Public RowIndex As Integer
    Public Source As Matrix
    Public Values As Double()
    Public Target As Matrix
End Class

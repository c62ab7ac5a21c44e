Partial Friend Module AppUtilities
    Partial Public Class ArrayComparer(Of T)
        Implements IEqualityComparer(Of T())

        Public Overloads Function Equals(
        ByVal first As T(),
        ByVal second As T()) As Boolean _
        Implements IEqualityComparer(Of T()).Equals

            ' Callers must pass arrays of equal length; the assert runs only in Debug builds,
            ' and arrays of unequal length compare as not equal.
            Debug.Assert(first.Length = second.Length)
            If first.Length <> second.Length Then Return False

            For index As Integer = 0 To first.Length - 1 Step 1
                ' Stops at the first unequal pair.
                If Not _elementComparer.Equals(first(index), second(index)) Then Return False
            Next

            Return True
        End Function
    End Class
End Module

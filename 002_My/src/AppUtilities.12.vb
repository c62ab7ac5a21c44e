Partial Friend Module AppUtilities
    Partial Public Class ArrayComparer(Of T)
        Implements IEqualityComparer(Of T())

        Public Overloads Function Equals(
        ByVal first As T(),
        ByVal second As T()) As Boolean _
        Implements IEqualityComparer(Of T()).Equals

            ' Callers must pass arrays of equal length; this check runs only in Debug builds.
            Debug.Assert(first.Length = second.Length)

            For index As Integer = 0 To first.Length - 1 Step 1
                ' Stops at the first unequal pair.
                If Not _elementComparer.Equals(first(index), second(index)) Then Return False
            Next

            Return True
        End Function
    End Class
End Module

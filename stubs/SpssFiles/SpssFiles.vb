' Stands in for the SpssFiles library's SPSS data file (.sav) reader, which no package source
' here serves. It reads nothing: the constructor says that the file can't be read, and the
' program shows that message and drops the load (its error code 97). Variables and Records are
' the lists that the program walks.

Namespace SpssFiles.DataReader

    Public Class SpssReader
        Public Sub New(ByVal fileStream As IO.Stream)
            Throw New NotSupportedException("SPSS data files (.sav) can't be read here: no SPSS reader is installed.")
        End Sub

        Public ReadOnly Property Variables As New List(Of Object)
        Public ReadOnly Property Records As New List(Of Object)
    End Class

End Namespace

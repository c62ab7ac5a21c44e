' Stand-in for ProEssentials: the storage behind the charts' indexed properties (PeData.Y(s, p),
' PeString.PointLabels(i), PeColor.SubsetColors(i), ...). It keeps one value for each index or
' pair of indexes that the program sets, however many it sets, so that what was set reads back;
' an index that was never set reads as the default value.
Namespace Gigasoft.ProEssentials

    Friend Class PeValues(Of T)

        Private ReadOnly _values As New Dictionary(Of Long, T)
        Private ReadOnly _default As T

        Sub New()
        End Sub

        Sub New(ByVal defaultValue As T)
            _default = defaultValue
        End Sub

        Default Public Property Item(ByVal index As Integer) As T
            Get
                Return Item(index, 0)
            End Get
            Set(ByVal value As T)
                Item(index, 0) = value
            End Set
        End Property

        Default Public Property Item(ByVal index As Integer, ByVal index2 As Integer) As T
            Get
                Dim value As T
                If _values.TryGetValue(Key(index, index2), value) Then Return value
                Return _default
            End Get
            Set(ByVal value As T)
                _values(Key(index, index2)) = value
            End Set
        End Property

        Private Shared Function Key(ByVal index As Integer, ByVal index2 As Integer) As Long
            Return (CLng(index) << 32) Or (CLng(index2) And &HFFFFFFFFL)
        End Function

    End Class

End Namespace

Friend Module CollectionHelpers

    ''' <summary> True when the list exists and holds at least one item. </summary>
    Public Function HasItems(Of T)(ByVal list As List(Of T)) As Boolean
        Return list IsNot Nothing AndAlso list.Count > 0
    End Function

End Module

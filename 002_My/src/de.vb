''' <summary>
''' The hidden texts of ChartForm3, read by key (de(n)) or through dgh like EnvironmentProbe.
''' ChartForm3 holds one instance under the same name. The texts are not part of the project:
''' both return the key's own digits and decode nothing.
''' </summary>
Friend NotInheritable Class de

    Default Public ReadOnly Property Item(ByVal key As Integer) As String
        Get
            Return key.ToString()
        End Get
    End Property

    Public Function dgh(ByVal key As Integer) As String
        Return EnvironmentProbe.dgh(key)
    End Function

End Class

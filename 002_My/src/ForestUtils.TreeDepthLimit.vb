Partial Friend Module ForestUtils

    Partial Public NotInheritable Class DecisionTree

        ''' <summary> Sets the depth limit of the tree. </summary>
        Private Sub SetMaxDepth(ByVal maxTreeDepth As Integer)
            maxDepth = maxTreeDepth
        End Sub

    End Class

End Module

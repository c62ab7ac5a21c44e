Partial Public NotInheritable Class HeatMapForm

    ' The hidden table name of HeatMapForm. The texts are not part of the project: each constant
    ' holds its own name, so different names stay different and no text is decoded.
    Private Const LAB_NAME As String = "LAB_NAME"

End Class

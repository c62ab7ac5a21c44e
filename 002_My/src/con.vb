''' <summary>
''' The hidden texts and SQL fragments of ChartForm4. The texts are not part of the project: each
''' constant holds its own name, so different names stay different and no text is decoded.
''' </summary>
Friend NotInheritable Class con

    Public Const Comic As String = "Comic"
    Public Const Const_ As String = "Const_"
    Public Const Const_Aperta As String = "Const_Aperta"
    Public Const Const_COORDINATE_FATTORIALI As String = "Const_COORDINATE_FATTORIALI"
    Public Const Const_Chiusa As String = "Const_Chiusa"
    Public Const Const_Comic As String = "Const_Comic"
    Public Const Const_Domande As String = "Const_Domande"
    Public Const Const_FromSelect As String = "Const_FromSelect"
    Public Const Const_Pb As String = "Const_Pb"
    Public Const Const_Q__0 As String = "Const_Q__0"
    Public Const Const_TabellaFattoriale As String = "Const_TabellaFattoriale"
    Public Const Const_Valore As String = "Const_Valore"
    Public Const Const_YEARS As String = "Const_YEARS"
    Public Const Const_Z As String = "Const_Z"
    Public Const Const_Z_Temp As String = "Const_Z_Temp"
    Public Const Const_x As String = "Const_x"
    Public Const Const_y As String = "Const_y"
    Public Const const_valore1 As String = "const_valore1"
    Public Const const_valore2 As String = "const_valore2"

End Class

''' <summary>
''' The names under which the forms call FitToScreen. Every caller passes the primary screen's
''' height and then its width, exactly as FitToScreen's own callers do.
''' </summary>
Partial Public NotInheritable Class FormScaler

    Public Sub ScaleForm(ByVal as_frm As Form, ByVal by_yNum As Integer, ByVal do_xNum As Integer)
        FitToScreen(as_frm, by_yNum, do_xNum)
    End Sub

    Public Sub mVisualizza(ByVal as_frm As Form, ByVal by_yNum As Integer, ByVal do_xNum As Integer)
        FitToScreen(as_frm, by_yNum, do_xNum)
    End Sub

    Public Sub Position_FORM(ByVal as_frm As Form, ByVal by_yNum As Integer, ByVal do_xNum As Integer)
        FitToScreen(as_frm, by_yNum, do_xNum)
    End Sub

    Public Sub resizeForm(ByVal as_frm As Form, ByVal by_yNum As Integer, ByVal do_xNum As Integer)
        FitToScreen(as_frm, by_yNum, do_xNum)
    End Sub

    Public Sub set_control_pos(ByVal as_frm As Form, ByVal by_yNum As Integer, ByVal do_xNum As Integer)
        FitToScreen(as_frm, by_yNum, do_xNum)
    End Sub

    Public Sub Gestione_Windows(ByVal as_frm As Form, ByVal by_yNum As Integer, ByVal do_xNum As Integer)
        FitToScreen(as_frm, by_yNum, do_xNum)
    End Sub

    Public Sub goToXY(ByVal as_frm As Form, ByVal by_yNum As Integer, ByVal do_xNum As Integer)
        FitToScreen(as_frm, by_yNum, do_xNum)
    End Sub

End Class

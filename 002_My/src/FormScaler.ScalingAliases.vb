''' <summary>
''' The names under which the forms call FitToScreen. Every caller passes the primary screen's
''' height and then its width, exactly as FitToScreen's own callers do.
''' </summary>
Partial Public NotInheritable Class FormScaler

    Public Sub ScaleForm(ByVal frm As Form, ByVal designHeight As Integer, ByVal designWidth As Integer)
        FitToScreen(frm, designHeight, designWidth)
    End Sub

    Public Sub mVisualizza(ByVal frm As Form, ByVal designHeight As Integer, ByVal designWidth As Integer)
        FitToScreen(frm, designHeight, designWidth)
    End Sub

    Public Sub Position_FORM(ByVal frm As Form, ByVal designHeight As Integer, ByVal designWidth As Integer)
        FitToScreen(frm, designHeight, designWidth)
    End Sub

    Public Sub resizeForm(ByVal frm As Form, ByVal designHeight As Integer, ByVal designWidth As Integer)
        FitToScreen(frm, designHeight, designWidth)
    End Sub

    Public Sub set_control_pos(ByVal frm As Form, ByVal designHeight As Integer, ByVal designWidth As Integer)
        FitToScreen(frm, designHeight, designWidth)
    End Sub

    Public Sub Gestione_Windows(ByVal frm As Form, ByVal designHeight As Integer, ByVal designWidth As Integer)
        FitToScreen(frm, designHeight, designWidth)
    End Sub

    Public Sub goToXY(ByVal frm As Form, ByVal designHeight As Integer, ByVal designWidth As Integer)
        FitToScreen(frm, designHeight, designWidth)
    End Sub

End Class

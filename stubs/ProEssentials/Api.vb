' Stand-in for ProEssentials: the charts' low-level calls (Gigasoft.ProEssentials.Api), which
' reach a chart by its handle (PeSpecial.HObject).
Namespace Gigasoft.ProEssentials

    Public NotInheritable Class Api

        Private Sub New()
        End Sub

        ' Sets the chart's raw property number propertyId to the values; the chart keeps a copy.
        ' Returns 0, or -1 when hObject is not a chart's handle.
        Public Shared Function PEvsetW(ByVal hObject As IntPtr, ByVal propertyId As Integer, ByVal values As Single(), ByVal count As Integer) As Integer
            Dim chart As PeControlBase = TryCast(Control.FromHandle(hObject), PeControlBase)
            If chart Is Nothing Then Return -1
            chart.PeSpecial.RawValues(propertyId) = CType(values.Clone(), Single())
            Return 0
        End Function

        ' Rebuilds the 3-D chart's polygons from its data: the stand-in draws none.
        Public Shared Sub PEreconstruct3dpolygons(ByVal hObject As IntPtr)
        End Sub

    End Class

End Namespace

' Stand-in for ProEssentials: what the charts' events hand to their handlers
' (Gigasoft.ProEssentials.EventArg), with the members that the handlers read.
Namespace Gigasoft.ProEssentials.EventArg

    ' A custom menu item was chosen: the item and its submenu item.
    Public Class CustomMenuEventArgs
        Inherits EventArgs

        Public Sub New(ByVal menuIndex As Integer, ByVal submenuIndex As Integer)
            Me.MenuIndex = menuIndex
            Me.SubmenuIndex = submenuIndex
        End Sub

        Public ReadOnly Property MenuIndex As Integer
        Public ReadOnly Property SubmenuIndex As Integer
    End Class

    ' A data point was clicked: its subset and point.
    Public Class DataHotSpotEventArgs
        Inherits EventArgs

        Public Sub New(ByVal subsetIndex As Integer, ByVal pointIndex As Integer)
            Me.SubsetIndex = subsetIndex
            Me.PointIndex = pointIndex
        End Sub

        Public ReadOnly Property SubsetIndex As Integer
        Public ReadOnly Property PointIndex As Integer
    End Class

    ' A graph annotation was clicked: the annotation, and whether it was a double click.
    Public Class GraphAnnotHotSpotEventArgs
        Inherits EventArgs

        Public Sub New(ByVal annotationIndex As Integer, ByVal doubleClick As Boolean)
            Me.AnnotationIndex = annotationIndex
            Me.DoubleClick = doubleClick
        End Sub

        Public ReadOnly Property AnnotationIndex As Integer
        Public ReadOnly Property DoubleClick As Boolean
    End Class

    ' A moveable graph annotation was moved.
    Public Class GraphAnnotationMovedEventArgs
        Inherits EventArgs
    End Class

    ' A grid number (axis label) was clicked: the axis and the value shown there.
    Public Class GridNumberEventArgs
        Inherits EventArgs

        Public Sub New(ByVal axisIndex As Integer, ByVal gridValue As Integer)
            Me.AxisIndex = axisIndex
            Me.GridValue = gridValue
        End Sub

        Public ReadOnly Property AxisIndex As Integer
        Public ReadOnly Property GridValue As Integer
    End Class

    ' A point label was clicked: its point.
    Public Class PointHotSpotEventArgs
        Inherits EventArgs

        Public Sub New(ByVal pointIndex As Integer)
            Me.PointIndex = pointIndex
        End Sub

        Public ReadOnly Property PointIndex As Integer
    End Class

    ' A title was clicked.
    Public Class TitleHotSpotEventArgs
        Inherits EventArgs
    End Class

End Namespace

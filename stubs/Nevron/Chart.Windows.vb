' Stand-in for the Nevron library: namespace Nevron.Chart.Windows (the interactivity tools of
' the chart control and their mouse settings). The tools only hold their settings: with no
' chart drawn there is nothing for them to act on.
Namespace Nevron.Chart.Windows

    Public Class NTool
    End Class

    Public Class NAxisScrollTool
        Inherits NTool
    End Class

    Public Class NDataCursorTool
        Inherits NTool
    End Class

    Public Class NDataPanTool
        Inherits NTool
    End Class

    Public Class NPanelSelectorTool
        Inherits NTool
    End Class

    Public Class NTrackballTool
        Inherits NTool
    End Class

    Public Class NSelectorTool
        Inherits NTool

        Public Property Focus As Boolean

    End Class

    Public Class NDataZoomTool
        Inherits NTool

        Public Property BeginDragMouseCommand As NMouseCommand
        Public Property WheelZoomAtMouse As Boolean

    End Class

    Public Class NMouseCommand

        Public Action As MouseAction
        Public Button As MouseButton
        Public Clicks As Integer

        Public Sub New(ByVal action As MouseAction, ByVal button As MouseButton, ByVal clicks As Integer)
            Me.Action = action
            Me.Button = button
            Me.Clicks = clicks
        End Sub

    End Class

    <Flags()>
    Public Enum MouseAction
        Wheel = 1
    End Enum

    Public Enum MouseButton
        None = 0
    End Enum

End Namespace

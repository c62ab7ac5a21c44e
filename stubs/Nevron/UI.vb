' Stand-in for the Nevron library: namespace Nevron.UI (the image-and-text items that gallery
' items and rich text labels carry, paddings, tick settings and the shared enums).
Imports Nevron.GraphicsCore

Namespace Nevron.UI

    Public Class NUIElement

        Private _padding As New NPadding(0)

        Public Property Padding As NPadding
            Get
                Return _padding
            End Get
            Set(ByVal value As NPadding)
                _padding = value
            End Set
        End Property

    End Class

    Public Class NMouseInputElement
        Inherits NUIElement

        Public Property TooltipText As String = ""

    End Class

    ''' <summary>An image with its settings; ImageList and ImageIndex give the image when Image is not set.</summary>
    Public Class NImageAndTextItem
        Inherits NMouseInputElement

        Public Property ContentAlign As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property Image As Image
        Public Property ImageAlign As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property ImageIndex As Integer = -1
        Public Property ImageList As ImageList
        Public Property ImageSize As NSize
        Public Property ImageSourceRect As Rectangle
        Public Property ImageTextRelation As ImageTextRelation

        ''' <summary>The image to show: Image, else the ImageList entry at ImageIndex, else Nothing.</summary>
        Friend Function GetImage() As Image
            If Me.Image IsNot Nothing Then Return Me.Image
            If Me.ImageList IsNot Nothing AndAlso Me.ImageIndex >= 0 AndAlso Me.ImageIndex < Me.ImageList.Images.Count Then
                Return Me.ImageList.Images(Me.ImageIndex)
            End If
            Return Nothing
        End Function

    End Class

    Public Class NPadding

        Public Left As Single
        Public Top As Single
        Public Right As Single
        Public Bottom As Single

        Public Sub New(ByVal all As Single)
            Me.New(all, all, all, all)
        End Sub

        Public Sub New(ByVal left As Single, ByVal top As Single, ByVal right As Single, ByVal bottom As Single)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub

    End Class

    ''' <summary>Tick marks of a track bar: their length, one tick every Frequency units, and where they stand.</summary>
    Public Class NTickInfo

        Public Length As Integer
        Public Frequency As Integer
        Public Style As TickStyle

        Public Sub New(ByVal length As Integer, ByVal frequency As Integer, ByVal style As TickStyle)
            Me.Length = length
            Me.Frequency = frequency
            Me.Style = style
        End Sub

    End Class

    <Flags()>
    Public Enum AutoSizeMask
        Width = 1
        Height = 2
    End Enum

    Public Enum BorderStyle3D
        Style2Lowered = 5
    End Enum

    Public Enum ImageTextRelation
        Inset = 1
    End Enum

    Public Enum ScrollVisibility
        AsNeeded = 2
    End Enum

End Namespace

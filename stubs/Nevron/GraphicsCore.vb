' Stand-in for the Nevron library: namespace Nevron.GraphicsCore (sizes, lengths, ranges,
' fill, stroke, font and text styles, projection). These only hold the values set on them; no
' drawing is done with them.
Namespace Nevron.GraphicsCore

    Public Class NSize

        Public Width As Single
        Public Height As Single

        Public Sub New(ByVal width As Single, ByVal height As Single)
            Me.Width = width
            Me.Height = height
        End Sub

    End Class

    Public Class NLength

        Public Value As Single
        Public MeasureUnit As NRelativeUnit

        Public Sub New(ByVal value As Single)
            Me.Value = value
        End Sub

        Public Sub New(ByVal value As Single, ByVal measureUnit As NRelativeUnit)
            Me.Value = value
            Me.MeasureUnit = measureUnit
        End Sub

    End Class

    Public Class NPointL

        Public X As NLength
        Public Y As NLength

        Public Sub New(ByVal x As NLength, ByVal y As NLength)
            Me.X = x
            Me.Y = y
        End Sub

    End Class

    Public Class NSizeL

        Public Width As NLength
        Public Height As NLength

        Public Sub New(ByVal width As NLength, ByVal height As NLength)
            Me.Width = width
            Me.Height = height
        End Sub

    End Class

    Public Class NMarginsL

        Public Left As NLength
        Public Top As NLength
        Public Right As NLength
        Public Bottom As NLength

        Public Sub New(ByVal left As Single, ByVal top As Single, ByVal right As Single, ByVal bottom As Single)
            Me.Left = New NLength(left)
            Me.Top = New NLength(top)
            Me.Right = New NLength(right)
            Me.Bottom = New NLength(bottom)
        End Sub

    End Class

    Public Class NRange1DD

        Public Begin As Double
        Public [End] As Double

        Public Sub New(ByVal begin As Double, ByVal [end] As Double)
            Me.Begin = begin
            Me.End = [end]
        End Sub

    End Class

    Public Class NArgbColor

        Public Color As Color

        Public Sub New(ByVal color As Color)
            Me.Color = color
        End Sub

    End Class

    Public Class NArgbColorValue

        Public Color As Color

        Public Sub New(ByVal color As Color)
            Me.Color = color
        End Sub

    End Class

    ''' <summary>Common base of the fill styles, so that any of them can be given where a fill is taken.</summary>
    Public Class NFillStyle
    End Class

    Public Class NColorFillStyle
        Inherits NFillStyle

        Public Color As Color

        Public Sub New(ByVal color As Color)
            Me.Color = color
        End Sub

        Public Sub New(ByVal color As NArgbColor)
            Me.Color = color.Color
        End Sub

    End Class

    Public Class NGradientFillStyle
        Inherits NFillStyle

        Public BeginColor As Color
        Public EndColor As Color

        Public Sub New(ByVal beginColor As Color, ByVal endColor As Color)
            Me.BeginColor = beginColor
            Me.EndColor = endColor
        End Sub

    End Class

    Public Class NAdvancedGradientFillStyle
        Inherits NFillStyle

        Public Property BackgroundColor As Color

        Public ReadOnly Property Points As New List(Of NAdvancedGradientPoint)

    End Class

    Public Class NAdvancedGradientPoint

        Public Color As Color
        Public X As Single
        Public Y As Single
        Public Angle As Single
        Public Intensity As Single
        Public Shape As AGPointShape

        Public Sub New(ByVal color As Color, ByVal x As Single, ByVal y As Single, ByVal angle As Single, ByVal intensity As Single, ByVal shape As AGPointShape)
            Me.Color = color
            Me.X = x
            Me.Y = y
            Me.Angle = angle
            Me.Intensity = intensity
            Me.Shape = shape
        End Sub

    End Class

    Public Class NEdgeBorderStyle

        Public Shape As BorderShape

        Public Sub New(ByVal shape As BorderShape)
            Me.Shape = shape
        End Sub

    End Class

    Public Class NGlassEffectStyle
    End Class

    Public Class NStrokeStyle

        Private _width As New NLength(1)

        Public Sub New()
            Me.Color = Color.Black
        End Sub

        Public Sub New(ByVal color As Color)
            Me.Color = color
        End Sub

        Public Property Color As Color
        Public Property Pattern As LinePattern

        Public Property Width As NLength
            Get
                Return _width
            End Get
            Set(ByVal value As NLength)
                _width = value
            End Set
        End Property

    End Class

    Public Class NFontStyle

        Public Sub New()
            Me.New("Arial", 9, FontStyle.Regular)
        End Sub

        Public Sub New(ByVal name As String, ByVal emSize As Single)
            Me.New(name, emSize, FontStyle.Regular)
        End Sub

        Public Sub New(ByVal name As String, ByVal emSize As Single, ByVal style As FontStyle)
            Me.Name = name
            Me.EmSize = emSize
            Me.Style = style
        End Sub

        Public Property Name As String
        Public Property EmSize As Single
        Public Property Style As FontStyle

    End Class

    Public Class NTextStyle

        Private _fontStyle As New NFontStyle()
        Private _fillStyle As NFillStyle = New NColorFillStyle(Color.Black)

        Public Property FontStyle As NFontStyle
            Get
                Return _fontStyle
            End Get
            Set(ByVal value As NFontStyle)
                _fontStyle = value
            End Set
        End Property

        Public Property FillStyle As NFillStyle
            Get
                Return _fillStyle
            End Get
            Set(ByVal value As NFillStyle)
                _fillStyle = value
            End Set
        End Property

        Public ReadOnly Property BackplaneStyle As New NBackplaneStyle()

        Public Property Orientation As Single
        Public Property TextFormat As TextFormat

    End Class

    Public Class NBackplaneStyle

        Public Property Visible As Boolean

    End Class

    Public Class NProjection

        Public Property Elevation As Single
        Public Property Rotation As Single
        Public Property Zoom As Single = 100

        Private _predefined As PredefinedProjection

        ''' <summary>
        ''' In this stub the chosen projection is only stored in a private field that nothing reads,
        ''' so Elevation, Rotation and Zoom keep whatever values were set on them; in Nevron,
        ''' setting a predefined projection reconfigures the chart's projection to match it.
        ''' </summary>
        Public Sub SetPredefinedProjection(ByVal projection As PredefinedProjection)
            _predefined = projection
        End Sub

    End Class

    Public Enum AGPointShape
        Circle = 0
    End Enum

    Public Enum BorderShape
        Auto = 0
    End Enum

    Public Enum BoundsMode
        None = 0
        Fit = 1
        Stretch = 2
    End Enum

    ''' <summary>A line pattern is a 16-bit stipple mask; the program writes the dotted one also as &amp;H3333.</summary>
    Public Enum LinePattern
        Dot = &H3333
    End Enum

    Public Enum NRelativeUnit
        ParentPercentage = 0
    End Enum

    ''' <summary>The program only casts numbers into it; an enum needs one named value.</summary>
    Public Enum PredefinedLightModel
        None = 0
    End Enum

    Public Enum PredefinedProjection
        OrthogonalHorizontalLeft = 0
        OrthogonalHorizontalRight = 1
    End Enum

    Public Enum TextFormat
        XML = 0
    End Enum

End Namespace

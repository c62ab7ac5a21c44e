' Stand-in for ProEssentials: the setting values of the charts (Gigasoft.ProEssentials.Enums).
' Only the members that the program names are here; an enum that the program only fills from a
' number (CType(n, ...)) has one member, as an enum must. The numbers are the stand-in's own,
' except where the program writes the same setting both ways in twin routines (CType(18, ...)
' in one, BarStacked in the other): there the member takes that number. A value written as a
' number is kept as that number.
Namespace Gigasoft.ProEssentials.Enums

    Public Enum AllowDataLabels
        PointLabels = 1
        DataValuesAndPointLabels = 2
    End Enum

    Public Enum AllowUserInterface
        None = 0
    End Enum

    Public Enum AllowZooming
        None = 0
        HorzAndVert = 1
    End Enum

    Public Enum AnnotationInFront
        Back = 0
        BackGround = 1
        ForeGround = 2
        Front = 3
        FrontOfData = 4
        FrontRearLinked = 5
        State_3D = 6
        Top = 7
    End Enum

    Public Enum AutoExplode
        AllSubsets = 1
    End Enum

    Public Enum BitmapStyle
        None = 0
    End Enum

    Public Enum BubbleSize
        Medium = 1
        Large = 2
    End Enum

    Public Enum CursorPromptLocation
        ToolTip = 1
    End Enum

    Public Enum CursorPromptStyle
        XYValues = 1
    End Enum

    Public Enum CustomMenu
        Hide = 1
        Checked = 2
    End Enum

    Public Enum DataPrecision
        OneDecimal = 1
        ThreeDecimals = 3
    End Enum

    Public Enum DataShadows
        None = 0
        [Shadows] = 1
        ThreeDimensional = 2
    End Enum

    Public Enum ExportTypeDef
        Bmp = 0
        WMF = 1
        CondensedXMLText = 2
    End Enum

    Public Enum FontSize
        Large = 0
        Medium = 1
        Small = 2
    End Enum

    Public Enum GradientStyle
        NoGradient = 0
    End Enum

    Public Enum GraphPlottingMethod
        Bar = 1
        PointsPlusLine = 2
        BarStacked = 18
        BarStackedPercent = 21
    End Enum

    Public Enum GraphPlusTable
        Graph = 0
        Both = 2
    End Enum

    Public Enum GridLineControl
        Both = 0
        YAxis = 1
        None = 3
    End Enum

    Public Enum GridStyle
        Dot = 2
    End Enum

    Public Enum HotSpotSize
        Large = 2
    End Enum

    Public Enum LegendLocation
        Top = 0
        Bottom = 1
        Left = 2
        Right = 3
    End Enum

    Public Enum LegendStyle
        TwoLine = 0
        OneLine = 1
        OneLineTopOfAxis = 2
    End Enum

    Public Enum LineAnnotationType
        DashDot = 1
    End Enum

    Public Enum LineType
        MediumSolid = 1
        DashDot = 2
    End Enum

    Public Enum ManualScaleControl
        Min = 1
        Max = 2
        MinMax = 3
        MinAndMax = 3
    End Enum

    Public Enum MenuControl
        Hide = 0
        Show = 1
    End Enum

    Public Enum MultiAxisStyle
        GroupAllAxes = 1
    End Enum

    Public Enum PointSize
        Micro = 0
        Medium = 1
        Large = 2
    End Enum

    Public Enum PointType
        Square = 0
        SquareSolid = 1
        Dot = 2
        DotSolid = 3
        UpTriangle = 4
        UpTriangleSolid = 5
        DownTriangle = 6
        DownTriangleSolid = 7
    End Enum

    Public Enum PolyMode
        Scatter = 0
        ThreeDBar = 1
    End Enum

    Public Enum QuickStyle
        LightShadow = 1
        LightLine = 2
        LightNoBorder = 3
        MediumInset = 4
        DarkInset = 8
        DarkLine = 10
        DarkNoBorder = 11
    End Enum

    Public Enum RenderEngine
        Gdi = 0
        GdiPlus = 1
        Hybrid = 2
    End Enum

    Public Enum RotationDetail
        FullDetail = 0
    End Enum

    Public Enum RotationIncrement
        None = 0
    End Enum

    Public Enum SGraphPlottingMethod
        Point = 0
        Line = 1
        Bubble = 7
    End Enum

    Public Enum ShowAxis
        All = 0
        Empty = 1
        GridLinesOnly = 2
        LabelOnly = 3
        MinimumMaximumOnly = 4
        TicksOnly = 5
    End Enum

    Public Enum TABorder
        SingleLine = 1
        NoBorder = 2
        DropShadow = 3
        Light3D = 4
    End Enum

    Public Enum TAJustification
        Left = 0
        Center = 1
    End Enum

    Public Enum TextShadows
        NoShadows = 0
        ShadowedText = 1
        BoldText = 2
        AllText = 3
        [Shadows] = 4
    End Enum

    Public Enum ThreeDGraphPlottingMethod
        Three = 3
    End Enum

    Public Enum ViewingStyle
        Color = 1
    End Enum

    Public Enum ZoomStyle
        Transparent = 0
        FramedRect = 1
    End Enum

End Namespace

Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.UI
Imports Nevron.UI.WinForm.Controls

Public Class GaugeForm
    ' GRAFICO

#Region "Init"
    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()
    End Sub
    Private Sub Init(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The license is set and locked before any chart content is built, so later license calls
        ' cannot replace it.
        Dim license As New Nevron.NLicense("YOUR-NEVRON-LICENSE-KEY")
        Nevron.NLicenseManager.Instance.SetLicense(license)
        Nevron.NLicenseManager.Instance.LockLicense = True

        ' start with a clean chart
        Me.ChartControl.Panels.Clear()

        Me.InitChart()
    End Sub
#End Region

    Private Sub InitChart()
        ' Create a radial gauge panel
        Me.RadialGauge = New NRadialGaugePanel
        Me.RadialGauge.PaintEffect = New NGlassEffectStyle
        Me.RadialGauge.BorderStyle = New NEdgeBorderStyle(BorderShape.Auto)
        Me.ChartControl.Panels.Add(Me.RadialGauge)

        ' Configure its sweep & begin angles
        Me.RadialGauge.SweepAngle = 252.0F
        ' With a 252 degree sweep starting at -215, the scale ends at 37 degrees (-215 + 252).
        Me.RadialGauge.BeginAngle = -215.0F

        ' Set background fill
        Dim ganttBg As NAdvancedGradientFillStyle = New NAdvancedGradientFillStyle
        ganttBg.BackgroundColor = Color.Black
        ganttBg.Points.Add(New NAdvancedGradientPoint(Color.LightGray, 10.0F, 10.0F, 0.0F, 100.0F, AGPointShape.Circle))
        Me.RadialGauge.BackgroundFillStyle = ganttBg

        ' Get the gauge axis
        Dim axis As NGaugeAxis = CType(Me.RadialGauge.Axes(0), NGaugeAxis)

        ' Set its range
        axis.Range = New NRange1DD(0.0, 100.0)

        ' Dock the axis
        axis.Anchor.RulerOrientation = RulerOrientation.Left
        ' This replaces the anchor set on the line above, so the new anchor passes its own ruler
        ' orientation.
        axis.Anchor = New NDockGaugeAxisAnchor(GaugeAxisDockZone.Top, True, RulerOrientation.Left, 0, 100)

        ' Configure the axis scale
        InitScale(CType(axis.ScaleConfigurator, NLinearScaleConfigurator))

        ' Setup a value indicator
        Me.Needle.Value = 0.0
        Me.Needle.OffsetOriginMode = IndicatorOffsetOriginMode.ScaleMiddle
        Me.Needle.OffsetFromScale = New NLength(15)
        ' The indicator is added before the sections are built; they do not depend on it.
        Me.RadialGauge.Indicators.Add(Me.Needle)

        ' Init scale sections
        InitScaleSections()

        ' Set new indicator value
        Me.Needle.Value = 20.0

        ' Refresh the chart
        Me.ChartControl.Refresh()
    End Sub
    '
    ' Configures the linear scale to look like dashboard
    '
    Private Sub InitScale(ByVal scaleConfig As NLinearScaleConfigurator)
        ' set predefined scale style
        scaleConfig.SetPredefinedScaleStyle(PredefinedScaleStyle.PresentationNoStroke)

        ' no fit, good for scale sections
        scaleConfig.LabelFitModes = New LabelFitMode() {}

        ' change the number of minor ticks
        scaleConfig.MinorTickCount = 3

        ' set ruler style so that we will have a visible band
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.FromArgb(40, Color.White))

        ' change major tick style
        scaleConfig.OuterMajorTickStyle.FillStyle = New NColorFillStyle(Color.Orange)

        ' set label style
        scaleConfig.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 10, FontStyle.Bold)
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.White)
    End Sub
    Private Sub InitScaleSections()
        ' Get linear scale configurator of the first gauge axis
        Dim axis As NGaugeAxis = CType(Me.RadialGauge.Axes(0), NGaugeAxis)
        ' This assumes the axis still uses the linear configurator from InitChart; any other type
        ' gives Nothing here.
        Dim linConfig As NLinearScaleConfigurator = TryCast(axis.ScaleConfigurator, NLinearScaleConfigurator)

        ' Remove all sections
        linConfig.CustomLabels.Clear()
        ' Both lists are cleared first, so repeated calls from the checkbox handlers rebuild the
        ' two bands instead of adding duplicates.
        linConfig.Sections.Clear()

        ' Add "Normal" ranges
        InitScaleSection(linConfig, "Normal", New NRange1DD(0.0, 20.0), Color.LightBlue)

        ' Axis + labels section
        InitScaleSection(linConfig, "Max", New NRange1DD(80.0, 100), Color.Red)

        ' refresh chart
        Me.ChartControl.Refresh()
    End Sub
    ''' <summary>
    ''' One colour drives the section label text, its major ticks and the range label stroke; the
    ''' range label text itself stays white.
    ''' </summary>
    Private Sub InitScaleSection(ByVal linConfig As NLinearScaleConfigurator, ByVal labelText As String, ByVal range As NRange1DD, ByVal sectionColor As Color)
        ' vertical gauge section
        Dim section As New NScaleSectionStyle
        section.Range = range
        section.LabelTextStyle = New NTextStyle()
        section.LabelTextStyle.FillStyle = New NColorFillStyle(sectionColor)
        section.LabelTextStyle.FontStyle = New NFontStyle("Arial", 10, FontStyle.Bold Or FontStyle.Italic)

        section.MajorTickStrokeStyle = New NStrokeStyle(sectionColor)

        linConfig.Sections.Add(section)

        ' add a custom label
        Dim customRangeLabel As New NCustomRangeLabel(range, labelText)
        customRangeLabel.Style.WrapText = False
        ' The band labels may sit outside the ruler, so the Normal and Max names are not clipped
        ' at the scale ends.
        customRangeLabel.Style.KeepInsideRuler = False
        customRangeLabel.Style.StrokeStyle.Color = sectionColor
        customRangeLabel.Style.TextStyle.FillStyle = New NColorFillStyle(Color.White)
        customRangeLabel.Style.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.Scale, 0)
        customRangeLabel.Style.TickMode = RangeLabelTickMode.BothEnds
        linConfig.CustomLabels.Add(customRangeLabel)
    End Sub

    ' Handle begin angle changes
    Private Sub HandleBeginAngleChanged(ByVal sender As Object, ByVal e As ScrollBarEventArgs) Handles BeginAngleScrollBar.ValueChanged
        ' The scroll bar value is used directly as degrees.
        Me.RadialGauge.BeginAngle = CSng(Me.BeginAngleScrollBar.Value)

        ' Refresh the chart
        Me.ChartControl.Refresh()
    End Sub
    ' Handle sweep angle changes
    Private Sub HandleSweepAngleChanged(ByVal sender As Object, ByVal e As ScrollBarEventArgs) Handles SweepAngleScrollBar.ValueChanged
        Me.RadialGauge.SweepAngle = CSng(Me.SweepAngleScrollBar.Value)

        ' Refresh the chart
        Me.ChartControl.Refresh()
    End Sub
    '
    ' Handle autofit checkbox checked changed event
    '
    Private Sub HandleCheckChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AutoFitCheckBox.CheckedChanged
        ' Neither checkbox handler reads the checked state; both only rebuild the scale sections.
        Me.InitScaleSections()
    End Sub
    Private Sub HandleOptionCheckChanged(ByVal sender As Object, ByVal e As EventArgs) Handles OptionCheckBox.CheckedChanged
        Me.InitScaleSections()
    End Sub


End Class

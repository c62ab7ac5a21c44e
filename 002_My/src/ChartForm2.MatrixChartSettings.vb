' Configures a ProEssentials chart through late-bound CallByName calls whose member names come
' from EnvironmentProbe.dgh at run time, and calls ApplySelection when the form is shown while
' AppUtilities.IsTrialMode is set. ApplyChartSettings moves the form's _rowIndex field over
' AppUtilities.FileIndex rows to copy _labelNames into two indexed members. It then writes scale
' values derived from MaxValue, a repeating 28-entry color table, the SelectionCombo text and a
' run of fixed style, rotation and size settings. Because every member is found by name, a wrong
' name or value type shows up only when that call runs. The Imports supply the enum types used in
' the CType conversions.
Imports Gigasoft.ProEssentials.Enums
Imports Gigasoft.ProEssentials

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each nested CallByName first gets a sub-object of chart by name with CallType.Get, then sets
    ''' a member on it with CallType.Let, where the last argument is the value and any argument
    ''' before it is an index. The settings depend on chart, the fields _rowIndex and _labelNames,
    ''' MaxValue and the current SelectionCombo text.
    ''' </summary>
    Private Sub ApplyChartSettings(ByRef chart As Object, ByRef options As Object)
        ' FileIndex counts rows, so the last zero-based row is one less. With FileIndex 0 the
        ' bound is -1 and the loop body never runs.
        Dim lastIndex As Integer = AppUtilities.FileIndex - 1
        ' _rowIndex is not declared in this method, so it keeps its value afterwards. When the
        ' loop finishes it equals FileIndex.
        _rowIndex = 0
        Do Until _rowIndex > lastIndex
            ' Chart slots are zero-based, but _labelNames is read one position ahead. With
            ' FileIndex 3, slots 0, 1 and 2 receive _labelNames(1), (2) and (3), so that array
            ' needs at least FileIndex + 1 entries. The next call writes the same label into a
            ' second indexed member.
            CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414593), CallType.Get), EnvironmentProbe.dgh(-354414718), CallType.Let, _rowIndex, _labelNames(_rowIndex + 1))
            CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414692), CallType.Get), EnvironmentProbe.dgh(-354414681), CallType.Let, _rowIndex, _labelNames(_rowIndex + 1))

            _rowIndex = _rowIndex + 1
        Loop

        ' These three calls go one level deeper: they get a sub-object, then a member of it with a
        ' shared name, and set a value on that. The third value scales with the data, so with
        ' MaxValue 50 it receives 100.
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414670), CallType.Get), EnvironmentProbe.dgh(-354414779), CallType.Get), EnvironmentProbe.dgh(-354414763), CallType.Let, CType(3, ManualScaleControl))
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414737), CallType.Get), EnvironmentProbe.dgh(-354414779), CallType.Get), EnvironmentProbe.dgh(-354414734), CallType.Let, 0)
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414845), CallType.Get), EnvironmentProbe.dgh(-354414779), CallType.Get), EnvironmentProbe.dgh(-354414826), CallType.Let, MaxValue * 2)

        ' Indices 0 through 27 each get one color from a seven-step cycle, and index i uses entry
        ' i Mod 7. The first five entries are green, red, blue, yellow and cyan at 148, followed
        ' by brighter green and red at 182. For example, index 9 gives 9 Mod 7 = 2, which is blue
        ' (0, 0, 148). Alpha 216 of 255 leaves every color about 85 percent opaque. Each call gets
        ' its parent object by a different name but sets the same indexed member name.
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414809), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 0, Color.FromArgb(216, 0, 148, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414806), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 1, Color.FromArgb(216, 148, 0, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414787), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 2, Color.FromArgb(216, 0, 0, 148))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414912), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 3, Color.FromArgb(216, 148, 148, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414901), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 4, Color.FromArgb(216, 0, 148, 148))

        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414882), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 5, Color.FromArgb(216, 0, 182, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414879), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 6, Color.FromArgb(216, 182, 0, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414860), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 7, Color.FromArgb(216, 0, 148, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414849), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 8, Color.FromArgb(216, 148, 0, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414974), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 9, Color.FromArgb(216, 0, 0, 148))

        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414955), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 10, Color.FromArgb(216, 148, 148, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414952), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 11, Color.FromArgb(216, 0, 148, 148))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414941), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 12, Color.FromArgb(216, 0, 182, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414922), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 13, Color.FromArgb(216, 182, 0, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414919), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 14, Color.FromArgb(216, 0, 148, 0))

        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354415028), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 15, Color.FromArgb(216, 148, 0, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354415017), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 16, Color.FromArgb(216, 0, 0, 148))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354415014), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 17, Color.FromArgb(216, 148, 148, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414995), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 18, Color.FromArgb(216, 0, 148, 148))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414992), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 19, Color.FromArgb(216, 0, 182, 0))

        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354414981), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 20, Color.FromArgb(216, 182, 0, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354415090), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 21, Color.FromArgb(216, 0, 148, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354415087), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 22, Color.FromArgb(216, 148, 0, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354415068), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 23, Color.FromArgb(216, 0, 0, 148))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354415057), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 24, Color.FromArgb(216, 148, 148, 0))

        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354415054), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 25, Color.FromArgb(216, 0, 148, 148))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160187), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 26, Color.FromArgb(216, 0, 182, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160184), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 27, Color.FromArgb(216, 182, 0, 0))

        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160173), CallType.Get), EnvironmentProbe.dgh(-354160154), CallType.Let, EnvironmentProbe.dgh(-354160138))
        ' Copies whatever text the combo box shows at the moment this method runs, so the chart
        ' reflects the selection at call time rather than at load.
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160244), CallType.Get), EnvironmentProbe.dgh(-354160233), CallType.Let, SelectionCombo.Text)

        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160218), CallType.Get), EnvironmentProbe.dgh(-354382076), CallType.Let, EnvironmentProbe.dgh(-354160215))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160194), CallType.Get), EnvironmentProbe.dgh(-354381984), CallType.Let, EnvironmentProbe.dgh(-354160319))

        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160302), CallType.Get), EnvironmentProbe.dgh(-354160283), CallType.Let, EnvironmentProbe.dgh(-354160266))
        ' Two values are set on an inner member reached by the same middle name: 15 on one parent
        ' and 336 on the other.
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160383), CallType.Get), EnvironmentProbe.dgh(-354160364), CallType.Get), EnvironmentProbe.dgh(-354160348), CallType.Let, 15)
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160336), CallType.Get), EnvironmentProbe.dgh(-354160364), CallType.Get), EnvironmentProbe.dgh(-354160325), CallType.Let, 336)

        ' CType turns plain integers into ProEssentials enum types, so each setting receives the
        ' enum member that has that numeric value.
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160430), CallType.Get), EnvironmentProbe.dgh(-354160411), CallType.Let, 2)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160406), CallType.Get), EnvironmentProbe.dgh(-354160387), CallType.Let, CType(2, RotationDetail))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160502), CallType.Get), EnvironmentProbe.dgh(-354160483), CallType.Let, 50)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160469), CallType.Get), EnvironmentProbe.dgh(-354160450), CallType.Let, 50)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160555), CallType.Get), EnvironmentProbe.dgh(-354382011), CallType.Let, 50)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160552), CallType.Get), EnvironmentProbe.dgh(-354160541), CallType.Let, CType(1, FontSize))

        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160526), CallType.Get), EnvironmentProbe.dgh(-354160635), CallType.Let, True)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160631), CallType.Get), EnvironmentProbe.dgh(-354160612), CallType.Let, True)
        ' Style settings use the same integer-to-enum conversion: QuickStyle 12, GradientStyle 2
        ' and BitmapStyle 7.
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160587), CallType.Get), EnvironmentProbe.dgh(-354382056), CallType.Let, CType(12, QuickStyle))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354160584), CallType.Get), EnvironmentProbe.dgh(-354159677), CallType.Let, CType(2, GradientStyle))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354159653), CallType.Get), EnvironmentProbe.dgh(-354159634), CallType.Let, CType(7, BitmapStyle))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354159622), CallType.Get), EnvironmentProbe.dgh(-354159731), CallType.Let, True)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354159719), CallType.Get), EnvironmentProbe.dgh(-354159700), CallType.Let, True)
        ' The same Boolean member name is set True on three nested objects. The first two inner
        ' names are the members that received values near the start of the method.
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-354159693), CallType.Get), EnvironmentProbe.dgh(-354160154), CallType.Get), EnvironmentProbe.dgh(-354159802), CallType.Let, True)
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-354159799), CallType.Get), EnvironmentProbe.dgh(-354160233), CallType.Get), EnvironmentProbe.dgh(-354159802), CallType.Let, True)
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-354159780), CallType.Get), EnvironmentProbe.dgh(-354159769), CallType.Get), EnvironmentProbe.dgh(-354159802), CallType.Let, True)

        ' These two nested flags are switched off, unlike the three set True just above.
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-354159765), CallType.Get), EnvironmentProbe.dgh(-354159746), CallType.Get), EnvironmentProbe.dgh(-354159870), CallType.Let, False)
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-354159854), CallType.Get), EnvironmentProbe.dgh(-354159835), CallType.Get), EnvironmentProbe.dgh(-354381932), CallType.Let, False)

        ' The rotation increment is set as an enum, followed by two sizes of 600 each and a
        ' RenderEngine value.
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354159830), CallType.Get), EnvironmentProbe.dgh(-354159811), CallType.Let, CType(3, RotationIncrement))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354159915), CallType.Get), EnvironmentProbe.dgh(-354159912), CallType.Let, 600)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354159901), CallType.Get), EnvironmentProbe.dgh(-354159882), CallType.Let, 600)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354159879), CallType.Get), EnvironmentProbe.dgh(-354159988), CallType.Let, CType(1, RenderEngine))
        ' Repeats the name and value pair written right after the color table, this time on a
        ' differently named parent, as the last step before returning.
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-354159969), CallType.Get), EnvironmentProbe.dgh(-354160154), CallType.Let, EnvironmentProbe.dgh(-354160138))
    End Sub

    ''' <summary>
    ''' Shown is raised once, the first time the form is displayed. So in trial mode, ApplySelection
    ''' runs after the form is on screen rather than while it is loading.
    ''' </summary>
    Private Sub OnLoadCompleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If AppUtilities.IsTrialMode Then
            ApplySelection()
        End If
    End Sub

    ''' <summary>
    ''' This takes two parameters, so it is a separate overload and does not override
    ''' Form.OnVisibleChanged(EventArgs). It has no Handles clause, so it runs only where it is
    ''' called or attached. When it does run, it repeats the trial-mode ApplySelection call.
    ''' </summary>
    Private Overloads Sub OnVisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If AppUtilities.IsTrialMode Then
            ApplySelection()
        End If
    End Sub

End Class

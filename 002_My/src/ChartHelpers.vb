' Holds two unrelated helpers. ApplyChartDefaults takes a chart as a plain Object and sets a fixed
' series of options on it through late binding. The member names come at run time from
' EnvironmentProbe.dgh, and most values come from ProEssentials enums such as GridLineControl,
' AllowZooming, LineType and ExportTypeDef. PickUniqueRandomValues hands back three numbers from 0
' to 199 on each call. It keeps static history arrays and a write slot that persist between calls,
' so each result depends on every earlier call in the process.
Imports Gigasoft.ProEssentials.Enums

Partial Friend Module ChartHelpers

    ''' <summary>
    ''' Each statement reads a sub-object of chart by the name dgh returns for the first code, then
    ''' assigns a member on it named by the second code. Nothing is returned or checked. Because the
    ''' statements run in order, an exception from one leaves all later settings unapplied.
    ''' </summary>
    Public Sub ApplyChartDefaults(ByVal chart As Object)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353846266), CallType.Get), EnvironmentProbe.dgh(-354159731), CallType.Let, True)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353846263), CallType.Get), EnvironmentProbe.dgh(-353848303), CallType.Let, DataShadows.Shadows)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353846244), CallType.Get), EnvironmentProbe.dgh(-354160233), CallType.Let, "")
        ' In this three-level form, two Gets walk down to a nested object before the Let. The
        ' middle code here recurs in several later three-level statements, so those settings all
        ' pass through one intermediate member name.
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-353846233), CallType.Get), EnvironmentProbe.dgh(-354159746), CallType.Get), EnvironmentProbe.dgh(-354159870), CallType.Let, False)
        ' The integer is cast to GraphPlottingMethod rather than named, so the chosen mode is
        ' whichever member that enum numbers 3. The same holds for the other CType(n, ...) values
        ' below.
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353846230), CallType.Get), EnvironmentProbe.dgh(-354160411), CallType.Let, CType(3, GraphPlottingMethod))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353846211), CallType.Get), EnvironmentProbe.dgh(-354382020), CallType.Let, GridLineControl.Both)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845312), CallType.Get), EnvironmentProbe.dgh(-354381932), CallType.Let, CType(2, GridStyle))
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845301), CallType.Get), EnvironmentProbe.dgh(-354159746), CallType.Get), EnvironmentProbe.dgh(-353845282), CallType.Let, True)
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845277), CallType.Get), EnvironmentProbe.dgh(-354159746), CallType.Get), EnvironmentProbe.dgh(-353847386), CallType.Let, AllowZooming.HorzAndVert)
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845258), CallType.Get), EnvironmentProbe.dgh(-354159746), CallType.Get), EnvironmentProbe.dgh(-353847386), CallType.Let, CType(1, ZoomStyle))
        ' This is an indexed Let: the extra argument before the value is the index. Following
        ' Color.FromArgb's alpha, red, green, blue order, indexes 0 to 3 receive opaque green, a
        ' 150-alpha near-black with blue 10, opaque red and opaque cyan.
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845255), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 0, Color.FromArgb(255, 0, 255, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845364), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 1, Color.FromArgb(150, 0, 0, 10))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845353), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 2, Color.FromArgb(255, 255, 0, 0))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845350), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Let, 3, Color.FromArgb(255, 0, 255, 255))
        ' Indexes 0 to 7 all get LineType.MediumSolid. Each statement reads its parent object
        ' afresh by its own code before setting the value.
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845331), CallType.Get), EnvironmentProbe.dgh(-353847584), CallType.Let, 0, LineType.MediumSolid)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845328), CallType.Get), EnvironmentProbe.dgh(-353847584), CallType.Let, 1, LineType.MediumSolid)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845317), CallType.Get), EnvironmentProbe.dgh(-353847584), CallType.Let, 2, LineType.MediumSolid)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845426), CallType.Get), EnvironmentProbe.dgh(-353847584), CallType.Let, 3, LineType.MediumSolid)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845423), CallType.Get), EnvironmentProbe.dgh(-353847584), CallType.Let, 4, LineType.MediumSolid)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845404), CallType.Get), EnvironmentProbe.dgh(-353847584), CallType.Let, 5, LineType.MediumSolid)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845393), CallType.Get), EnvironmentProbe.dgh(-353847584), CallType.Let, 6, LineType.MediumSolid)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845390), CallType.Get), EnvironmentProbe.dgh(-353847584), CallType.Let, 7, LineType.MediumSolid)
        ' Indexes 0 to 3 get solid markers, and 4 to 7 get the hollow forms of the same four
        ' shapes in the same order: dot, up triangle, square, down triangle.
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845499), CallType.Get), EnvironmentProbe.dgh(-353847646), CallType.Let, 0, PointType.DotSolid)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845496), CallType.Get), EnvironmentProbe.dgh(-353847646), CallType.Let, 1, PointType.UpTriangleSolid)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845485), CallType.Get), EnvironmentProbe.dgh(-353847646), CallType.Let, 2, PointType.SquareSolid)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845466), CallType.Get), EnvironmentProbe.dgh(-353847646), CallType.Let, 3, PointType.DownTriangleSolid)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845463), CallType.Get), EnvironmentProbe.dgh(-353847646), CallType.Let, 4, PointType.Dot)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845444), CallType.Get), EnvironmentProbe.dgh(-353847646), CallType.Let, 5, PointType.UpTriangle)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845561), CallType.Get), EnvironmentProbe.dgh(-353847646), CallType.Let, 6, PointType.Square)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845558), CallType.Get), EnvironmentProbe.dgh(-353847646), CallType.Let, 7, PointType.DownTriangle)
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845539), CallType.Get), EnvironmentProbe.dgh(-354159746), CallType.Get), EnvironmentProbe.dgh(-353845536), CallType.Let, True)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845518), CallType.Get), EnvironmentProbe.dgh(-354160635), CallType.Let, True)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845627), CallType.Get), EnvironmentProbe.dgh(-354160612), CallType.Let, True)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845624), CallType.Get), EnvironmentProbe.dgh(-354382056), CallType.Let, QuickStyle.MediumInset)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845613), CallType.Get), EnvironmentProbe.dgh(-353847696), CallType.Let, True)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845594), CallType.Get), EnvironmentProbe.dgh(-353847787), CallType.Let, True)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845591), CallType.Get), EnvironmentProbe.dgh(-354381932), CallType.Let, CType(1, LegendStyle))
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845572), CallType.Get), EnvironmentProbe.dgh(-353848254), CallType.Get), EnvironmentProbe.dgh(-353846977), CallType.Let, 8)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845689), CallType.Get), EnvironmentProbe.dgh(-353847075), CallType.Let, CType(1, TextShadows))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845686), CallType.Get), EnvironmentProbe.dgh(-353845667), CallType.Let, True)
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845655), CallType.Get), EnvironmentProbe.dgh(-354160233), CallType.Get), EnvironmentProbe.dgh(-354159802), CallType.Let, True)
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845636), CallType.Get), EnvironmentProbe.dgh(-354159769), CallType.Get), EnvironmentProbe.dgh(-354159802), CallType.Let, True)
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845753), CallType.Get), EnvironmentProbe.dgh(-353848254), CallType.Get), EnvironmentProbe.dgh(-353847160), CallType.Let, True)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845750), CallType.Get), EnvironmentProbe.dgh(-354160541), CallType.Let, FontSize.Medium)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845731), CallType.Get), EnvironmentProbe.dgh(-353847213), CallType.Let, CType(1, DataPrecision))
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-353845728), CallType.Get), EnvironmentProbe.dgh(-353845717), CallType.Get), EnvironmentProbe.dgh(-353845698), CallType.Let, GraphPlusTable.Both)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353852981), CallType.Get), EnvironmentProbe.dgh(-353852962), CallType.Let, True)
        ' This statement and the next both assign 600, to members named by different codes.
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353852949), CallType.Get), EnvironmentProbe.dgh(-354159912), CallType.Let, 600)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353852930), CallType.Get), EnvironmentProbe.dgh(-354159882), CallType.Let, 600)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353853055), CallType.Get), EnvironmentProbe.dgh(-354159988), CallType.Let, CType(2, RenderEngine))
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353853036), CallType.Get), EnvironmentProbe.dgh(-353847273), CallType.Let, True)
        CallByName(CallByName(chart, EnvironmentProbe.dgh(-353853025), CallType.Get), EnvironmentProbe.dgh(-353847246), CallType.Let, True)
        CallByName(CallByName(CallByName(chart, EnvironmentProbe.dgh(-353853022), CallType.Get), EnvironmentProbe.dgh(-354159835), CallType.Get), EnvironmentProbe.dgh(-353846038), CallType.Let, CType(2, ExportTypeDef))
    End Sub

    ''' <summary>
    ''' Draws three values, each redrawn until it differs from the first count entries of its own
    ''' list, which keeps the values of the earlier calls. count is only read here, even though it
    ''' is passed ByRef. Each list has 501 entries (indexes 0 to 500), so a count above 501 can
    ''' throw IndexOutOfRangeException while checking. With a count of 0 or less the check loop is
    ''' skipped and the first draw is kept.
    ''' </summary>
    Public Sub PickUniqueRandomValues(ByRef count As Integer, ByRef first As Short, ByRef second As Short, ByRef third As Short)
        ' slot survives between calls and marks the history entry that the current call writes. It
        ' starts at 0 on the first call.
        Static slot As Integer
        Dim counter As Integer
        Dim i As Short
        ' The three histories are also Static and start as all zeros. Until the first count
        ' entries have been written, a draw of 0 therefore counts as a repeat and is drawn again.
        Static usedFirst(500) As Short
        Static usedSecond(500) As Short
        Static usedThird(500) As Short
        Dim repeated As Boolean

        counter = 0
        Do
            ' Int(Rnd() * 200) yields 0 to 199 because Rnd returns values below 1. The loop keeps
            ' drawing until the value matches none of the first count entries of usedFirst.
            first = CShort(Int(Rnd() * 200))
            repeated = False
            For i = 0 To count - 1
                If first = usedFirst(i) Then
                    repeated = True
                    Exit For
                End If
            Next
        Loop While repeated
        ' counter is always 1 at this test, so the clearing branch runs only when count is 1 or
        ' less. With count 1 it zeroes entry 0 just before the new value is stored there. With
        ' count 0 or less its loop does nothing.
        counter += 1
        If counter > count - 1 Then
            counter = 0
            For counter = 0 To count - 1
                usedFirst(counter) = 0
            Next
        End If
        ' Storing at slot rather than at counter lets the history rotate across calls. If count
        ' shrank since slot last wrapped, this entry can lie past the first count entries, and it
        ' is not checked until slot comes back around.
        usedFirst(slot) = first

        counter = 0
        Do
            ' This repeats the draw and check used for first, against usedSecond. The three lists
            ' are independent, so second may equal first or third.
            second = CShort(Int(Rnd() * 200))
            repeated = False
            For i = 0 To count - 1
                If second = usedSecond(i) Then
                    repeated = True
                    Exit For
                End If
            Next
        Loop While repeated
        counter += 1
        If counter > count - 1 Then
            counter = 0
            For counter = 0 To count - 1
                usedSecond(counter) = 0
            Next
        End If
        ' The second value is recorded at the same slot as first, so entry k of every list holds
        ' one call's triple.
        usedSecond(slot) = second

        counter = 0
        Do
            ' third is checked only against usedThird, with the same redraw rule and the same
            ' zero-valued unwritten entries.
            third = CShort(Int(Rnd() * 200))
            repeated = False
            For i = 0 To count - 1
                If third = usedThird(i) Then
                    repeated = True
                    Exit For
                End If
            Next
        Loop While repeated
        counter += 1
        If counter > count - 1 Then
            counter = 0
            For counter = 0 To count - 1
                usedThird(counter) = 0
            Next
        End If
        ' This is the last history write of the call. slot has not advanced yet, so all three
        ' lists were written at one index.
        usedThird(slot) = third
        ' The next call writes the next entry. At most 198 entries are written, so at least one of
        ' the 200 values is always left to draw.
        slot += 1
        ' With count 3, slot runs 0, 1, 2 and then wraps to 0, so each entry is overwritten every
        ' third call. Or evaluates both tests, which causes no side effects here.
        If slot > count - 1 Or slot > 197 Then slot = 0
    End Sub

End Module

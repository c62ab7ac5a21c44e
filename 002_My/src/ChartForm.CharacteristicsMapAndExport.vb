' Reads a list of named items from a SQL query, places each one on a circle around the origin, and
' shows the result as a bubble chart with annotations on CustomMenuChart. LoadAndPlotData first
' gets a query and row count from AppUtilities, then fills a DataTable and derives each item's
' radius from the first row's value divided by its own. The points are turned into X/Y by angle,
' scaled to the chart's aspect ratio and normalized to about ±1 before being passed to
' ChartHelpers.PassBubbleData. ExportChart opens the export dialog of TitledChart when
' FourthButton is clicked.
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums

Partial Public NotInheritable Class ChartForm
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Builds and shows the circular map; it returns early, with nothing plotted, when the table
	''' check fails or the row count is zero or less.
	''' </summary>
	Private Sub LoadAndPlotData()
		Dim tableState As Short
		Dim K, I, Z_index, l, popo, perf, CT, Max_X, Num_caratteristici, Num_piecesss As Integer
		Dim YC(), Y() As Double
		Dim ZS(), zs1(), SS As String
		Dim minx, miny, di As Double
		Dim dt As DataTable
		' The chart's height/width ratio is used later to squeeze X so the circle keeps its shape
		' on a non-square control.
		Dim w_out As Double = CustomMenuChart.Width
		Dim h_out As Double = CustomMenuChart.Height

		TitledChart.Visible = False

		'----------------------------------------------------------------------------- INITIALIZATION
		AppUtilities.CommandText = ""
		AppUtilities.FileSizeBytes = 0
		' Later code reads FileSizeBytes as the row count and CommandText as the SQL text for the
		' adapter.
		AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
		AppUtilities.StartIndex = 1
		AppUtilities.EndIndex = 0

		'----------------------------------------------------------------------------- DATA
		ReDim YC(50), Y(50)
		Dim MyData As SqlClient.SqlDataAdapter
		Dim Dim3D_db(300) As Double

		ThirdButton.Visible = True

		Dim tableName As String = ""
		If AppUtilities.TableExists(tableName) Then
			tableState = 1
		End If

		' tableState stays 0 unless TableExists returns True, and in that case only the cursor is
		' reset.
		If tableState < 1 Then
			System.Windows.Forms.Cursor.Current = Cursors.Default
		Else
			AppUtilities.CommandText = ""
			AppUtilities.FileSizeBytes = 0
			AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
			' Stopping here keeps Rows(0) below from being read on an empty result.
			If AppUtilities.FileSizeBytes <= 0 Then
				MsgBox(AppUtilities.Messages(1546) & "" & UCase(AppUtilities.Labels(4)) & "" & AppUtilities.Messages(1547) & "" & AppUtilities.Messages(1548) & "" & AppUtilities.Messages(1549) & "", MsgBoxStyle.Exclamation, "")
				Exit Sub
			End If

			Num_caratteristici = CInt(AppUtilities.FileSizeBytes)
			ReDim ZS(Math.Max(50, Num_caratteristici)), YC(Math.Max(50, Num_caratteristici)), Y(Math.Max(50, Num_caratteristici)), Dim3D_db(Math.Max(300, Num_caratteristici))
			' The arrays hold indices 0 to at least 50 and are filled from 1, so every item fits.
			For K = 1 To 50
				YC(K) = 0
				Y(K) = 0
				ZS(K) = ""
			Next

			''---------------------------------------------------------------------- READ DATA IN TABLE
			MyData = New SqlClient.SqlDataAdapter(AppUtilities.CommandText, AppUtilities.Connection)
			dt = New DataTable
			MyData.Fill(dt)

			' The first row's column 2 is the reference value; it is kept as a string and
			' converted with CDbl at each use.
			AppUtilities.OutputPath = CStr(dt.Rows(0).Item(2))

			'----------------------------------------------------------------------------- COMPUTE SIZE (diam)
			For I = 1 To Num_caratteristici
				ZS(I) = UCase(dt.Rows(I - 1).Item(1))
				' Radius = ref * (ref / own value), so a larger value gives a smaller radius: with
				' ref 10 and a row value of 20 the radius is 10 * (10 / 20) = 5.
				YC(I) = CDbl(AppUtilities.OutputPath) * (CDbl(AppUtilities.OutputPath) / dt.Rows(I - 1).Item(2))
				If I = 1 Then YC(I) = CDbl(AppUtilities.OutputPath)
			Next

			' Despite their names these end up holding the largest absolute X and Y; they start
			' very negative so the first non-zero value always replaces them.
			minx = -999999 : miny = -999999
			popo = 1

			For Z_index = 1 To Num_caratteristici
				' The radius is saved in di because YC is overwritten with the cosine part before
				' the sine part is computed.
				di = YC(popo)

				' Math.Cos and Math.Sin take radians, so item n sits at an angle of n*18 degrees
				' converted to radians.
				YC(popo) = YC(popo) * Math.Cos(Z_index * 18 * Math.PI / 180)
				Y(popo) = di * Math.Sin(Z_index * 18 * Math.PI / 180)

				If YC(popo) <> 0 Then
					If Math.Abs(YC(popo)) > minx Then minx = Math.Abs(YC(popo))
				End If
				If Math.Abs(Y(popo)) <> 0 Then
					If Math.Abs(Y(popo)) > miny Then miny = Math.Abs(Y(popo))
				End If
				' Exact zeros are replaced with a small offset after the maxima are taken, so they
				' never affect normalization.
				If YC(popo) = 0 Then YC(popo) = 0.03
				If Y(popo) = 0 Then Y(popo) = 0.03
				' The aspect scaling comes after minx is measured, so normalized X spans ±(h/w)
				' rather than ±1.
				YC(popo) = YC(popo) * (h_out / w_out)
				popo = popo + 1
			Next

			'----------------------------------------------------------------------------- NORMALIZE
			For Z_index = 1 To Num_caratteristici
				' Both sign branches amount to dividing by the positive maximum, so each value
				' keeps its sign: with miny 8, a Y of -4 becomes -0.5.
				If YC(Z_index) <> 0 Then
					If YC(Z_index) > 0 Then YC(Z_index) = YC(Z_index) / minx
					If YC(Z_index) < 0 Then YC(Z_index) = (Math.Abs(YC(Z_index)) / Math.Abs(minx)) * -1
				End If
				If Y(Z_index) <> 0 Then
					If Y(Z_index) > 0 Then Y(Z_index) = Y(Z_index) / miny
					If Y(Z_index) < 0 Then Y(Z_index) = (Math.Abs(Y(Z_index)) / Math.Abs(miny)) * -1
				End If
			Next

			'------------------------------------------------------------------------------------ Space For Plot
			CustomMenuChart.PeFunction.Reinitialize()
			' The chart is cleared and reset before new data is passed, so nothing from an earlier
			' plot remains.
			CustomMenuChart.PeFunction.ReinitializeResetImage()
			CustomMenuChart.PeFunction.Reset()

			'--------------------------------------------------------------------------- PASS DATA TO FUNCTION
			CT = 1
			Max_X = Num_caratteristici
			SS = ""
			AppUtilities.ApplyStyleSetting(CustomMenuChart)
			' Max_X tells the helper how many items of ZS, YC, Y and Dim3D_db to use, starting
			' from index 1.
			ChartHelpers.PassBubbleData(CustomMenuChart, ZS, YC, Y, Dim3D_db, Max_X, CT, SS)

			' Only the exact label text "2014" adds the " - CD" suffix to the title.
			If CStr(AppUtilities.Labels(17)) = "2014" Then
				CustomMenuChart.PeString.MainTitle = UCase(AppUtilities.Labels(4)) & " - CD"
			Else
				CustomMenuChart.PeString.MainTitle = UCase(AppUtilities.Labels(4))
			End If

			'-----------------------------------------------------------------------------
			If CStr(AppUtilities.Labels(62)) <> "" Then
				CustomMenuChart.PeString.SubTitle = "Subtitle: " & CStr(AppUtilities.Labels(62)) & " Items"
			Else
				CustomMenuChart.PeString.SubTitle = "Subtitle: " & AppUtilities.Messages(218) & " Items"
			End If
			CustomMenuChart.PeFont.SubTitle.Font = "Microsoft Sans Serif"
			CustomMenuChart.PeFont.MainTitle.Font = "Microsoft Sans Serif"
			CustomMenuChart.PeFont.SizeTitleCntl = 0.8

			CustomMenuChart.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
			CustomMenuChart.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax

			' Fixed axes at ±1.2 leave a margin around the normalized points and keep the scale
			' the same between loads.
			CustomMenuChart.PeGrid.Configure.ManualMaxX = 1.2
			CustomMenuChart.PeGrid.Configure.ManualMinX = -1.2
			CustomMenuChart.PeGrid.Configure.ManualMaxY = 1.2
			CustomMenuChart.PeGrid.Configure.ManualMinY = -1.2
			CustomMenuChart.PeGrid.Option.ShowRYAxis = 5
			CustomMenuChart.PeGrid.Option.ShowTXAxis = 5
			CustomMenuChart.PePlot.Option.BubbleSize = 2
			CustomMenuChart.PeFont.FontSize = 0

			CustomMenuChart.PeColor.BitmapGradientMode = True
			CustomMenuChart.PeColor.QuickStyle = 3
			CustomMenuChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 224)

			CustomMenuChart.PeAnnotation.Show = True
			CustomMenuChart.PeFont.GraphAnnotationTextSize = 110
			CustomMenuChart.PeAnnotation.InFront = True
			CustomMenuChart.PeUserInterface.Menu.AnnotationControl = True

			perf = 0
			' Each item takes four annotation slots and one more follows the loop, so indices run
			' 0 to 4N, inside the 5N bound of zs1.
			Num_piecesss = Num_caratteristici * 5
			ReDim zs1(Num_piecesss)
			' Per item: a blue marker, a bold black text label with the name, a red marker, all at
			' the point, then a red annotation of type 184 at the origin.
			For l = 1 To Num_caratteristici

				zs1(perf) = ""
				CustomMenuChart.PeAnnotation.Graph.X(perf) = YC(l)
				CustomMenuChart.PeAnnotation.Graph.Y(perf) = Y(l)
				CustomMenuChart.PeAnnotation.Graph.Type(perf) = 5
				CustomMenuChart.PeAnnotation.Graph.Color(perf) = Color.FromArgb(100, 0, 0, 255)
				CustomMenuChart.PeAnnotation.Graph.InFront(perf) = 1
				perf = perf + 1

				zs1(perf) = ZS(l)
				CustomMenuChart.PeAnnotation.Graph.X(perf) = YC(l)
				CustomMenuChart.PeAnnotation.Graph.Y(perf) = Y(l)
				CustomMenuChart.PeAnnotation.Graph.Type(perf) = 37
				CustomMenuChart.PeAnnotation.Graph.Color(perf) = Color.FromArgb(255, 0, 0, 0)
				CustomMenuChart.PeAnnotation.Graph.Text(perf) = ZS(l)
				CustomMenuChart.PeAnnotation.Graph.InFront(perf) = 2
				CustomMenuChart.PeAnnotation.Graph.FontSize(perf) = 0.9
				CustomMenuChart.PeAnnotation.Graph.Bold(perf) = True
				perf = perf + 1

				zs1(perf) = ""
				CustomMenuChart.PeAnnotation.Graph.X(perf) = YC(l)
				CustomMenuChart.PeAnnotation.Graph.Y(perf) = Y(l)
				CustomMenuChart.PeAnnotation.Graph.Type(perf) = 42
				CustomMenuChart.PeAnnotation.Graph.Color(perf) = Color.FromArgb(200, 255, 0, 0)
				CustomMenuChart.PeAnnotation.Graph.Text(perf) = ""
				CustomMenuChart.PeAnnotation.Graph.InFront(perf) = 1
				perf = perf + 1

				zs1(perf) = ""
				CustomMenuChart.PeAnnotation.Graph.X(perf) = 0
				CustomMenuChart.PeAnnotation.Graph.Y(perf) = 0
				CustomMenuChart.PeAnnotation.Graph.Type(perf) = 184
				CustomMenuChart.PeAnnotation.Graph.Color(perf) = Color.FromArgb(200, 255, 0, 0)
				CustomMenuChart.PeAnnotation.Graph.Text(perf) = ""
				CustomMenuChart.PeAnnotation.Graph.InFront(perf) = 1
				CustomMenuChart.PePlot.Option.GraphDataLabels = False
				perf = perf + 1
			Next l

			' The last slot, index 4N, puts the uppercase main label at the centre of the circle.
			zs1(perf) = ""
			CustomMenuChart.PeAnnotation.Graph.X(perf) = 0
			CustomMenuChart.PeAnnotation.Graph.Y(perf) = 0
			CustomMenuChart.PeAnnotation.Graph.Type(perf) = 37
			CustomMenuChart.PeAnnotation.Graph.Color(perf) = Color.FromArgb(255, 0, 0, 255)
			CustomMenuChart.PeAnnotation.Graph.Text(perf) = UCase(AppUtilities.Labels(4))
			CustomMenuChart.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)
			CustomMenuChart.PeAnnotation.Graph.FontSize(perf) = 1.3
			CustomMenuChart.PeAnnotation.Graph.InFront(perf) = 2

			CustomMenuChart.PeConfigure.BorderTypes = 2
			CustomMenuChart.PeColor.Text = Color.FromArgb(255, 0, 0, 0)

			CustomMenuChart.PeUserInterface.HotSpot.GraphAnnotation = True
			CustomMenuChart.PeAnnotation.Graph.Moveable = True
			CustomMenuChart.PeUserInterface.HotSpot.Data = True

			CustomMenuChart.PeGrid.Option.AxisFormatX = False
			CustomMenuChart.PeUserInterface.Menu.ShowTableAnnotations = 0
			CustomMenuChart.PeUserInterface.Allow.UserInterface = 1
			CustomMenuChart.PeUserInterface.Allow.Popup = True
			CustomMenuChart.PeUserInterface.Menu.DataShadow = 0
			CustomMenuChart.PeUserInterface.Menu.DataPrecision = 0
			CustomMenuChart.PeUserInterface.Menu.IncludeDataLabels = 0
			CustomMenuChart.PeUserInterface.Menu.MarkDataPoints = 0
			CustomMenuChart.PeUserInterface.Menu.ShowLegend = 0
			CustomMenuChart.PeUserInterface.Menu.GridLine = 0
			CustomMenuChart.PeUserInterface.Menu.PlotMethod = 0
			' This later assignment overrides the True set above, so it is the value left in
			' effect.
			CustomMenuChart.PeUserInterface.Menu.AnnotationControl = False

			CustomMenuChart.PeColor.Desk = Color.FromArgb(255, 255, 255, 204)
			CustomMenuChart.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 204)
			CustomMenuChart.PeUserInterface.Cursor.PromptTracking = False

			CustomMenuChart.PeGrid.Option.ShowXAxis = 5
			CustomMenuChart.PeGrid.Option.ShowYAxis = 5

			CustomMenuChart.PePlot.Method = SGraphPlottingMethod.Point

			' The other buttons are hidden while this view is shown.
			FirstButton.Visible = False
			SecondButton.Visible = False
			ExportButton.Visible = False

			CustomMenuChart.Refresh()

			PepcoChart.Visible = False
			TitledChart.Visible = False

			' The chart is made visible only after Refresh, once all data and annotations are set.
			CustomMenuChart.Visible = True
		End If

	End Sub

	''' <summary>
	''' Exports TitledChart, the chart that LoadAndPlotData hides, not CustomMenuChart.
	''' </summary>
	Private Sub ExportChart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FourthButton.Click
		TitledChart.PeFunction.Dialog.Export()
	End Sub

End Class

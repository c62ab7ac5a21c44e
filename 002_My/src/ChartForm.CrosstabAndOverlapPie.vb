' Builds two charts on the form from database query results. BuildComparisonChart queries the two
' chosen columns and runs a command that orders them by their row counts. It then loads a crosstab
' table and turns each row into shares of that row's positive total. The result is drawn on
' TitledChart as stacked percentage bars, or a message is shown and the form closes if the table
' is too large. BuildPieChart counts a project's documents and reads three counts from the first
' result row. It splits them into four slices on PepcoChart: each side alone, the overlap, and the
' remainder.
Imports Gigasoft.ProEssentials.Enums

Partial Public NotInheritable Class ChartForm
	Inherits Form

	Private Sub BuildComparisonChart()
		FirstButton.Visible = False
		SecondButton.Visible = False
		ExportButton.Visible = False

		Dim TEXT1 As String, TEXT2 As String
		Dim KS As Integer, K As Integer, K1 As Integer, K2 As Integer, G As Integer, I As Integer
		Dim mytrim As Integer
		Dim NPRW As Integer, NCLM As Integer
		Dim Ris2() As Long
		Dim Ris As Single
		Dim TEMP1 As String

		TEXT1 = AppUtilities.ColumnNames(0)

		AppUtilities.CommandText = EnvironmentProbe.dgh(-353931404) + TEXT1 + EnvironmentProbe.dgh(-353966530) + TEXT1 + EnvironmentProbe.dgh(-354117844)
		Dim DT1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

		TEXT2 = AppUtilities.ColumnNames(1)

		AppUtilities.CommandText = EnvironmentProbe.dgh(-353931404) + TEXT2 + EnvironmentProbe.dgh(-353966530) + TEXT2 + EnvironmentProbe.dgh(-354117844)
		Dim DT2 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

		' The table with fewer or equal rows decides the order: TEXT1 goes in the first slot of
		' the command unless DT2 has more rows, in which case the two names swap places. On a tie
		' TEXT1 stays first.
		If DT2.Rows.Count <= DT1.Rows.Count Then
			AppUtilities.CommandText = EnvironmentProbe.dgh(-354197687) + TEXT1 + EnvironmentProbe.dgh(-354280388) + TEXT2 + EnvironmentProbe.dgh(-354279470) + TEXT2 + EnvironmentProbe.dgh(-354279426) + TEXT1 + EnvironmentProbe.dgh(-354279616) + TEXT2 + EnvironmentProbe.dgh(-354279586) + TEXT1 + EnvironmentProbe.dgh(-354279616) + TEXT2 + EnvironmentProbe.dgh(-353951807)
			mytrim = Len(TEXT2)
		Else
			AppUtilities.CommandText = EnvironmentProbe.dgh(-354197687) + TEXT2 + EnvironmentProbe.dgh(-354280388) + TEXT1 + EnvironmentProbe.dgh(-354279470) + TEXT1 + EnvironmentProbe.dgh(-354279426) + TEXT2 + EnvironmentProbe.dgh(-354279616) + TEXT1 + EnvironmentProbe.dgh(-354279586) + TEXT2 + EnvironmentProbe.dgh(-354279616) + TEXT1 + EnvironmentProbe.dgh(-353951807)
			mytrim = Len(TEXT1)
		End If

		AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

		' After this call FooterText is used as the query text for the crosstab, so the call must
		' come first.
		AppUtilities.LoadColumnValues(AppUtilities.FooterText, Nothing)
		Dim DT7 As DataTable = AppUtilities.FillDataTable(AppUtilities.FooterText)

		' Column 0 holds the row label and is skipped. Convert.ToString returns an empty string
		' for DBNull, so null cells from column 1 on also become 0, not just empty strings.
		For K = 0 To DT7.Rows.Count - 1
			For KS = 1 To DT7.Columns.Count - 1
				If Convert.ToString(DT7.Rows(K)(KS)) = String.Empty Then
					DT7.Rows(K)(KS) = 0
				End If
			Next
		Next

		AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068779))

		NPRW = DT7.Rows.Count
		NCLM = DT7.Columns.Count

		'num max riferimenti inseribili 30
		If NPRW < 31 And NCLM <= 20 Then

			' Ris2 is indexed 1..NPRW to match the 1-based row loop, and index 0 is unused. ReDim
			' zero-fills it, so each row total starts at 0.
			ReDim Ris2(NPRW)
			For I = 1 To NPRW
				' Only positive cells add to the row total. For a row with cells 3, 1 and 0 the
				' total is 4.
				For G = 1 To NCLM - 1
					If Not IsDBNull(DT7.Rows(I - 1)(G)) Then
						If DT7.Rows(I - 1)(G) > 0 Then
							Ris2(I) = Ris2(I) + DT7.Rows(I - 1)(G)
						End If
					End If
				Next
			Next

			TitledChart.Visible = False
			PepcoChart.Visible = False
			CustomMenuChart.Visible = False

			TitledChart.PeFunction.Reinitialize()
			TitledChart.PeFunction.ReinitializeResetImage()
			TitledChart.PeFunction.Reset()

			' There is one subset per data column and one point per crosstab row, and Y is
			' addressed as (subset, point).
			TitledChart.PeData.Subsets = NCLM - 1
			TitledChart.PeData.Points = NPRW

			For K2 = 1 To NCLM - 1
				For K1 = 1 To NPRW
					mytrim = Len(DT7.Rows(K1 - 1)(0))
					TitledChart.PeString.PointLabels(K1 - 1) = DT7.Rows(K1 - 1)(0)
					If Not IsDBNull(DT7.Rows(K1 - 1)(K2)) Then
						' Each cell becomes its share of the row total. With the total of 4 above,
						' the cells plot as 0.75, 0.25 and 0. A row whose total is 0 plots 0
						' instead of dividing by zero.
						If Ris2(K1) <> 0 Then
							Ris = DT7.Rows(K1 - 1)(K2) / Ris2(K1)
						Else
							Ris = 0
						End If
						TitledChart.PeData.Y(K2 - 1, K1 - 1) = Ris
					End If
				Next
			Next

			For K = 1 To NCLM - 1
				' Subset labels come from the crosstab's column names, skipping column 0.
				TitledChart.PeString.SubsetLabels(K - 1) = DT7.Columns.Item(K).ColumnName
			Next K

			ChartHelpers.ApplyChartDefaults(TitledChart)
			TitledChart.PeFunction.Reinitialize()

			TitledChart.PePlot.Method = GraphPlottingMethod.BarStackedPercent
			' Colours are assigned to subset slots 0 through 15 only.
			TitledChart.PeColor.SubsetColors(0) = Color.FromArgb(255, 255, 0, 0)
			TitledChart.PeColor.SubsetColors(1) = Color.FromArgb(255, 0, 255, 0)
			TitledChart.PeColor.SubsetColors(2) = Color.FromArgb(255, 255, 255, 0)
			TitledChart.PeColor.SubsetColors(3) = Color.FromArgb(255, 0, 0, 255)
			TitledChart.PeColor.SubsetColors(4) = Color.FromArgb(255, 255, 0, 255)
			TitledChart.PeColor.SubsetColors(5) = Color.FromArgb(255, 0, 255, 255)
			TitledChart.PeColor.SubsetColors(6) = Color.FromArgb(255, 192, 192, 192)
			TitledChart.PeColor.SubsetColors(7) = Color.FromArgb(255, 148, 0, 0)
			TitledChart.PeColor.SubsetColors(8) = Color.FromArgb(255, 0, 148, 0)
			TitledChart.PeColor.SubsetColors(9) = Color.FromArgb(255, 148, 148, 0)
			TitledChart.PeColor.SubsetColors(10) = Color.FromArgb(255, 0, 148, 148)
			TitledChart.PeColor.SubsetColors(11) = Color.FromArgb(255, 0, 122, 122)
			TitledChart.PeColor.SubsetColors(12) = Color.FromArgb(255, 0, 100, 0)
			TitledChart.PeColor.SubsetColors(13) = Color.FromArgb(255, 139, 0, 139)
			TitledChart.PeColor.SubsetColors(14) = Color.FromArgb(255, 75, 0, 130)
			TitledChart.PeColor.SubsetColors(15) = Color.FromArgb(255, 255, 215, 0)

			TitledChart.PeLegend.Style = LegendStyle.OneLine
			TitledChart.PeLegend.Location = LegendLocation.Top
			TitledChart.PeConfigure.ImageAdjustBottom = 50


			TitledChart.PeString.XAxisLabel = "%"
			TitledChart.PeString.YAxisLabel = "%"

			TitledChart.PeColor.QuickStyle = QuickStyle.LightNoBorder
			TitledChart.PeGrid.LineControl = GridLineControl.None

			TitledChart.PeUserInterface.Cursor.PromptTracking = False
			TitledChart.PeGrid.InFront = False

			' The image is rebuilt here so that the graph rectangle read next reflects the
			' settings above.
			TitledChart.PeFunction.ReinitializeResetImage()

			Dim Rect As System.Drawing.Rectangle
			Dim ImpT As Short, SinT As Short, DesT As Short, BasT As Short
			Rect = TitledChart.PeFunction.GetRectGraph
			ImpT = CType(Rect.Top, Short)
			SinT = CType(Rect.Left, Short)
			DesT = CType(Rect.Right, Short)
			BasT = CType(Rect.Bottom, Short)

			' The annotation table is placed 150 units left of the graph's right edge and 25 below
			' its top.
			TitledChart.PeAnnotation.Table.X = DesT - 150
			TitledChart.PeAnnotation.Table.Y = ImpT + 25

			' The title joins the two column names with a separator string.
			TitledChart.PeString.MainTitle = TEXT1 + EnvironmentProbe.dgh(-354060952) + TEXT2

			TitledChart.PePlot.Option.GradientBars = 8
			TitledChart.PePlot.DataShadows = DataShadows.ThreeDimensional

			TitledChart.PeFont.MainTitle.Font = "Times New Roman"
			TitledChart.PeFont.SizeTitleCntl = 0.8
			TitledChart.PeFont.MainTitle.Bold = True

			TitledChart.PeUserInterface.Dialog.PlotCustomization = True
			TitledChart.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
			TitledChart.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
			TitledChart.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
			TitledChart.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide

			PepcoChart.Visible = False
			CustomMenuChart.Visible = False
			TitledChart.Visible = True
		Else
			' The message includes the second column name in upper case and the row count. Str
			' puts a leading space before a positive number.
			TEMP1 = AppUtilities.Messages(647) + UCase(TEXT2) + AppUtilities.Messages(146) + Str(NPRW) + EnvironmentProbe.dgh(-353931665) + AppUtilities.Messages(527)
			MsgBox(TEMP1)
			Me.Close()
		End If

	End Sub


	''' <summary>
	''' Its mode's load (RefreshView) and the second button build this chart, running both queries.
	''' </summary>
	Private Sub BuildPieChart()
		ExportButton.Visible = False
		Dim K As Integer
		Dim K2 As Integer
		Dim m As Integer
		Dim Ris2() As Single
		Dim Titolo(10) As String

		' Both buttons are shown even if the query below returns no rows, in which case nothing
		' else changes.
		FirstButton.Visible = True
		SecondButton.Visible = True

		PepcoChart.PeFunction.Reinitialize()
		PepcoChart.PeFunction.ReinitializeResetImage()
		PepcoChart.PeFunction.Reset()

		Dim [CASE] As String = Trim(AppUtilities.Labels(10))

		' Doubling single quotes keeps the project name inside the SQL string literal. The same
		' escaping is used for the second query.
		AppUtilities.CommandText = "SELECT COUNT(*) FROM Documento WHERE PROGETTO='" + Replace([CASE], "'", "''") + "'"
		' FileSizeBytes is shared state on AppUtilities that receives the count. It is cleared
		' before the read, and its value becomes TOT, the denominator for every slice.
		AppUtilities.FileSizeBytes = 0
		AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
		Dim TOT As Integer = CInt(AppUtilities.FileSizeBytes)

		AppUtilities.CommandText = "SELECT " + AppUtilities.Labels(5) + "," + AppUtilities.Labels(6) + " FROM Documento WHERE PROGETTO='" + Replace([CASE], "'", "''") + "'"
		Dim DT1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

		If DT1.Rows.Count = 0 Then
		Else

			m = 3
			PepcoChart.PeData.Subsets = 0
			PepcoChart.PeData.Points = m + 1

			ReDim Ris2(m + 1)

			K2 = 0
			' Columns 1 through 3 of the first row are read. If any column or value is missing or
			' cannot convert, the exception text is shown and the method returns without drawing.
			Try
				For K = 1 To m
					Titolo(K) = DT1.Columns(K).Caption
					Ris2(K) = DT1.Rows(0)(K)
				Next

			Catch ex As Exception
				MessageBox.Show(ex.Message)
				Return
			End Try

			' The third count is the overlap, and it is removed from both sides. With TOT=100 and
			' counts 40, 30 and 10, the sides become 30 and 20.
			Ris2(1) = Ris2(1) - Ris2(3)
			Ris2(2) = Ris2(2) - Ris2(3)

			For K = 1 To m
				' K2 adds each raw count before it is divided, so the remainder slot gets what is
				' left. In the example, K2=60, giving fractions 0.3, 0.2, 0.1 and
				' (100-60)/100=0.4.
				K2 = K2 + Ris2(K)
				Ris2(K) = Ris2(K) / TOT
			Next
			Ris2(m + 1) = (TOT - K2) / TOT

			' The labels are ordered so the overlap label, the two captions joined, sits between
			' the two single-side labels.
			PepcoChart.PeString.PointLabels(0) = Titolo(1)
			PepcoChart.PeString.PointLabels(1) = Titolo(1) + Titolo(2)
			PepcoChart.PeString.PointLabels(2) = Titolo(2)
			PepcoChart.PeString.PointLabels(3) = UCase(AppUtilities.Messages(1401))

			' The X slots follow the label order, not the Ris2 order: side one, then overlap, then
			' side two, then remainder.
			PepcoChart.PeData.X(0, 0) = Ris2(1)
			PepcoChart.PeData.X(0, 1) = Ris2(3)
			PepcoChart.PeData.X(0, 2) = Ris2(2)
			PepcoChart.PeData.X(0, 3) = Ris2(4)

			TitledChart.Visible = False
			PepcoChart.Visible = False

			TitledChart.Visible = False
			CustomMenuChart.Visible = False
			PepcoChart.Visible = True
			PepcoChart.PeData.Y(0, 3) = 1

			PepcoChart.PeColor.SubsetColors(0) = Color.FromArgb(180, 255, 0, 0)
			PepcoChart.PeColor.SubsetColors(1) = Color.FromArgb(180, 0, 255, 0)
			PepcoChart.PeColor.SubsetColors(2) = Color.FromArgb(180, 0, 0, 255)
			PepcoChart.PeColor.SubsetColors(3) = Color.FromArgb(180, 255, 255, 255)
			PepcoChart.PeString.MainTitle = UCase([CASE])
			PepcoChart.PeFonts.MainTitle.Font = "Times New Roman"
			PepcoChart.PeString.SubTitle = "          " + UCase(AppUtilities.Messages(1396)) + "                                 "
			PepcoChart.PeFonts.SubTitle.Font = "Times New Roman"
			PepcoChart.PeUserInterface.Allow.FocalRect = False

			PepcoChart.PeData.Precision = DataPrecision.OneDecimal
			PepcoChart.PePlot.DataShadows = DataShadows.ThreeDimensional
			PepcoChart.PePlot.Show3DShadow = False
			PepcoChart.PeUserInterface.AutoExplode = AutoExplode.AllSubsets
			PepcoChart.PeConfigure.PrepareImages = True
			PepcoChart.PeConfigure.CacheBmp = True
			PepcoChart.PeFonts.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Medium
			PepcoChart.PeFonts.Fixed = True
			PepcoChart.PeColor.BitmapGradientMode = True
			PepcoChart.PeColor.QuickStyle = QuickStyle.LightNoBorder
			PepcoChart.PeString.TextShadows = TextShadows.AllText
			PepcoChart.PeFonts.MainTitle.Bold = True
			PepcoChart.PeFonts.SubTitle.Bold = True
			PepcoChart.PeFonts.Label.Bold = True
			PepcoChart.PeFonts.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Medium

			' The DPI, render engine and anti-alias settings take effect at the image rebuild on
			' the next lines.
			PepcoChart.PeSpecial.DpiX = 600
			PepcoChart.PeSpecial.DpiY = 600
			PepcoChart.PeConfigure.RenderEngine = RenderEngine.GDIPlus
			PepcoChart.PeConfigure.AntiAliasText = True
			PepcoChart.PeConfigure.AntiAliasGraphics = True
			PepcoChart.PeFunction.ReinitializeResetImage()
			' These colour settings come after the rebuild at 282. They are applied by the final
			' Reinitialize and ReinitializeResetImage calls further down.
			PepcoChart.PeColor.BitmapGradientMode = False
			PepcoChart.PeColor.QuickStyle = QuickStyle.LightNoBorder
			PepcoChart.PeColor.Desk = Color.FromArgb(255, 102, 153, 255) '"#6699FF")
			PepcoChart.PeColor.GraphBackground = Color.FromArgb(255, 102, 153, 255) '"#6699FF")
			PepcoChart.PeColor.GraphForeground = Color.FromArgb(255, 255, 255, 255)
			PepcoChart.PeColor.Text = Color.FromArgb(255, 255, 255, 255)
			' The form background uses the same 102,153,255 blue as the chart's desk and graph
			' background.
			Me.BackColor = ColorTranslator.FromOle(RGB(102, 153, 255))
			PepcoChart.PeFonts.SizeTitleCntl = 0.8
			' This later assignment replaces the Medium font size set twice above.
			PepcoChart.PeFonts.FontSize = 0
			PepcoChart.PeUserInterface.Dialog.ExportTypeDef = ExportTypeDef.WMF
			PepcoChart.PeConfigure.ImageAdjustLeft = 100
			PepcoChart.PeConfigure.ImageAdjustRight = 100
			PepcoChart.PeConfigure.ImageAdjustBottom = 100

			Cursor.Current = Cursors.Default
			TitledChart.Visible = False
			CustomMenuChart.Visible = False
			' This last rebuild applies all settings made since the previous one, before the chart
			' is made visible.
			PepcoChart.PeFunction.Reinitialize()
			PepcoChart.PeFunction.ReinitializeResetImage()
			PepcoChart.Visible = True
			Me.Text = UCase(Trim(AppUtilities.Messages(34)))

		End If

	End Sub

End Class

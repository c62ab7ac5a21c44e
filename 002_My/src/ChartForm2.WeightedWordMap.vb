' RenderChart turns one query result into a labelled point chart on the Pesgo graph sheet. It
' checks the two axis choices in the combo boxes against AppUtilities.ZoomLevel. It then picks
' query texts from the table-existence, IsLocked and IsDirty flags and copies two chosen columns
' into x and y arrays and a label column into z. Next it computes a weight per point against a
' total row count. The arrays go to ChartHelpers.LoadPointSeries, and then one annotation per
' point, the titles, the menus and the plotting method are set. Every query goes through the
' shared AppUtilities.CommandText, so each branch must set it before FillDataTable or CountRows
' reads it.
Imports Gigasoft.ProEssentials
Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm2
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Hides the other chart controls and shows only the graph sheet, then rebuilds the sheet from
	''' scratch on each call; state carried between calls lives in _isInitialized and the
	''' AppUtilities flags.
	''' </summary>
	Public Sub RenderChart()
		'=======================================================================================================
		GetPrintButton().Visible = False
		GetDataGridView1().Visible = False
		'=======================================================================================================
		Dim go As Short
		Dim j2 As Short
		Dim id, n_total, i As Integer
		Dim plot_mode As Short
		Dim n_points As Integer
		Dim plot_key As String
		Dim add As Integer
		Dim xy_label, menu_text, menu_text_2 As String
		Dim orie As Short
		Dim rectab, wordlist_right As DataTable
		Dim j, nargu_left As Integer
		Dim wordlist_weighted As DataTable
		Dim R_Color, G_Color, V_Color As Short
		Dim ok As Boolean
		Dim idpassword As String = EnvironmentProbe.GetText(-354110357)
		ok = AppUtilities.TableExists(idpassword)
		If ok Then go = 1

		GetComboBox4().Enabled = True
		GetPrintButton().Visible = False
		GetGraphControl().Visible = False
		GetPepcoControl().Visible = False
		GetGraphSheet().Visible = True
		GetChartControl().Visible = False
		'-----------------------------------------------------------------------------------------------------
		Statistics.Initialize()
		'-----------------------------------------------------------------------------------------------------
		Dim tmax As Integer = AppUtilities.ZoomLevel
		' Val returns 0 for text that does not start with a number, so blank or non-numeric text
		' fails the lower bound; with ZoomLevel 10, "12" is rejected and "10" is accepted.
		If Val(Trim(GetComboBox7().Text)) < 1 Or Val(Trim(GetComboBox7().Text)) > tmax Then
			MsgBox(AppUtilities.Messages(835))
			GetComboBox7().Focus()
			FileClose(2) : Exit Sub
		End If
		If Val(Trim(GetYComboBox().Text)) < 1 Or Val(Trim(GetYComboBox().Text)) > tmax Then
			MsgBox(AppUtilities.Messages(919))
			GetYComboBox().Focus()
			FileClose(2) : Exit Sub
		End If
		'-----------------------------------------------------------------------------------------------------
		Dim x_axis(300) As Double
		Dim y_axis(300) As Double
		Dim z_axis(300) As String
		Dim rfr_original(300) As Double
		' orie is 1 when that table exists; it chooses between the paired query texts below and is
		' rechecked later.
		orie = 0
		idpassword = EnvironmentProbe.GetText(-354041154)
		If AppUtilities.TableExists(idpassword) Then orie = 1
		'------------------------------------------------------------------------------------------------------
		AppUtilities.CommandText = EnvironmentProbe.GetText(-354395000)
		AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
		If AppUtilities.IsLocked Then
			If orie <> 1 Then
				If GetReferenceTypeComboBox().Text = AppUtilities.Messages(1223) Then
					AppUtilities.CommandText = EnvironmentProbe.GetText(-354395019)
				Else
					AppUtilities.CommandText = EnvironmentProbe.GetText(-354394127)
				End If
			Else
				If GetReferenceTypeComboBox().Text = AppUtilities.Messages(1223) Then
					AppUtilities.CommandText = EnvironmentProbe.GetText(-354394251)
				Else
					AppUtilities.CommandText = EnvironmentProbe.GetText(-354394251)
				End If
			End If
		Else
			If orie <> 1 Then
				If GetReferenceTypeComboBox().Text = AppUtilities.Messages(1223) Then
					AppUtilities.CommandText = EnvironmentProbe.GetText(-354394442)
				Else
					AppUtilities.CommandText = EnvironmentProbe.GetText(-354401855)
				End If
			Else
				If GetReferenceTypeComboBox().Text = AppUtilities.Messages(1223) Then
					AppUtilities.CommandText = EnvironmentProbe.GetText(-354401964)
				Else
					AppUtilities.CommandText = EnvironmentProbe.GetText(-354401964)
				End If
			End If
		End If
		rectab = AppUtilities.FillDataTable(AppUtilities.CommandText)
		' n_points holds the row count here and is raised by one before it goes to the chart
		' helper.
		n_points = rectab.Rows.Count
		'------------------------------------------------------------------------------------------------------
		j2 = 0
		' j2 marks whether the table named by _filePaths(1) exists. When it does not, CommandText
		' is left as the point query, so wordlist_right holds the same rows as rectab.
		If AppUtilities.TableExists(_filePaths(1)) Then j2 = 1
		If j2 = 1 Then
			If Not AppUtilities.IsDirty Then
				AppUtilities.CommandText = EnvironmentProbe.GetText(-354394938)
			Else
				AppUtilities.CommandText = EnvironmentProbe.GetText(-354402137)
			End If
		End If
		wordlist_right = AppUtilities.FillDataTable(AppUtilities.CommandText)
		If j2 = 1 Then
			' If column 1 of the word list does not carry the expected name, RunConditionalUpdate
			' is run on that table and j2 is cleared, so no labels are replaced in the loop below.
			If wordlist_right.Columns(1).ColumnName <> EnvironmentProbe.GetText(-354025640) Then
				AppUtilities.RunConditionalUpdate(_filePaths(1))
				j2 = 0
			End If
		End If
		'------------------------------------------------------------------------------------------------------
		For _rowIndex = 0 To rectab.Rows.Count - 1
			' The column read is one past the selection, so selection 1 reads column 2 and
			' selection 3 reads column 4.
			x_axis(_rowIndex + 1) = CDbl(rectab.Rows(_rowIndex)(CInt(1 + Val(Trim(GetComboBox7().Text)))))
			y_axis(_rowIndex + 1) = CDbl(rectab.Rows(_rowIndex)(CInt(1 + Val(Trim(GetYComboBox().Text)))))
			z_axis(_rowIndex + 1) = CStr(rectab.Rows(_rowIndex)(EnvironmentProbe.GetText(-354015495)))
			' Labels that start with the three-character prefix are swapped for column 1 of
			' wordlist_right. When the orie table exists, the row comes from the label's last two
			' characters read as a 1-based number, so a label ending "07" takes row 6. Otherwise
			' it takes the same row position.
			If j2 = 1 And Strings.Left(CStr(rectab.Rows(_rowIndex)(EnvironmentProbe.GetText(-354015495))), 3) = EnvironmentProbe.GetText(-354026533) Then
				idpassword = EnvironmentProbe.GetText(-354041154)
				If AppUtilities.TableExists(idpassword) Then
					z_axis(_rowIndex + 1) = CStr(wordlist_right.Rows(CInt(Val(Strings.Right(z_axis(_rowIndex + 1), 2)) - 1))(1))
				Else
					z_axis(_rowIndex + 1) = CStr(wordlist_right.Rows(_rowIndex)(1))
				End If
			End If
			' Exact zeros become 0.001 so that no point sits at exactly zero on either axis.
			If x_axis(_rowIndex + 1) = 0 Then x_axis(_rowIndex + 1) = 0.001
			If y_axis(_rowIndex + 1) = 0 Then y_axis(_rowIndex + 1) = 0.001
		Next
		'------------------------------------------------------------------------------------------------------
		id = _rowIndex  'number of points extracted
		'------------------------------------------------------------------------------------------------------
		j2 = 0
		' Checks the table's existence again, because j2 may have been cleared above after
		' RunConditionalUpdate ran.
		If AppUtilities.TableExists(_filePaths(1)) Then j2 = 1
		'------------------------------------------------------------------------------------------------------
		nargu_left = 0
		' Without the table, each point whose label has the prefix is flagged with 1 in
		' rfr_original at its own position and counted in nargu_left.
		If j2 <> 1 Then
			For j = 1 To rectab.Rows.Count
				rfr_original(j) = 0
				If Strings.Left(z_axis(j), 3) = EnvironmentProbe.GetText(-354026533) Then
					nargu_left += 1
					rfr_original(j) = 1
				End If
			Next
		Else
			' With the table, orie is refreshed and the word query is picked by IsDirty and orie.
			orie = 0
			idpassword = EnvironmentProbe.GetText(-354041154)
			If AppUtilities.TableExists(idpassword) Then orie = 1
			If Not AppUtilities.IsDirty Then
				If orie = 1 Then
					AppUtilities.CommandText = EnvironmentProbe.GetText(-354402185)
				Else
					AppUtilities.CommandText = EnvironmentProbe.GetText(-354388513)
				End If
			Else
				If orie = 1 Then
					AppUtilities.CommandText = EnvironmentProbe.GetText(-354401312)
				Else
					AppUtilities.CommandText = EnvironmentProbe.GetText(-354390717)
				End If
			End If
			Dim word_table As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
			' Each word row is compared with every label from 1 to AppUtilities.FileIndex. A match
			' flags rfr_original at the word row's position (j + 1), not at the label's position.
			' Several matching labels count several times in nargu_left.
			For j = 0 To word_table.Rows.Count - 1
				For _rowIndex = 1 To AppUtilities.FileIndex
					If z_axis(_rowIndex) = word_table.Rows(j)(1) Then
						nargu_left += 1
						rfr_original(j + 1) = 1
					End If
				Next
			Next
			word_table.Dispose()
		End If
		'------------------------------------------------------------------------------------------------------
		wordlist_right.Dispose()
		rectab.Dispose()
		'------------------------------------------------------------------------------------------------------
		If Not AppUtilities.IsDirty Then
			If orie = 1 Then
				AppUtilities.CommandText = EnvironmentProbe.GetText(-354401441) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354401631)
			Else
				AppUtilities.CommandText = EnvironmentProbe.GetText(-354037662)
			End If
			' FileSizeBytes is zeroed and passed to CountRows, and its value after the call
			' becomes n_total.
			AppUtilities.FileSizeBytes = 0
			AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
			n_total = CInt(AppUtilities.FileSizeBytes)
			If orie = 1 Then
				AppUtilities.CommandText = EnvironmentProbe.GetText(-354386287) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354386253) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354386338) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354401671) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354400883) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354386389) & Trim(Str(AppUtilities.FileIndex))
			Else
				AppUtilities.CommandText = EnvironmentProbe.GetText(-354386287) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354386253) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354386338) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354386313) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354386389) & Trim(Str(AppUtilities.FileIndex))
			End If
		Else
			If orie = 1 Then
				AppUtilities.CommandText = EnvironmentProbe.GetText(-354400902) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354401196)
			Else
				AppUtilities.CommandText = EnvironmentProbe.GetText(-354401240)
			End If
			AppUtilities.FileSizeBytes = 0
			AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
			n_total = CInt(AppUtilities.FileSizeBytes)
			If orie = 1 Then
				AppUtilities.CommandText = EnvironmentProbe.GetText(-354342013) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354390659) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354386338) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354400276) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354400481) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354400522) & Trim(Str(AppUtilities.FileIndex))
			Else
				AppUtilities.CommandText = EnvironmentProbe.GetText(-354342013) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354390659) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354386338) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354390758) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.GetText(-354400522) & Trim(Str(AppUtilities.FileIndex))
			End If
		End If
		'---------------------------------------------------------------------------------------------------------
		wordlist_weighted = AppUtilities.FillDataTable(AppUtilities.CommandText)
		' When the data is not dirty, every weighted row overwrites the entry at its position with
		' column 1 over n_total; for example 25 / 500 gives 0.05. When it is dirty, only entries
		' flagged 1 above get a weight and the rest stay 0. The / operator gives a Double, so an
		' n_total of 0 yields infinity or NaN rather than an error.
		If Not AppUtilities.IsDirty Then
			For i = 0 To wordlist_weighted.Rows.Count - 1
				rfr_original(i + 1) = CDbl(wordlist_weighted.Rows(i)(1) / n_total)
			Next
		Else
			For i = 0 To wordlist_weighted.Rows.Count - 1
				If rfr_original(i + 1) = 1 Then
					rfr_original(i + 1) = CDbl(wordlist_weighted.Rows(i)(1) / n_total)
				End If
			Next
		End If
		wordlist_weighted.Dispose()
		'------------------------------------------------------------------------------------------------------
		GetGraphSheet().PeFunction.Reinitialize()
		GetGraphSheet().PeFunction.ReinitializeResetImage()
		GetGraphSheet().PeFunction.Reset()
		plot_mode = 1
		plot_key = EnvironmentProbe.GetText(-354343054)
		GetGraphSheet().PeAnnotation.Show = False
		' The count passed on is one more than the number of rows, the same as the highest filled
		' array index plus one.
		n_points = n_points + 1
		' The sheet goes to each helper as Object and is written back with SetGraphSheet
		' afterwards, so the form keeps whatever sheet the helper left in the variable.
		Dim graph_object As Object = GetGraphSheet()
		AppUtilities.ApplyStyleSetting(graph_object)
		SetGraphSheet(CType(graph_object, Pesgo))
		graph_object = GetGraphSheet()
		ChartHelpers.LoadPointSeries(graph_object, z_axis, x_axis, y_axis, rfr_original, n_points, plot_mode, plot_key)
		SetGraphSheet(CType(graph_object, Pesgo))
		' Rnd with a negative argument followed by Randomize with a fixed seed resets Visual
		' Basic's generator, so Rnd-based values drawn after this repeat on every render.
		Rnd(-1)
		Randomize(0)
		GetGraphSheet().PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
		GetGraphSheet().PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
		GetGraphSheet().PeGrid.Configure.ManualScaleControlZ = ManualScaleControl.MinMax
		GetGraphSheet().PeGrid.LineControl = GridLineControl.Both
		'------------------------------------------------------------------------------------------------------
		GetPrintButton().Visible = False
		GetChartControl().Visible = False
		GetGraphControl().Visible = False
		GetPepcoControl().Visible = False
		GetGraphSheet().Visible = True
		'------------------------------------------------------------------------------------------------------
		GetGraphSheet().PeString.MainTitle = GetReferenceTypeComboBox().Text
		GetGraphSheet().PeString.SubTitle = EnvironmentProbe.GetText(-354067317) & AppUtilities.Messages(218) & EnvironmentProbe.GetText(-354033111)
		GetGraphSheet().PeFont.SubTitle.Font = EnvironmentProbe.GetText(-354030512)
		GetGraphSheet().PeFont.MainTitle.Font = EnvironmentProbe.GetText(-354030512)
		GetGraphSheet().PeFont.SizeTitleCntl = 1
		' This subtitle is built from both axis numbers and the AppUtilities.SearchTerms entry at
		' each index. CDbl needs the combo text to be a whole number, while Val above accepts text
		' that merely starts with one.
		GetGraphSheet().PeString.SubTitle = EnvironmentProbe.GetText(-354039756) & Str(CDbl(GetComboBox7().Text)) & EnvironmentProbe.GetText(-354044420) & String.Format(EnvironmentProbe.GetText(-354044539), AppUtilities.SearchTerms(CInt(CDbl(GetComboBox7().Text)))) & EnvironmentProbe.GetText(-354044524) & Str(CDbl(GetYComboBox().Text)) & EnvironmentProbe.GetText(-354044420) & String.Format(EnvironmentProbe.GetText(-354044539), AppUtilities.SearchTerms(CInt(CDbl(GetYComboBox().Text)))) & EnvironmentProbe.GetText(-354044511)
		'------------------------------------------------------------------------------------------------------
		add = 0
		' The loop runs from 1 to n_points - 1, one pass per row. Annotation and point-colour slot
		' add is always the row number minus one, so row 1 fills slot 0.
		For _rowIndex = 1 To n_points - 1
			ChartHelpers.PickUniqueRandomValues(n_points, R_Color, G_Color, V_Color)
			GetGraphSheet().PeColor.PointColors(0, add) = Color.FromArgb(255, R_Color, G_Color, V_Color)
			GetGraphSheet().PeAnnotation.Graph.X(add) = x_axis(_rowIndex)
			GetGraphSheet().PeAnnotation.Graph.Y(add) = y_axis(_rowIndex)
			GetGraphSheet().PeAnnotation.Graph.Type(add) = 37
			GetGraphSheet().PeAnnotation.Graph.Text(add) = z_axis(_rowIndex)
			GetGraphSheet().PeAnnotation.Graph.InFront(add) = CType(2, AnnotationInFront)
			GetGraphSheet().PeFont.GraphAnnotationTextSize = 100
			GetGraphSheet().PeAnnotation.Graph.Bold(add) = True
			GetGraphSheet().PeAnnotation.Show = True
			add = add + 1
		Next
		'------------------------------------------------------------------------------------------------------
		GetGraphSheet().PePlot.Option.GraphDataLabels = False
		GetGraphSheet().PeAnnotation.Graph.Moveable = True
		GetGraphSheet().PeUserInterface.HotSpot.Data = False
		GetGraphSheet().PeUserInterface.HotSpot.GraphAnnotation = True
		GetGraphSheet().PeFont.FontSize = FontSize.Medium
		GetGraphSheet().PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)
		xy_label = Trim(GetComboBox7().Text) & EnvironmentProbe.GetText(-354044428) & Trim(GetYComboBox().Text)
		GetGraphSheet().PeUserInterface.Cursor.PromptTracking = False
		GetGraphSheet().PeUserInterface.Menu.DataShadow = MenuControl.Hide
		GetGraphSheet().PeUserInterface.Menu.DataPrecision = MenuControl.Hide
		GetGraphSheet().PeUserInterface.Menu.IncludeDataLabels = MenuControl.Hide
		GetGraphSheet().PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
		GetGraphSheet().PeUserInterface.Menu.ShowLegend = MenuControl.Hide
		GetGraphSheet().PeUserInterface.Menu.PlotMethod = MenuControl.Hide
		GetGraphSheet().PePlot.Allow.Bubble = True
		'------------------------------------------------------------------------------------------------------
		menu_text = AppUtilities.Messages(1445) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(205) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(174)
		GetGraphSheet().PeUserInterface.Menu.CustomMenuText(0) = menu_text
		If GetReferenceTypeComboBox().Text <> AppUtilities.Messages(1247) Then
			menu_text = EnvironmentProbe.GetText(-354049027) & AppUtilities.Messages(953) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(744)
			GetGraphSheet().PeUserInterface.Menu.CustomMenuText(1) = menu_text
			menu_text_2 = AppUtilities.Messages(1444) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(953) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(744)
			GetGraphSheet().PeUserInterface.Menu.CustomMenuText(2) = menu_text_2
			GetGraphSheet().PePlot.Method = CType(7, SGraphPlottingMethod)
		Else
			GetGraphSheet().PePlot.Method = SGraphPlottingMethod.Point
		End If
		' Both entries of custom menu 1 are set when the X selection is at or past the Y
		' selection, when Y is at ZoomLevel, or when n_points is 50 or more. Because n_points
		' already includes the added one, 49 rows are enough.
		If Val(Trim(GetComboBox7().Text)) >= Val(Trim(GetYComboBox().Text)) Or CDbl(GetYComboBox().Text) = AppUtilities.ZoomLevel Or n_points >= 50 Then
			GetGraphSheet().PeUserInterface.Menu.CustomMenu(1, 1) = CType(1, Gigasoft.ProEssentials.Enums.CustomMenu)
			GetGraphSheet().PeUserInterface.Menu.CustomMenu(1, 2) = CType(1, Gigasoft.ProEssentials.Enums.CustomMenu)
		End If
		' This check comes after the method choice above, so a matching Labels(7) forces the point
		' method whatever was chosen.
		If AppUtilities.Labels(7) = EnvironmentProbe.GetText(-354030486) Then
			GetGraphSheet().PePlot.Method = SGraphPlottingMethod.Point
		End If
		'------------------------------------------------------------------------------------------------------
		GetGraphSheet().PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
		' The desk is set to opaque white first; when animation is on, the graph background also
		' turns white and a drop-shadow border is added.
		If AppUtilities.IsAnimated Then
			GetGraphSheet().PeColor.Desk = Color.White
			GetGraphSheet().PeColor.GraphBackground = Color.White
			GetGraphSheet().PeConfigure.BorderTypes = TABorder.DropShadow
		End If
		GetGraphSheet().Refresh()
		GetGraphSheet().Visible = True
		GetChartControl().Visible = False
		'------------------------------------------------------------------------------------------------------
		If GetReferenceTypeComboBox().Text = AppUtilities.Messages(1223) And n_points > 20 Then
			If Not _isInitialized Then
				_isInitialized = True
				InitializeChartExtras()
			End If
		End If
	End Sub

End Class

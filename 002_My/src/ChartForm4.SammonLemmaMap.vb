' Builds a labelled two-dimensional point chart of terms. It recomputes the coordinates only when
' AppUtilities.Labels(62) is empty, and otherwise reuses the table saved by an earlier call. On
' recomputation it loads a numeric matrix, turns each row into a vector and runs ChartOptions for
' StepSize iterations. It then rejects the result if any coordinate's text matches a decoded
' marker, or else bulk-copies the points with their labels into a stored table. The drawing part
' always reads that stored table back, plots the rows before the first marker row, sizes each
' annotation from a frequency column and fixes the axis ranges around the data. It ends by
' building a legend table, and when Labels(62) holds a particular value and the form is visible it
' hands that table to Statistics.ShowFilteredDocuments and clears Labels(62), so the next call
' recomputes.
Imports System.Math
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend NotInheritable Class ChartForm4
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The class fields _chartValues, _chartOptions, _chartBaseValues, _rowCount, _firstMarkerRow,
	''' _pointCount2, _chartTitle and _graphStatus are all overwritten on every call.
	''' </summary>
	Private Sub BuildChart(ByVal sender As Object, ByVal e As System.EventArgs)

		Dim value_MinY As Single
		Dim value_MaxY As Single
		Dim value_MinZ As Double
		Dim value_MaxZ As Double

		Dim strStato As String

		Dim dt_MDS As DataTable

		Dim dt_lemmi As DataTable, dt_dati As DataTable
		Dim r As DataRow

		Dim valore_orizzontale() As Double
		Dim valore_verticale() As Double
		Dim nomi_etichette() As String
		Dim dimensioni_etichette() As Double

		Dim i As Integer

		Dim cluster_number_tmp As Short
		Dim Graph_style As String

		Dim value_maxX As Single
		Dim value_minX As Single

		Dim row_raw_data As Double
		Dim ann_id As Integer
		Dim ann_scale As Double

		Dim max_count As Double
		Dim min_count As Double

		Dim freq_table As DataTable

		Dim n_Rows As Integer
		Dim n_Cols As Integer

		Dim map_excel As String

		Dim acceso_lista_documenti As Boolean

		' An empty Labels(62) selects the full recomputation; any other value skips to the drawing
		' code below, which reads whatever points were stored last. The defaults are written
		' before the settings dialog opens, so the values left after it closes are the ones
		' ChartOptions and the iteration loop read.
		If AppUtilities.Labels(62) = String.Empty Then
			AppUtilities.IsStopped = True
			AppUtilities.StartValue = 10
			AppUtilities.EndValue = 10
			AppUtilities.StepSize = 500

			If AppUtilities.IsLoggedIn = True Then
				' LastErrorCode is cleared first so a stale value cannot cause the early return;
				' when the dialog leaves 3, IsStopped is restored and nothing is computed, stored
				' or drawn.
				AppUtilities.LastErrorCode = 0
				My.Forms.SettingsDialog2.ShowDialog()
				My.Forms.SettingsDialog2.Close()
				If AppUtilities.LastErrorCode = 3 Then
					AppUtilities.IsStopped = False
					AppUtilities.LastErrorCode = 0
					Exit Sub
				End If
			End If

			AppUtilities.IsStopped = False

			Cursor.Current = Cursors.WaitCursor

			'filtra i lemmi con frequenza >= T.O.
			strStato = EnvironmentProbe.DecodeString(-354041672)
			' Either query must return numeric cells in every column from calcoli onward, because
			' they are assigned straight into a Double matrix.
			If Not AppUtilities.TableExists(strStato) Then
				AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354051980)
			Else
				AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354051073)
			End If
			dt_lemmi = AppUtilities.FillDataTable(AppUtilities.CommandText)

			' Both values are upper bounds for the matrix, not sizes.
			n_Rows = dt_lemmi.Rows.Count - 1
			n_Cols = dt_lemmi.Columns.Count - 4

			' calcoli is the first data column copied. With 10 columns: collapsed gives calcoli 3
			' and n_Cols 6, so matrix columns 0 to 6 receive source columns 3 to 9; otherwise
			' calcoli 2 and n_Cols 7, so columns 0 to 7 receive source columns 2 to 9.
			Dim calcoli As Short = 0
			If AppUtilities.IsCollapsed Then
				calcoli = 3
			Else
				calcoli = 2
				n_Cols = n_Cols + 1
			End If

			Dim m_tmp(n_Rows, n_Cols) As Double

			For _rowIndex = 0 To dt_lemmi.Rows.Count - 1
				For _columnIndex = calcoli To dt_lemmi.Columns.Count - 1
					m_tmp(_rowIndex, _columnIndex - calcoli) = dt_lemmi.Rows(_rowIndex).Item(_columnIndex)
				Next
			Next

			Dim elenco_arrays As New List(Of Double())

			_rowIndex = 0
			' Each matrix row becomes its own vector of GetLength(1) elements, of which indices 0
			' to n_Cols-1 are copied from the matrix.
			While _rowIndex < m_tmp.GetLength(0)
				Dim array_tmp(m_tmp.GetLength(1) - 1) As Double
				Dim colNum As Integer = 0
				While colNum < n_Cols
					array_tmp(colNum) = m_tmp(_rowIndex, colNum)
					Math.Max(Threading.Interlocked.Increment(colNum), colNum - 1)
				End While
				elenco_arrays.Add(array_tmp)
				Math.Max(Threading.Interlocked.Increment(_rowIndex), _rowIndex - 1)
			End While

			' One vector per source row, in query order; this order is what later pairs each
			' output point with a row of dt_dati.
			ReDim _chartValues(elenco_arrays.Count - 1)
			For i = 0 To elenco_arrays.Count - 1
				_chartValues(i) = elenco_arrays(i)
			Next

			value_MaxZ = AppUtilities.StartValue
			value_MinZ = AppUtilities.EndValue

			' StartValue is passed as the first argument and EndValue as the third.
			_chartOptions = New ChartOptions(value_MaxZ, 2, value_MinZ)

			_chartOptions.Coordinates(_chartValues)

			' The result is read only after StepSize calls to Iterate; a StepSize of zero or less
			' reads the coordinates with no iterations.
			For i = 0 To AppUtilities.StepSize - 1
				_chartOptions.Iterate()
			Next

			_chartBaseValues = _chartOptions.Coordinates()

			' Only coordinates 0 and 1 of each point are checked, as text produced by Str and
			' Trim. One match anywhere is enough to reject the whole result.
			Dim mettiCondizione As Boolean = False
			Dim check_cen As String = Nothing
			For _rowIndex = 0 To _chartBaseValues.Length - 1
				check_cen = Nothing
				check_cen = Trim(Str(_chartBaseValues(_rowIndex)(0)))
				If check_cen = EnvironmentProbe.DecodeString(-354051328) Then
					mettiCondizione = True
				End If
				If mettiCondizione = False Then
					check_cen = Trim(Str(_chartBaseValues(_rowIndex)(1)))
					If check_cen = EnvironmentProbe.DecodeString(-354051328) Then
						mettiCondizione = True
					End If
				End If
			Next

			' The return happens before any database write, so the previously stored points stay
			' in place.
			If mettiCondizione = True Then
				MsgBox(EnvironmentProbe.DecodeString(-354051318), MsgBoxStyle.OkOnly, Nothing)
				Exit Sub
			End If

			' RunConditionalUpdate gets the same decoded name that the bulk copy later targets. It
			' and the following non-query run before the new rows are built.
			strStato = EnvironmentProbe.DecodeString(-354051278)
			Call AppUtilities.RunConditionalUpdate(strStato)

			AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354051379)
			AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

			' The four columns are, in order, a constant tag, the converted label and the two
			' coordinates; the drawing code below reads the stored table by position 0 to 3.
			dt_MDS = New DataTable
			dt_MDS.Columns.Add(EnvironmentProbe.DecodeString(-354028207))
			dt_MDS.Columns.Add(EnvironmentProbe.DecodeString(-354029726))
			dt_MDS.Columns.Add(EnvironmentProbe.DecodeString(-354051408))
			dt_MDS.Columns.Add(EnvironmentProbe.DecodeString(-354051515))

			' creazione DataTable che riassume la MDS
			AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354051510)
			dt_dati = AppUtilities.FillDataTable(AppUtilities.CommandText)

			For _rowIndex = 0 To _chartBaseValues.Length - 1

				'Create a datarow and it will have the same schema as the datatable
				r = dt_MDS.NewRow

				r(EnvironmentProbe.DecodeString(-354028207)) = EnvironmentProbe.DecodeString(-354027036)

				' Point n is paired with row n of dt_dati, so that query must return at least as
				' many rows as there are points, in the same order as dt_lemmi.
				Dim sourceRow As DataRow = dt_dati.Rows(_rowIndex)
				Dim lateArguments As Object() = {sourceRow(0)}
				Dim copyBack As Boolean() = {True}
				' The conversion is a late-bound call into the Strings module, with the function
				' named by a decoded string. The copy-back flag writes any ByRef change to the
				' argument into column 0 of the source row.
				Dim converted As Object = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.DecodeString(-354037125), lateArguments, Nothing, Nothing, copyBack)
				If copyBack(0) Then
					sourceRow(0) = lateArguments(0)
				End If
				r(EnvironmentProbe.DecodeString(-354029726)) = converted

				r(EnvironmentProbe.DecodeString(-354051408)) = _chartBaseValues(_rowIndex)(0)
				r(EnvironmentProbe.DecodeString(-354051515)) = _chartBaseValues(_rowIndex)(1)

				'Add the newly created datarow to the datatable
				dt_MDS.Rows.Add(r)

			Next

			' salva i dati della MDS
			AppUtilities.BulkCopyValue(dt_MDS, EnvironmentProbe.DecodeString(-354051278))
		End If

		' Upper bound 300 means 301 slots per array.
		valore_orizzontale = New Double(300) {}
		valore_verticale = New Double(300) {}
		nomi_etichette = New String(300) {}
		dimensioni_etichette = New Double(300) {}

		AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354051577)
		dt_MDS = AppUtilities.FillDataTable(AppUtilities.CommandText)

		_rowCount = dt_MDS.Rows.Count
		If _rowCount > UBound(valore_orizzontale) Then
			ReDim Preserve valore_orizzontale(_rowCount)
			ReDim Preserve valore_verticale(_rowCount)
			ReDim Preserve nomi_etichette(_rowCount)
			ReDim Preserve dimensioni_etichette(_rowCount)
		End If

		'--['][num_parola][x][y]
		_firstMarkerRow = 0
		' Rows are stored from index 1, so index 0 of the four arrays is never filled. The bounds
		' start at 300 and grow to the row count of the stored table when it is larger.
		For _rowIndex = 1 To _rowCount
			' recupera le due coordinate
			nomi_etichette(_rowIndex) = dt_MDS.Rows(_rowIndex - 1)(1)
			valore_orizzontale(_rowIndex) = dt_MDS.Rows(_rowIndex - 1)(2)
			valore_verticale(_rowIndex) = dt_MDS.Rows(_rowIndex - 1)(3)

			' se le coordinate sono zero (lemmi discordanti nella nuvola) le sostituisce con 0.001
			If valore_orizzontale(_rowIndex) = 0 Then
				valore_orizzontale(_rowIndex) = 0.001
			End If
			If valore_verticale(_rowIndex) = 0 Then
				valore_verticale(_rowIndex) = 0.001
			End If

			' cerca la prima parola chiave in
			' modo da annotarla
			If _firstMarkerRow = 0 And (dt_MDS.Rows(_rowIndex - 1)(0) = EnvironmentProbe.DecodeString(-354028188)) Then
				_firstMarkerRow = _rowIndex
			End If

		Next

		cluster_number_tmp = 1

		'_firstMarkerRow > 1 = c'e` almeno un residuo
		If _firstMarkerRow > 1 Then
			_pointCount2 = _firstMarkerRow - 1
		Else
			_pointCount2 = _rowCount
		End If

		_chartTitle = EnvironmentProbe.DecodeString(-354044992)

		ChartControl.PeUserInterface.Dialog.Modal = False
		' clear existing grid data
		ChartControl.PeFunction.Reinitialize()
		ChartControl.PeFunction.ReinitializeResetImage()
		ChartControl.PeFunction.Reset()

		AppUtilities.ApplyStyleSetting(ChartControl)

		' load the new data points
		_graphStatus = ChartHelpers.PlotLabeledPoints(ChartControl, nomi_etichette, valore_orizzontale, valore_verticale, dimensioni_etichette, _pointCount2, cluster_number_tmp, _chartTitle)

		ChartControl.PeGrid.Configure.ManualScaleControlX = Gigasoft.ProEssentials.Enums.ManualScaleControl.MinMax
		ChartControl.PeGrid.Configure.ManualScaleControlY = Gigasoft.ProEssentials.Enums.ManualScaleControl.MinMax

		AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354051577)
		dt_MDS = AppUtilities.FillDataTable(AppUtilities.CommandText)
		' The extremes start at zero, so the axis ranges always include zero. Example: x values
		' from 0.2 to 0.8 give limits of -0.05 and 0.85 after the 0.05 padding. The raw stored
		' values are used here, not the 0.001 substitutes.
		For _rowIndex = 0 To dt_MDS.Rows.Count - 1
			If dt_MDS.Rows(_rowIndex).Item(2) > value_maxX Then
				value_maxX = dt_MDS.Rows(_rowIndex).Item(2)
			End If
			If dt_MDS.Rows(_rowIndex).Item(2) < value_minX Then
				value_minX = dt_MDS.Rows(_rowIndex).Item(2)
			End If

			If dt_MDS.Rows(_rowIndex).Item(3) > value_MaxY Then
				value_MaxY = dt_MDS.Rows(_rowIndex).Item(3)
			End If
			If dt_MDS.Rows(_rowIndex).Item(3) < value_MinY Then
				value_MinY = dt_MDS.Rows(_rowIndex).Item(3)
			End If
		Next
		dt_MDS.Dispose()

		ChartControl.PeGrid.Configure.ManualMaxX = value_maxX + 0.05
		ChartControl.PeGrid.Configure.ManualMinX = value_minX - 0.05
		ChartControl.PeGrid.Configure.ManualMaxY = value_MaxY + 0.05
		ChartControl.PeGrid.Configure.ManualMinY = value_MinY - 0.05

		strStato = EnvironmentProbe.DecodeString(-354044975)
		Call AppUtilities.RunConditionalUpdate(strStato)

		AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354045156)
		AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

		AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354045334)
		freq_table = AppUtilities.FillDataTable(AppUtilities.CommandText)

		' The sentinels are replaced by the first real value. Sizes are stored from index 1 so
		' that they line up with the label and coordinate arrays.
		max_count = -99999
		min_count = 99999
		If freq_table.Rows.Count > UBound(dimensioni_etichette) Then
			ReDim Preserve dimensioni_etichette(freq_table.Rows.Count)
		End If
		For _rowIndex = 0 To freq_table.Rows.Count - 1
			dimensioni_etichette(_rowIndex + 1) = freq_table.Rows(_rowIndex).Item(1)

			row_raw_data = dimensioni_etichette(_rowIndex + 1)

			min_count = Min(min_count, row_raw_data)
			max_count = Max(max_count, row_raw_data)
		Next

		strStato = EnvironmentProbe.DecodeString(-354044975)
		Call AppUtilities.RunConditionalUpdate(strStato)
		ann_id = 0
		' Annotation ids start at 0 while the point arrays start at 1, so annotation k shows point
		' k+1.
		For _rowIndex = 1 To _pointCount2
			' visualizza etichette parole chiave
			ChartControl.PeAnnotation.Graph.X(ann_id) = valore_orizzontale(_rowIndex)
			ChartControl.PeAnnotation.Graph.Y(ann_id) = valore_verticale(_rowIndex)
			ChartControl.PeAnnotation.Graph.Type(ann_id) = 37
			ChartControl.PeAnnotation.Graph.Text(ann_id) = nomi_etichette(_rowIndex).ToUpper
			If max_count <> min_count Then
				' The frequency is mapped linearly onto font sizes from 0.9 to 3.0. Example: min
				' 2, max 12 and a count of 7 give (5/10)*2.1+0.9 = 1.95. When every count is
				' equal, the fixed size 0.9 avoids dividing by zero.
				ann_scale = ((dimensioni_etichette(_rowIndex) - min_count) / (max_count - min_count) * 2.1) + 0.9
			Else
				ann_scale = 0.9
			End If
			ChartControl.PeAnnotation.Graph.InFront(ann_id) = CType(2, Gigasoft.ProEssentials.Enums.AnnotationInFront)
			ChartControl.PeAnnotation.Graph.FontSize(ann_id) = ann_scale
			ChartControl.PeAnnotation.Graph.Bold(ann_id) = True
			ChartControl.PeAnnotation.Show = True
			ann_id = ann_id + 1
		Next

		ChartControl.PePlot.Option.GraphDataLabels = False

		' These settings turn on some right-click menus
		ChartControl.PeUserInterface.Menu.AnnotationControl = True
		ChartControl.PeUserInterface.HotSpot.Data = True
		ChartControl.PeUserInterface.HotSpot.GraphAnnotation = True
		ChartControl.PeAnnotation.Graph.BackColor = Color.FromArgb(200, 255, 255, 255)
		ChartControl.PeAnnotation.Graph.Moveable = True

		ChartControl.PeString.MainTitle = EnvironmentProbe.DecodeString(-354039569)
		ChartControl.PeString.SubTitle = EnvironmentProbe.DecodeString(-354051531)
		ChartControl.PeFont.SubTitle.Font = EnvironmentProbe.DecodeString(-354030512)
		ChartControl.PeFont.SubTitle.Bold = False
		' set FontSize to medium to make room for title text
		ChartControl.PeFont.FontSize = Gigasoft.ProEssentials.Enums.FontSize.Medium
		ChartControl.PeFont.MainTitle.Font = EnvironmentProbe.DecodeString(-354030512)
		ChartControl.PeFont.MainTitle.Bold = False
		ChartControl.PeUserInterface.Cursor.PromptTracking = False

		ChartControl.PeUserInterface.Menu.DataShadow = Gigasoft.ProEssentials.Enums.MenuControl.Hide
		ChartControl.PeUserInterface.Menu.DataPrecision = Gigasoft.ProEssentials.Enums.MenuControl.Hide
		ChartControl.PeUserInterface.Menu.IncludeDataLabels = Gigasoft.ProEssentials.Enums.MenuControl.Hide
		ChartControl.PeUserInterface.Menu.MarkDataPoints = Gigasoft.ProEssentials.Enums.MenuControl.Hide
		ChartControl.PeUserInterface.Menu.ShowLegend = Gigasoft.ProEssentials.Enums.MenuControl.Hide
		ChartControl.PeUserInterface.Menu.PlotMethod = Gigasoft.ProEssentials.Enums.MenuControl.Hide

		ChartControl.PeColor.QuickStyle = Gigasoft.ProEssentials.Enums.QuickStyle.MediumInset

		ChartControl.PeColor.Desk = Color.FromArgb(255, 255, 255, 204)
		ChartControl.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 204)
		ChartControl.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 0)

		' These settings define the Font Face
		ChartControl.PeFont.Label.Font = EnvironmentProbe.DecodeString(-354029936)
		ChartControl.PePlot.Option.GraphDataLabels = False

		' These settings turn on some right-click menus
		ChartControl.PeUserInterface.Menu.AnnotationControl = True

		' Later assignments override earlier ones, so QuickStyle ends as LightShadow and the desk
		' and graph background end up white.
		ChartControl.PeColor.QuickStyle = Gigasoft.ProEssentials.Enums.QuickStyle.DarkLine
		ChartControl.PeColor.QuickStyle = Gigasoft.ProEssentials.Enums.QuickStyle.LightShadow

		InfoControl1.Visible = False
		InfoControl2.Visible = False

		ChartControl.PeColor.Desk = Color.White
		ChartControl.PeColor.GraphBackground = Color.White

		ChartControl.PeConfigure.BorderTypes = Gigasoft.ProEssentials.Enums.TABorder.NoBorder

		ChartControl.Visible = True
		ChartControl.Refresh()
		' After drawing, saving is enabled, the compute item is disabled and the parameter
		' controls are hidden or disabled.
		SaveChartItem.Enabled = True
		ComputeItem.Enabled = False

		OptionItem1.Visible = False
		OptionItem2.Visible = False

		ParametersControl.Enabled = False

		' The menu text is whatever Graph_style holds after this call.
		Call Statistics.GetGraphStyleText(Graph_style)
		ChartControl.PeUserInterface.Menu.CustomMenuText(0) = Graph_style

		ChartControl.Refresh()

		' salvare la legenda
		map_excel = EnvironmentProbe.DecodeString(-354029576)

		' The legend has one row per stored point, including rows after the marker that are not
		' annotated. The last column is always 1.
		Dim dt_MDS_excel As New DataTable
		dt_MDS_excel.Columns.Add(EnvironmentProbe.DecodeString(-354029687))
		dt_MDS_excel.Columns.Add(EnvironmentProbe.DecodeString(-354029677))
		dt_MDS_excel.Columns.Add(EnvironmentProbe.DecodeString(-354029659))
		dt_MDS_excel.Columns.Add(EnvironmentProbe.DecodeString(-354029656))
		dt_MDS_excel.Columns.Add(EnvironmentProbe.DecodeString(-354029636))

		AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354044667)
		Dim dt_grandezza_testo As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
		Dim r_excel As DataRow

		For _rowIndex = 1 To _rowCount
			'Create a datarow and it will have the same schema as the datatable
			r_excel = dt_MDS_excel.NewRow

			r_excel(EnvironmentProbe.DecodeString(-354029687)) = valore_orizzontale(_rowIndex)
			r_excel(EnvironmentProbe.DecodeString(-354029677)) = valore_verticale(_rowIndex)
			' The text size comes from row n-1 of a separate query, so that query must return at
			' least _rowCount rows in the same order as the stored points.
			r_excel(EnvironmentProbe.DecodeString(-354029659)) = dt_grandezza_testo.Rows(_rowIndex - 1).Item(2)
			r_excel(EnvironmentProbe.DecodeString(-354029656)) = nomi_etichette(_rowIndex)
			r_excel(EnvironmentProbe.DecodeString(-354029636)) = 1
			'Add the newly created datarow to the datatable
			dt_MDS_excel.Rows.Add(r_excel)
		Next

		' LastError is set to a message built around the upper-cased domain name.
		AppUtilities.LastError = EnvironmentProbe.DecodeString(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.DecodeString(-354050664)
		' The filtered document list is shown only when the form is visible and Labels(62) holds
		' the decoded value. Clearing Labels(62) afterwards makes the next call recompute the
		' coordinates.
		acceso_lista_documenti = (Me.Visible) And (AppUtilities.Labels(62) = EnvironmentProbe.DecodeString(-354039647))
		If acceso_lista_documenti Then
			Statistics.ShowFilteredDocuments(dt_MDS_excel, map_excel)
			AppUtilities.Labels(62) = String.Empty
		End If

	End Sub

End Class

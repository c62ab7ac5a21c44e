' Runs the form's main correspondence-analysis flow and handles its grid, combo and menu events.
' RunMainFlow picks and runs a setup command based on which output tables exist and on the Y-axis
' choice, then shows a modal dialog. Afterwards it checks that the word-position analysis matched
' the reference rows, can restart itself, and finally redraws the chart. The handlers pass data to
' modal forms through shared AppUtilities fields such as Labels, StateCounts, IncludeTotals,
' ColumnNames and SearchTerms. These are set before a dialog opens and, in several handlers,
' cleared after it closes. Several handlers return at once unless AppUtilities.IsTrialMode is
' True.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend NotInheritable Class MainForm9
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Works in three stages: choose and run a setup command and record the choice in
    ''' AppUtilities.IsEnabled; show MainFlowDialog; then check the analysis result and finish up.
    ''' When the user asks to retry, the method calls itself and the calling instance then leaves
    ''' with Exit Sub, so only the innermost call that gets past the checks reaches the chart
    ''' refresh at the end.
    ''' </summary>
    Private Sub RunMainFlow()

        ' Used as a 0/1 flag for each table-existence check and each match search below; it is
        ' reset to 0 before every reuse.
        Dim found As Short = 0
        Dim tableName As String
        Dim answer As Short
        Dim originalTable As DataTable, originalRefs As DataTable
        Dim normalizedTable As DataTable, normalizedRefs As DataTable

        tableName = "OUTPUT\NORMALIZZATO\NORMALIZZATO"
        If AppUtilities.TableExists(tableName) Then
            found = 1
        End If

        ' Both IsLocked branches follow the same decision tree and differ only in which command
        ' text they send: if the normalized table is missing, a command runs at once; if it
        ' exists, a command runs only when the macro point list also exists.
        If AppUtilities.IsLocked = True Then '  6 WINDOWS SI/NO
            If found <> 1 Then
                ' Messages(1149) and Messages(667) both count as the normalized selection, which
                ' sets IsEnabled True; any other Y-axis text sets it False, and the final stage of
                ' this method reads this value.
                If YAxisCombo.Text = AppUtilities.Messages(1149) Or YAxisCombo.Text = AppUtilities.Messages(667) Then
                    AppUtilities.CommandText = "NOMEFILE NORMALIZZATO"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.IsEnabled = True
                Else
                    AppUtilities.CommandText = "NOMEFILE"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.IsEnabled = False
                End If

            Else '  6 WINDOWS
                found = 0
                tableName = "OUTPUT\SPOGLI\ELENCO_PUNTI_MACRO"
                If AppUtilities.TableExists(tableName) = True Then found = 1
                ' If the macro point list table is absent, no command runs here and IsEnabled
                ' keeps whatever value it had before this call.
                If found = 1 Then

                    tableName = "OUTPUT\NORMALIZZATO\NORMALIZZATO"
                    ' The normalized table gets its conditional update before the command is sent.
                    AppUtilities.RunConditionalUpdate(tableName)

                    If YAxisCombo.Text = AppUtilities.Messages(1149) Or YAxisCombo.Text = AppUtilities.Messages(667) Then
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353934076)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.IsEnabled = True
                    Else
                        AppUtilities.CommandText = "NOMEFILE"
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.IsEnabled = False
                    End If

                End If
            End If '  fine controllo se elenco punti_macro
        Else
            ' Same choices as the locked branch above, but the command texts come from
            ' EnvironmentProbe.dgh.
            If found <> 1 Then
                If YAxisCombo.Text = AppUtilities.Messages(1149) Or YAxisCombo.Text = AppUtilities.Messages(667) Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353980374)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.IsEnabled = True
                Else
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-353979462)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.IsEnabled = False
                End If

            Else '  ripristino layout 6 WINDOWS
                found = 0
                tableName = "OUTPUT\SPOGLI\ELENCO_PUNTI_MACRO"
                If AppUtilities.TableExists(tableName) = True Then found = 1
                If found = 1 Then
                    tableName = "OUTPUT\NORMALIZZATO\NORMALIZZATO"
                    AppUtilities.RunConditionalUpdate(tableName)

                    If YAxisCombo.Text = AppUtilities.Messages(1149) Or YAxisCombo.Text = AppUtilities.Messages(667) Then
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353933589)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.IsEnabled = True
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353979462)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.IsEnabled = False
                    End If

                End If
            End If

        End If
        '  -----  TERMINE PROBLEMA LAYOUT A 6 WINDOWS

        AppUtilities.bit = True

        ' ShowDialog blocks until the dialog closes, so every check below sees the tables and
        ' flags as that dialog left them.
        My.Forms.MainFlowDialog.ShowDialog()
        ' EndIndex is set back to 3 after each modal dialog in this file.
        AppUtilities.EndIndex = 3

        '***************************************************************************************

        '  ------   controlla se normalizzato e analisi corrisp. parole gia eseguito
        found = 0
        tableName = "OUTPUT\NORMALIZZATO\NORMALIZZATO"
        If AppUtilities.TableExists(tableName) = True Then found = 1
        ' The match check runs only when the normalized table exists after the dialog; otherwise
        ' control goes straight to the final stage.
        If found = 1 Then
            If YAxisCombo.Text = AppUtilities.Messages(1149) Or YAxisCombo.Text = AppUtilities.Messages(667) Then
                '  ------  se selezionata manualmente
                found = 0
                AppUtilities.CommandText = "ANALISI CORR. POS.PAROLE NORMALIZZATO"
                normalizedTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                AppUtilities.CommandText = " riferim_iniziali_normalizzato"
                normalizedRefs = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' Stops at the first analysis row whose first column equals the first column of
                ' any reference row. Example: analysis keys {A, B} and references {C, B} give no
                ' match for A, then a match for B, so found = 1. If either table has no rows,
                ' found stays 0.
                For _rowIndex = 0 To normalizedTable.Rows.Count - 1
                    For _columnIndex = 0 To normalizedRefs.Rows.Count - 1
                        If normalizedTable.Rows(_rowIndex).Item(0) = normalizedRefs.Rows(_columnIndex).Item(0) Then
                            found = 1
                            Exit For
                        End If
                    Next _columnIndex
                    If found = 1 Then
                        Exit For
                    End If
                Next _rowIndex

                ' No match was found: the conditional update runs whatever the user answers, and
                ' only Yes restarts the whole flow, including the dialog. Repeats are limited only
                ' by the user answering No.
                If found <> 1 Then
                    answer = MsgBox(AppUtilities.Messages(1711) & "TERMINE = (Freq) * Rango" & AppUtilities.Messages(1747), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Nothing)

                    tableName = "OUTPUT\NORMALIZZATO\NORMALIZZATO"
                    AppUtilities.RunConditionalUpdate(tableName)
                    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++ import. *** N.B. QUI NORMALIZZATO MA ANCHE ORIGINALE
                    If answer = MsgBoxResult.Yes Then
                        RunMainFlow()
                    End If
                    Exit Sub
                Else
                    '  --- analisi corresp parole su window impostata
                    found = 0
                    ' found is set again from table existence so that the final stage starts from
                    ' the same state it would have had without this check.
                    tableName = "OUTPUT\NORMALIZZATO\NORMALIZZATO"
                    If AppUtilities.TableExists(tableName) = True Then found = 1
                End If

            End If

            ' The Messages(1247) selection runs the same analysis command but compares it against
            ' the riferimenti_iniziali table instead of the normalized references.
            If YAxisCombo.Text = AppUtilities.Messages(1247) Then
                '  ------  se selezionata manualmente
                found = 0
                AppUtilities.CommandText = "ANALISI CORR. POS.PAROLE NORMALIZZATO"
                originalTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                AppUtilities.CommandText = "riferimenti_iniziali"
                originalRefs = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For _rowIndex = 0 To originalTable.Rows.Count - 1
                    For _columnIndex = 0 To originalRefs.Rows.Count - 1
                        If originalTable.Rows(_rowIndex).Item(0) = originalRefs.Rows(_columnIndex).Item(0) Then
                            found = 1
                            Exit For
                        End If
                    Next _columnIndex
                    If found = 1 Then
                        Exit For
                    End If
                Next _rowIndex
                '  ------ controlla se analisi corrisp. parole voci attive gia eseguita

                If found <> 1 Then
                    answer = MsgBox(AppUtilities.Messages(1712) & "TERMINE = (Freq) * Rango" & AppUtilities.Messages(1747), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Nothing)

                    tableName = "OUTPUT\NORMALIZZATO\NORMALIZZATO"
                    AppUtilities.RunConditionalUpdate(tableName)
                    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++ import.  *** QUI NORMALIZZATO MA ANCHE ORIGINALE
                    If answer = MsgBoxResult.Yes Then
                        RunMainFlow()
                    End If
                    Exit Sub

                Else
                    found = 0
                    tableName = "OUTPUT\NORMALIZZATO\NORMALIZZATO"
                    If AppUtilities.TableExists(tableName) = True Then found = 1
                End If

            End If  '  TERMINE CHECK ANALISI PAROLE

        End If  ' FINE CICLO PER FILE NORMALIZZATO

        ' Final stage: when the normalized table exists, IsEnabled decides which table is updated
        ' and which command follows. The first block leaves IsEnabled True, so the second block
        ' cannot also run in the same pass.
        found = 0  ' --- PER CASI DI CHIUSURA DALLA SCHERMATA NORMALIZZAZIONE 
        tableName = "OUTPUT\NORMALIZZATO\NORMALIZZATO"
        If AppUtilities.TableExists(tableName) = True Then found = 1
        If found = 1 And AppUtilities.IsEnabled = True Then
            tableName = "OUTPUT\SPOGLI\ELENCO_PUNTI_MACRO"
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = "NOMEFILE mantieni"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.IsEnabled = True
        End If
        If found = 1 And AppUtilities.IsEnabled = False Then
            tableName = EnvironmentProbe.dgh(-354041244)
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = "NOMEFILE elimina"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.IsEnabled = False
        End If

        ' The Messages(667) selection refreshes the current chart with UpdateChart; any other
        ' selection rebuilds it with LoadChart.
        If YAxisCombo.Text = AppUtilities.Messages(667) Then '***TEXTS
            UpdateChart()
        Else
            LoadChart()
        End If

    End Sub

    ''' <summary>
    ''' Compares the committed WidthCombo text with uppercased message strings to choose between
    ''' showing the imported grid, loading one of three dictionary tables into the grid, or showing
    ''' text in NotesBox. Text that matches none of them does nothing.
    ''' </summary>
    Private Sub OnNavigateClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WidthCombo.SelectionChangeCommitted
        ' Cancel is the negation of IsTrialMode, so the handler goes on only while IsTrialMode is
        ' True.
        Dim Cancel As Boolean = Not AppUtilities.IsTrialMode


        If Cancel Then Exit Sub

        If WidthCombo.Text = UCase(AppUtilities.Messages(1477)) Then  '  ----- Dati importati - nome colonne off
            ' _flagSetting02 makes PopulateGrid run only once until something sets the flag True
            ' again.
            If _flagSetting02 = True Then
                PopulateGrid()
                _flagSetting02 = False
            End If
            ' Shows only the grid and hides the three charts and the notes box.
            DataGrid.Visible = True
            SurfaceChart.Visible = False
            PegoChart.Visible = False
            ThreeDChart.Visible = False
            NotesBox.Visible = False
            btn_importa_corpus.Enabled = True
            btn_importa_corpus.Focus()

        ElseIf WidthCombo.Text = UCase(AppUtilities.Messages(1495)) Then  '  ******************** IMPORTA DICTIONARY 
            AppUtilities.CommandText = "DIZIONARI"
            Dim dictionaryTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            LoadDataIntoGrid(dictionaryTable, "DIZIONARI2")

        ElseIf WidthCombo.Text = UCase(AppUtilities.Messages(1473)) Then  '  ******************** IMPORTA AUMENTATIVI/SOSTITUTIVI 
            AppUtilities.CommandText = "AUMENTATIVI DIZIONARI"
            Dim augmentTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            ' Both augmentative imports pass the same second argument to LoadDataIntoGrid and
            ' differ only in the source query.
            LoadDataIntoGrid(augmentTable, EnvironmentProbe.dgh(-354026392))

        ElseIf WidthCombo.Text = UCase(AppUtilities.Messages(1496)) Then  '  ******************** IMPORTA AUMENTATIVI_Variantior_interferenze_lessicali ********************
            AppUtilities.CommandText = "AUMENTATIVI_DIZIONARI_Variantior_interferenze_lessicali"
            Dim augmentTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            LoadDataIntoGrid(augmentTable, EnvironmentProbe.dgh(-354026392))

        ElseIf WidthCombo.Text = UCase(AppUtilities.Messages(1013)) Then  '  *********** integrazione ************
            ' The integration option hides the grid and charts, disables CloseButton, and loads
            ' the file named by AppUtilities.FilterText into NotesBox as plain text. Once NotesBox
            ' is visible, OnExportClicked saves its text instead of opening the export menu.
            DataGrid.Visible = False
            SurfaceChart.Visible = False
            PegoChart.Visible = False
            ThreeDChart.Visible = False
            btn_importa_corpus.Enabled = True
            CloseButton.Enabled = False
            NotesBox.LoadFile(AppUtilities.FilterText, RichTextBoxStreamType.PlainText)
            NotesBox.Visible = True


        End If

    End Sub

    ''' <summary>
    ''' Acts only while the surface chart is visible: runs RunConditionalUpdate with a single space,
    ''' then replays Rbt_prs_Click as if XAxisCombo had raised it.
    ''' </summary>
    Private Sub OnFirstPanelClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If SurfaceChart.Visible Then

            AppUtilities.RunConditionalUpdate(" ")
            Rbt_prs_Click(XAxisCombo, New System.EventArgs())


        End If

    End Sub

    ''' <summary>
    ''' Does the same as OnFirstPanelClicked.
    ''' </summary>
    Private Sub OnSecondPanelClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        If SurfaceChart.Visible Then

            AppUtilities.RunConditionalUpdate(" ")
            Rbt_prs_Click(XAxisCombo, New System.EventArgs())

        End If

    End Sub

    ''' <summary>
    ''' Forwards to OnEditorCommit with StyleCombo as the sender; both methods check IsTrialMode.
    ''' </summary>
    Private Sub OnEditorRequested(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Cancel As Boolean = Not AppUtilities.IsTrialMode


        If Cancel Then Exit Sub

        OnEditorCommit(StyleCombo, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Sends the current settings to ExportForm through StateCounts, IsReadOnly and Labels(12),
    ''' then opens ExportForm as a modal dialog. An empty StyleCombo selection stops the handler
    ''' before anything is set.
    ''' </summary>
    Private Sub OnEditorCommit(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StyleCombo.SelectionChangeCommitted
        Dim Cancel As Boolean = Not AppUtilities.IsTrialMode


        If Cancel Then Exit Sub

        If StyleCombo.Text = String.Empty Then Exit Sub

        Dim doc As Short

        doc = 0
        If AppUtilities.TableExists(EnvironmentProbe.dgh(-354028110)) = True Then
            doc = 1
        End If
        ' _rowIndex is a form-level field that the loops in this file also use as a counter, so
        ' this value lasts only until the next such loop.
        If doc <> 1 Then _rowIndex = 1 '  non si può eliminare le variabili numerate se le corrisp. categorie testuali (es. sesso vs SESSO) non sono presenti in "normalizzati" 

        ' StateCounts(17) takes the zoom level, and StateCounts(15) becomes 2 or 1 depending on
        ' the radio button's text.
        AppUtilities.StateCounts(17) = AppUtilities.ZoomLevel
        If Rb_eliminaLLebbre_Si.Text = EnvironmentProbe.dgh(-354041689) Then
            AppUtilities.StateCounts(15) = 2
        Else
            AppUtilities.StateCounts(15) = 1
        End If
        AppUtilities.IsReadOnly = True
        ' Val reads leading digits and returns 0 when there are none: "12 rows" gives 12 and "abc"
        ' gives 0.
        AppUtilities.StateCounts(16) = Val(StyleCombo.Text)
        ' Labels(12) and IsReadOnly are set only while the ExportForm dialog is open and are reset when
        ' it closes.
        AppUtilities.Labels(12) = "ELIMINANULL"
        My.Forms.ExportForm.ShowDialog()
        AppUtilities.EndIndex = 3
        AppUtilities.Labels(12) = String.Empty
        AppUtilities.IsReadOnly = False ' segnala che era impostato elimina NULL da gestione dati
    End Sub

    ''' <summary>
    ''' Opens ChartForm with Labels(12) set to "VAR_NOM". This handler does not clear Labels(12), so
    ''' the value stays until other code overwrites it.
    ''' </summary>
    Private Sub OnNewItemClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        AppUtilities.Labels(12) = "VAR_NOM"
        Dim objFind As New ChartForm
        objFind.ShowDialog()
        AppUtilities.EndIndex = 3
        AppUtilities.StartIndex = 3
    End Sub

    ''' <summary>
    ''' ResetButton only closes the form.
    ''' </summary>
    Private Sub OnExitClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetButton.Click
        Me.Close()
    End Sub

    Private Sub OnGridCellClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid.CellClick

        ' If any column header starts with "FACOLTATIVA_", all cell clicks are ignored.
        For Each myC As DataGridViewColumn In DataGrid.Columns
            If myC.HeaderText.StartsWith("FACOLTATIVA_") = True Then Exit Sub
        Next

        ' Clicks are handled only while _flagSetting02 is False.
        If Not _flagSetting02 Then

            ' Format 1 always sets IncludeTotals True; in format 2, the first-column branch below
            ' works it out again on each click.
            If AppUtilities.ExportFormat = 1 Then AppUtilities.IncludeTotals = True

            Dim RowIndex As Integer = e.RowIndex
            ' Header clicks come with RowIndex -1 and are ignored.
            If RowIndex < 0 Then Return
            Dim ColumnIndex As Integer = e.ColumnIndex
            ' A click in the first column opens ChartForm for the selected row; a click in any
            ' other column offers to update that single value.
            If ColumnIndex < 1 Then
                Dim selectedName As String = DataGrid.Rows(e.RowIndex).Cells(0).Value
                AppUtilities.Labels(7) = selectedName ' è il nominativo su cui cliccato

                AppUtilities.Labels(12) = "SUPPDELNUMNOMI<-Manuel_cella"
                If AppUtilities.ExportFormat = 2 Then ' --- la CRITERIA è CICLO_SUPP. é composto da almeno una categoria VAR_NUM
                    ' ---- verifica se orig o normaliz
                    AppUtilities.Labels(12) = "CICLO_SUPP"
                    ' Str puts a leading space before positive numbers, so 100000 becomes "
                    ' 100000". A value containing "100000" or "200000", such as 1100000, turns
                    ' IncludeTotals off. StateNames(2) then comes from the normalized checkbox or
                    ' the corpus combo instead of Messages(785).
                    Dim myStr As String = Str(DataGrid.Rows(e.RowIndex).Cells(1).Value)
                    AppUtilities.IncludeTotals = True
                    If myStr.Contains("100000") Then AppUtilities.IncludeTotals = False
                    If myStr.Contains("200000") Then AppUtilities.IncludeTotals = False
                    If AppUtilities.IncludeTotals Then
                        AppUtilities.StateNames(2) = UCase(AppUtilities.Messages(785))
                    Else
                        If chb_Normalizzato.Checked = True Then
                            AppUtilities.StateNames(2) = UCase(chb_Normalizzato.Text)
                        Else
                            AppUtilities.StateNames(2) = UCase(cmb_corpus.Text)
                        End If
                    End If

                End If
                '
                AppUtilities.ConnectFailureCode = 0

                ' Both arrays are sized by column count and index 0 is left unused. Indexes 1 to
                ' ColumnCount-1 get the column names and the clicked row's values, and
                ' ConnectFailureCode counts them. Example: 5 columns fill indexes 1 to 4 and
                ' ConnectFailureCode becomes 4.
                ReDim AppUtilities.SearchTerms(DataGrid.ColumnCount)
                ReDim AppUtilities.ColumnNames(DataGrid.ColumnCount)
                For _rowIndex = 1 To DataGrid.ColumnCount - 1
                    AppUtilities.ColumnNames(_rowIndex) = DataGrid.Columns(_rowIndex).Name
                    AppUtilities.ConnectFailureCode += 1
                Next
                For _columnIndex = 1 To DataGrid.ColumnCount - 1
                    AppUtilities.SearchTerms(_columnIndex) = DataGrid.Rows(e.RowIndex).Cells(_columnIndex).Value
                Next

                ' ChartForm reads the shared arrays while it is open modally and is disposed when
                ' it closes.
                Dim objForm As New ChartForm
                objForm.ShowDialog()
                objForm.Dispose()

                ' Clears the same range that was filled so that the next ChartForm does not see
                ' the previous row, then resets the counter.
                For _rowIndex = 1 To AppUtilities.ConnectFailureCode
                    AppUtilities.ColumnNames(_rowIndex) = String.Empty
                    AppUtilities.SearchTerms(_rowIndex) = String.Empty
                Next
                AppUtilities.ConnectFailureCode = 0

            Else

                ' Other columns can be edited only when IncludeTotals is True. That means format
                ' 1, or a format-2 row whose last first-column click had no 100000/200000 marker.
                If AppUtilities.IncludeTotals = False Then Exit Sub

                If DataGrid.Columns(e.ColumnIndex).Name = "INTEGRA VARIABILI(2)" Then Exit Sub
                ' With Option Strict Off the cell value is converted to Integer; 0 means the cell
                ' has no value and the click is ignored.
                Dim vn As Integer = DataGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                If vn = 0 Then Exit Sub  ' per non caricare valori senza modalità
                Dim myS As String = DataGrid.Rows(e.RowIndex).Cells(0).Value
                AppUtilities.Labels(4) = Trim(DataGrid.Rows(e.RowIndex).Cells(0).Value)  '  nome dello item base 
                AppUtilities.Labels(2) = PaletteCombo.Text
                Dim myColumnIndex As Integer = e.ColumnIndex
                Dim myColumnName As String = DataGrid.Columns(e.ColumnIndex).Name
                ' Builds the confirmation text from the base item name in Labels(4), the clicked
                ' column name and the case number.
                Dim myString As String = AppUtilities.Messages(499) & EnvironmentProbe.dgh(-354109803) & UCase(AppUtilities.Labels(4)) & " -> attributes :  " & LCase(AppUtilities.Messages(979)) & EnvironmentProbe.dgh(-354109803) & myColumnName & "   " & LCase(AppUtilities.Messages(785)) & " - Case ID number:  " & Str(vn) & EnvironmentProbe.dgh(-354037057) & AppUtilities.Messages(1207) & EnvironmentProbe.dgh(-354026867) & AppUtilities.Messages(1466) & " ,  e corpus : " & LCase(AppUtilities.Messages(313)) & " (FACOLTATIVA_) della tabella"

                Dim myRespX As Object = MsgBox(myString, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                Dim myLogX As String = "aggiornate modalità per item su corpus"
                If myRespX = MsgBoxResult.Yes Then
                    ' In format 2, Labels(2) is taken from MarkerCombo instead of the PaletteCombo
                    ' value set above.
                    If AppUtilities.ExportFormat = 2 Then
                        AppUtilities.Labels(2) = MarkerCombo.Text
                    Else
                        AppUtilities.Labels(2) = PaletteCombo.Text
                    End If

                    ' The export receives the log text, column name and column index, and runs
                    ' only after a Yes.
                    ReportExporter2.ExportRecordsToFile(myLogX, myColumnName, myColumnIndex)
                End If
            End If


        End If

    End Sub

    Private Sub OnExportClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mi0_File_Save.Click

        ' While NotesBox is visible, Save asks whether to write its text to a .TXT file; otherwise
        ' it opens SeriesMenu at the mouse position.
        If NotesBox.Visible = True Then

            _dialogResult = MsgBox(AppUtilities.Messages(1206), MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

            If _dialogResult = vbYes Then
                Dim mySaveFileDialog As New SaveFileDialog

                mySaveFileDialog.FileName = "ALLEGATO.TXT"
                mySaveFileDialog.Filter = "TXT|*.TXT"
                mySaveFileDialog.Title = "ABILITA SALVATAGGIO"
                mySaveFileDialog.InitialDirectory = AppUtilities.DataFolderPath

                If mySaveFileDialog.ShowDialog() = DialogResult.OK And
                            mySaveFileDialog.FileName <> String.Empty Then
                    Dim fileName As String = mySaveFileDialog.FileName
                    ' Any existing file with the chosen name is removed before the notes text is
                    ' written.
                    AppUtilities.DeleteFileIfExists(fileName)
                    System.IO.File.WriteAllText(mySaveFileDialog.FileName, NotesBox.Text)
                End If
            End If

        Else
            SeriesMenu.Show(Me, Me.PointToClient(Control.MousePosition))
        End If

    End Sub

    Private Sub OnMenuItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles SeriesMenu.ItemClicked
        Dim nomefile, myFilter As String

        ' The clicked item's text selects the export: Messages(1735) exports to Excel,
        ' Messages(1734) to a delimited file, and any other text does nothing.
        nomefile = e.ClickedItem.ToString
        SeriesMenu.Hide()

        Dim myRange As DataGridView
        myRange = DataGrid
        Dim Dialog As New SaveFileDialog
        myFilter = "EXCEL|*.XLS"

        Select Case nomefile
            Case AppUtilities.Messages(1735)
                AppUtilities.ExportGridToExcel(myRange, myFilter)
            Case AppUtilities.Messages(1734)
                AppUtilities.ExportGridToDelimited(myRange, EnvironmentProbe.dgh(-353939631))
        End Select

    End Sub


    ''' <summary>
    ''' Marks the wheel event as handled so the control does not act on it. The cast throws
    ''' InvalidCastException if the arguments are not HandledMouseEventArgs.
    ''' </summary>
    Private Sub SuppressMouseWheel(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        CType(eventArgs, HandledMouseEventArgs).Handled = True
    End Sub


    ''' <summary>
    ''' Runs only while IsTrialMode is True and ExportFormat is 2. It clears the selection state,
    ''' rebuilds the column list for the new MarkerCombo choice, resets the buttons and views, and
    ''' reloads the report.
    ''' </summary>
    Private Sub ReloadGridData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkerCombo.SelectionChangeCommitted
        Dim Cancel As Boolean = Not AppUtilities.IsTrialMode


        If Cancel Then Exit Sub

        If AppUtilities.ExportFormat <> 2 Then Exit Sub

        ' Fields(1) and Fields(2) are cleared so that RefreshListView leaves ColumnList enabled.
        AppUtilities.StateCodes(1) = 0
        AppUtilities.ColumnCount = 0
        AppUtilities.Fields(1) = String.Empty
        AppUtilities.Fields(2) = String.Empty

        ' Sets a property, named by a dgh string, to False on every list item through late
        ' binding. IsTrialMode is False during the loop and True afterwards, so handlers here that
        ' check it return early if they are raised during the loop.
        For Each item As Object In ColumnList.Items
            AppUtilities.IsTrialMode = False
            CallByName(item, EnvironmentProbe.dgh(-353904445), CallType.Let, False)
        Next

        ColumnList.Enabled = True
        AppUtilities.IsTrialMode = True
        ColumnList.Items.Clear()
        ColumnList.Columns.Clear()
        ColumnList.Columns.Clear()
        btn_importa_corpus.Enabled = False
        RefreshListView()
        SeriesList.Enabled = False
        btn_importa_corpus.Enabled = False
        SeriesList.ForeColor = System.Drawing.ColorTranslator.FromOle(4210752)
        UndoButton.Enabled = False
        RedoButton.Enabled = False
        ImportButton.Enabled = False
        NotesBox.Visible = False
        DefaultViewOption.Checked = True
        DefaultSortOption.Checked = True
        ' LoadReport can set LastErrorCode to 1999; in that case the code is reset and the form
        ' closes.
        LoadReport()

        If AppUtilities.LastErrorCode = 1999 Then
            AppUtilities.LastErrorCode = 0
            Me.Close()
        Else
            ' A grid with fewer than 4 columns gets a fixed title; otherwise the title is built
            ' from messages.
            If DataGrid.Columns.Count < 4 Then
                GridTitleLabel.Text = EnvironmentProbe.dgh(-353979075)
            Else
                GridTitleLabel.Text = UCase(AppUtilities.Messages(1539) & EnvironmentProbe.dgh(-354044420) & AppUtilities.Messages(328) & EnvironmentProbe.dgh(-354033111))
            End If
            If DataGrid.Columns.Count < 25 Then
                Dim cellArgs As New DataGridViewCellEventArgs(0, 0)
            End If
            ' The row count shown includes every row in DataGrid.Rows.
            RowCountLabel.Text = AppUtilities.Messages(601) & EnvironmentProbe.dgh(-353956810) & Str(DataGrid.Rows.Count) & EnvironmentProbe.dgh(-354033111)
        End If

    End Sub


    ''' <summary>
    ''' Builds a query from MarkerCombo's text; Labels(1) decides which of two join strings is used.
    ''' Then it either rejects the selection or fills ColumnList through ListViewExporter.
    ''' </summary>
    Private Sub RefreshListView()
        StatusLabel.Text = MarkerCombo.Text
        Dim header As ColumnHeader
        Dim i As Integer
        Dim table As DataTable
        Dim lastRow As String
        Dim exporter As ListViewExporter

        If AppUtilities.Labels(1) <> EnvironmentProbe.dgh(-353956447) Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353931404) & StatusLabel.Text & EnvironmentProbe.dgh(-353979177) & StatusLabel.Text & EnvironmentProbe.dgh(-353956027) & StatusLabel.Text & EnvironmentProbe.dgh(-354117844)
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353931404) & StatusLabel.Text & EnvironmentProbe.dgh(-353956006) & StatusLabel.Text & EnvironmentProbe.dgh(-353956027) & StatusLabel.Text & EnvironmentProbe.dgh(-354117844)
        End If
        table = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' Holds the last row index as text; it is "-1" when the result is empty.
        lastRow = CStr(table.Rows.Count - 1)

        ' With fewer than 2 rows, the message shows the first value of the last row if there is
        ' one, and the current entry is removed from MarkerCombo.
        If table.Rows.Count < 2 Then
            MsgBox(EnvironmentProbe.dgh(-353979319) & AppUtilities.Labels(3) & EnvironmentProbe.dgh(-353979275) & StatusLabel.Text & EnvironmentProbe.dgh(-353979379) & (EnvironmentProbe.dgh(-353978419) + If(table.Rows.Count > 0, table.Rows(CInt(lastRow))(0), String.Empty)), MsgBoxStyle.OkOnly)
            MarkerCombo.Items.RemoveAt(MarkerCombo.SelectedIndex)
        Else
            ColumnList.Items.Clear()
            ColumnList.Columns.Clear()
            ColumnList.Enabled = True
            ' ColumnList is disabled when Fields(1) and Fields(2) are both set.
            If AppUtilities.Fields(1) <> String.Empty And AppUtilities.Fields(2) <> String.Empty Then
                ColumnList.Enabled = False
            End If

            Dim tableName As String = StatusLabel.Text
            exporter = New ListViewExporter
            ' The same command text already run above is passed to LoadFromSql, which fills
            ' ColumnList; every column then gets a width of 120.
            exporter.LoadFromSql(ColumnList, AppUtilities.CommandText, tableName)
            For i = 0 To ColumnList.Columns.Count - 1
                ColumnList.Columns(i).Width = 120
            Next

            header = New ColumnHeader
            ' FileTypeCode values 1 to 4 choose the first column's header; any other value leaves
            ' header.Text unset before it is copied.
            Select Case AppUtilities.FileTypeCode
                Case 1
                    header.Text = UCase(EnvironmentProbe.dgh(-353978416))
                Case 2
                    header.Text = UCase(EnvironmentProbe.dgh(-353978395))
                Case 3
                    header.Text = UCase(EnvironmentProbe.dgh(-353978377))
                Case 4
                    header.Text = UCase(EnvironmentProbe.dgh(-353978494))
            End Select
            ColumnList.Columns(0).Text = header.Text
        End If

    End Sub

    Private Sub OnGridCellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)


    End Sub
End Class

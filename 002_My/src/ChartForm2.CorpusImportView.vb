' Prepares the chart form for a corpus analysis run: it labels every control from the
' AppUtilities.Messages table, then, unless an early-return flag is set, loads the corpus tables
' through AppUtilities commands, builds per-row, per-document and per-term arrays, and passes them
' to ClusterAnalysis2.RunClustering before RunAnalysis and the final control layout.
' AppUtilities.IsDirty chooses between two complete pipelines, each with its own queries, size
' bounds, exports and summary, and the flag is read again at every later stage, so it must not
' change during the call. Intermediate values move through shared AppUtilities fields such as
' CommandText, FileSizeBytes, ColumnNames and RowLabels, which each query step overwrites, and
' through the form fields _dataTableMain, _filePaths and _rowIndex. The TDManager form serves as a
' progress window from the middle of the run and is closed on the bound failures, on the
' array-building error and before each closing summary.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' May end the form's life: when a size bound fails it sets AppUtilities.LastErrorCode to 69
    ''' and calls Me.Close, so a caller must not assume the form is still open afterwards.
    ''' </summary>
    Private Sub RefreshReportView()

        ' The license check comes first, so it also runs on the paths that return early further
        ' down.
        AppUtilities.VerifyLicenseState()
        ' datalb ends up as the document count: it sizes docCount, cumCount, active and startPos
        ' and is passed to clustering as nDocs, so document numbers in the co-occurrence table
        ' must stay within 1 to datalb+1.
        Dim datalb As Integer
        Dim NewStep As Short
        ' N_Struct is the row count of _dataTableMain, the co-occurrence table; freqs and wts get
        ' one slot per row, numbered from 1.
        Dim N_Struct As Integer
        Dim corpusText As Object

        Dim strarticolo As String
        Dim vuoto As String
        Dim instinst As String
        Dim menuFlag As Short
        Dim ii16 As SaveFileDialog
        Dim ii16Wor As SaveFileDialog
        Dim linguacar As Integer
        ' nWords is the term count; it sizes wordCount, so every term number in column 1 of
        ' _dataTableMain must be at most nWords+1.
        Dim nWords As Integer
        ' arti holds the number of document or frame rows loaded into RowLabels and, when nonzero,
        ' replaces nWords.
        Dim arti As Integer
        Dim ncorp As Integer
        Dim totWords As Integer
        Dim selWords As Integer
        Dim fileIdx As Short
        Dim nClusters As Short
        Dim nCols As Integer
        Dim cluLabels(,) As String
        Dim nDocs As Integer
        Dim nTerms As Integer
        Dim maxCount As Integer
        Dim ii As Short
        Dim jretr As Integer
        Dim mm As Boolean
        Dim dimension As Integer
        Dim frameIdx As Integer
        Dim clusterName As String
        Dim regValue As String
        Dim corpusList As DataTable
        ' The seven arrays below are filled from _dataTableMain by row, document or term number
        ' and are all passed to ClusterAnalysis2.RunClustering.
        Dim freqs() As Single
        Dim wts() As Single
        Dim docCount() As Integer
        Dim wordCount() As Integer
        Dim cumCount() As Integer
        Dim active() As Integer
        Dim startPos() As Integer
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Dim ibycol As String = String.Empty
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Select Case AppUtilities.FileTypeCode
            ' FileTypeCode picks the map kind shown in the secondary button's tooltip and,
            ' upper-cased, in GroupBox4's caption; any code other than 2, 3 or 4 falls back to the
            ' polar wording.
            Case 1
                GetToolTip1().SetToolTip(GetSecondaryButton(), ("Polar Stereograms"))
                ibycol = VB.UCase("Polar Map")
            Case 2
                GetToolTip1().SetToolTip(GetSecondaryButton(), ("Cartesian Stereograms"))
                ibycol = VB.UCase("Cartesian Map")
            Case 3
                GetToolTip1().SetToolTip(GetSecondaryButton(), ("3D Stereo-Pairs"))
                ibycol = VB.UCase("3D Map")
            Case 4
                GetToolTip1().SetToolTip(GetSecondaryButton(), ("Correspondence Analysis"))
                ibycol = VB.UCase("Correspondence Map")
                ibycol = VB.UCase("Correspondence Analysis Map")
            Case Else
                GetToolTip1().SetToolTip(GetSecondaryButton(), ("Polar Stereograms"))
                ibycol = VB.UCase("Polar Map")
        End Select

        ' Almost every caption below comes from AppUtilities.Messages by fixed index, so the
        ' visible language depends on what was loaded into that table before this call; only a few
        ' literals such as Options and CSV are fixed.
        GetMainContextMenu().Items(0).Text = AppUtilities.Messages(1735)
        GetMainContextMenu().Items(1).Text = AppUtilities.Messages(1734)

        GetTitleLabel().Text = AppUtilities.Messages(1008)
        GetNotesLabel().Text = AppUtilities.Messages(1010)
        GetToolTip1().SetToolTip(GetButton2(), AppUtilities.Messages(1011))
        GetToolTip1().SetToolTip(GetViewButton(), AppUtilities.Messages(1112))
        ' Only the first 16 characters of message 15 are used for the group box caption; VB.Left
        ' returns the whole string when it is shorter.
        GetGroupBox1().Text = VB.Left(AppUtilities.Messages(15), 16)
        GetGroupBox4().Text = ibycol
        GetToolTip1().SetToolTip(GetComboBox5(), AppUtilities.Messages(1404))
        GetToolTip1().SetToolTip(GetComboBox4(), AppUtilities.Messages(1404))
        GetToolTip1().SetToolTip(GetButton12(), AppUtilities.Messages(185))
        GetUnitRadio().Text = AppUtilities.Messages(210)
        '==================================================================
        GetGroupBox6().Text = AppUtilities.Messages(211)
        GetToolTip1().SetToolTip(GetDocumentsRadio(), AppUtilities.Messages(212))
        GetToolTip1().SetToolTip(GetComboBox9(), AppUtilities.Messages(1404))

        GetStatusLabel().Text = AppUtilities.Messages(260)
        GetButton2().Text = AppUtilities.Messages(263)
        GetButton9().Text = VB.UCase(AppUtilities.Messages(1479))
        GetCaptionLabel().Text = AppUtilities.Messages(275)
        GetGroupBox2().Text = AppUtilities.Messages(31)

        GetToolTip1().SetToolTip(GetStepButton(), AppUtilities.Messages(456))

        GetButton6().Text = AppUtilities.Messages(485)
        GetDocumentsRadio().Text = AppUtilities.Messages(635)
        GetSubtitleLabel().Text = AppUtilities.Messages(673)
        GetButton8().Text = AppUtilities.Messages(807)
        GetInfoLabel().Text = "Options"
        GetGridViewRadio().Text = AppUtilities.Messages(671)
        GetButton7().Text = "CSV"
        GetToolTip1().SetToolTip(GetButton7(), AppUtilities.Messages(240))
        GetToolTip1().SetToolTip(PrimaryButton2, AppUtilities.Messages(891))
        GetToolTip1().SetToolTip(PrimaryButton, AppUtilities.Messages(891))
        GetToolTip1().SetToolTip(GetComboBox2(), AppUtilities.Messages(924))

        GetButton4().Text = AppUtilities.Messages(1367)
        GetToolTip1().SetToolTip(GetButton4(), AppUtilities.Messages(1368))

        GetVersionLabel().Text = AppUtilities.Messages(323)

        GetButton10().Text = VB.UCase(AppUtilities.Messages(1524))

        GetToolTip1().SetToolTip(PrimaryButton, AppUtilities.Messages(891))
        GetToolTip1().SetToolTip(GetViewButton(), AppUtilities.Messages(1112))

        '--------------------------------------------------------------------------------
        Cursor.Current = Cursors.WaitCursor
        ' vuoto5 becomes the search button's tooltip; this Select has no Case Else, so for a code
        ' outside 1 to 4 that tooltip is empty and PrimaryButton keeps the tooltip it already had.
        Dim vuoto5 As String = String.Empty

        Select Case AppUtilities.FileTypeCode
            Case 1
                GetToolTip1().SetToolTip(PrimaryButton, ("Polar Stereograms about galleFen Analysis"))
                vuoto5 = "Polar Stereograms"
            Case 2
                GetToolTip1().SetToolTip(PrimaryButton, ("Cartesian Stereograms about galleFen Analysis"))
                vuoto5 = "Cartesian Stereograms"
            Case 3
                GetToolTip1().SetToolTip(PrimaryButton, ("3D Static Stereograms about galleFen Analysis"))
                vuoto5 = "3D Stereo-Pairs"
            Case 4
                GetToolTip1().SetToolTip(PrimaryButton, ("Correspondence Analysis about galleFen Analysis"))
                vuoto5 = "Correspondence Analysis"
        End Select


        GetSearchButton().Text = "UCI-WAY"
        GetToolTip1().SetToolTip(GetSearchButton(), vuoto5)

        ' IsDirty chooses the mode for the whole method; here it sets the window title prefix
        ' (message 1080 or 1081) and the step button text, and in both modes the lemma button and
        ' Button14 start hidden and disabled, to be switched on only by the final summary logic.
        If AppUtilities.IsDirty = False Then
            Me.Text = (AppUtilities.Messages(1080) & " " & VB.UCase(AppUtilities.DomainName) & " SCREEN")
            GetStepButton().Text = AppUtilities.Messages(315)

            GetLemmaButton().Visible = False
            GetButton14().Visible = False

            GetLemmaButton().Enabled = False
            GetButton14().Enabled = False

            GetToolTip1().SetToolTip(GetButton17(), AppUtilities.Messages(1594))
            GetToolTip1().SetToolTip(GetButton19(), AppUtilities.Messages(1595))
            GetToolTip1().SetToolTip(GetButton18(), AppUtilities.Messages(1596))
            GetToolTip1().SetToolTip(TertiaryButton, AppUtilities.Messages(1597))
            GetToolTip1().SetToolTip(PrimaryButton, AppUtilities.Messages(1598))

            GetLemmaButton().Text = VB.UCase(AppUtilities.Messages(48))
            GetFilteredTextsButton().Text = VB.UCase(AppUtilities.Messages(48))
            GetProfileButton().Text = AppUtilities.Messages(1599)
            GetRadioButton1().Text = AppUtilities.Messages(1600)
            GetToolTip1().SetToolTip(GetButton15(), AppUtilities.Messages(891))
            SecondaryButton.Text = VB.UCase(AppUtilities.Messages(1601))
            '-----------------------------------------
            AppUtilities.Labels(11) = String.Empty   'DIZIONARIO SINONIMI
            ' Clearing Labels(13) in this mode matters later: in the dirty mode, Labels(13) equal
            ' to YES is what enables and shows Button14 after the summary.
            AppUtilities.Labels(13) = String.Empty   'DIZIONARIO SOSTITUTIVO
        Else
            Me.Text = (AppUtilities.Messages(1081) & " " & VB.UCase(AppUtilities.DomainName) & " SCREEN")
            GetStepButton().Text = AppUtilities.Messages(1360)

            GetLemmaButton().Visible = False
            GetButton14().Visible = False

            GetLemmaButton().Enabled = False
            GetButton14().Enabled = False

            GetButton14().Text = VB.UCase(AppUtilities.Messages(1602))
            GetToolTip1().SetToolTip(PrimaryButton, AppUtilities.Messages(1598))

        End If

        ' Only the displayed text is upper-cased; AppUtilities.OutputPath2 itself is not changed.
        GetTextBox1().Text = VB.UCase(AppUtilities.OutputPath2)

        GetComboBox5().Items.Clear()
        GetComboBox5().Items.Add(("Sentence"))
        GetComboBox5().Items.Add(("Context Units"))
        GetComboBox5().Text = ("Sentence")

        GetComboBox4().Items.Clear()
        GetComboBox4().Items.Add((AppUtilities.Messages(1495)))
        GetComboBox4().Items.Add((AppUtilities.Messages(1496)))
        GetComboBox4().Text = (AppUtilities.Messages(1495))

        ' IsLocked is reset on every refresh before the analysis-unit combo is rebuilt; its third
        ' entry is the form's current _searchText, so the combo reflects the last search.
        AppUtilities.IsLocked = False
        GetAnalysisUnitCombo().Items.Clear()
        GetAnalysisUnitCombo().Items.Add(AppUtilities.Messages(1013))
        GetAnalysisUnitCombo().Items.Add((VB.UCase(AppUtilities.Messages(1477))))
        GetAnalysisUnitCombo().Items.Add(_searchText)

        GetAnalysisUnitCombo().Text = AppUtilities.Messages(1013)
        _isAnimating = False
        ' _filePaths is sized 0 to 4 and only slots 1 to 4 are filled; slot 1 is later tested with
        ' TableExists and slot 3 is passed to RunConditionalUpdate before RunAnalysis, so their
        ' names follow the IsDirty mode.
        ReDim _filePaths(4)

        If AppUtilities.IsDirty Then
            _filePaths(1) = ("Corpus-Settore Cucine-Ambiente")
            _filePaths(2) = ("Corpus-Settore Proliferazione sociale")
            _filePaths(3) = ("Corpus-Settore Cucine-Ambiente")
            _filePaths(4) = ("Corpus-Settore Cucine-Ambiente")
        Else
            _filePaths(1) = ("Corpus: Semantic Traces")
            _filePaths(2) = ("Corpus: Medicine")
            _filePaths(3) = ("Corpus: Medicine")
            _filePaths(4) = ("Corpus: Medicine")
        End If

        GetPanel1().Visible = True
        GetLogoPicture().Visible = True
        GetLogoPicture().Refresh()
        GetVersionLabel().Visible = True
        GetVersionLabel().Refresh()
        GetIconPicture().Visible = True
        GetIconPicture().Refresh()

        GetLanguageButton().Visible = True
        GetLanguageButton().Refresh()


        GetHeaderPanel().Refresh()
        GetLanguageAnalysisButton().Visible = True
        GetLanguageAnalysisButton().Refresh()

        GetPanel1().Visible = True
        GetPanel1().Refresh()

        GetDataGridView1().Visible = True
        ' Labels(7) is cleared even when the method returns at the next line.
        AppUtilities.Labels(7) = String.Empty

        ' With EndIndex equal to 3 the refresh stops once the controls are labelled and shown,
        ' without loading any corpus data.
        If AppUtilities.EndIndex = 3 Then Return

        ' In the non-dirty mode the title is rebuilt from message 324 and the domain name; the
        ' language-specialization suffix with message 979 and Labels(3) is added only when
        ' Labels(1) is exactly ENGLISH.
        If AppUtilities.IsDirty = False Then   '------- trattamento MENU LANGUAGE -------

            If AppUtilities.Labels(1) <> "ENGLISH" Then
                strarticolo = VB.UCase(AppUtilities.DomainName)
                Me.Text = AppUtilities.Messages(1080) & " CORPUS: " & VB.UCase(AppUtilities.Messages(324)) & " " & VB.UCase(strarticolo) & " SCREEN "
            Else
                strarticolo = VB.UCase(AppUtilities.DomainName)
                Me.Text = AppUtilities.Messages(1080) & " CORPUS: " & VB.UCase(AppUtilities.Messages(324)) & " " & VB.UCase(strarticolo) & " - LANGUAGE SPECIALIZATION: " & VB.UCase(AppUtilities.Messages(979)) & " " & AppUtilities.Labels(3) & " SCREEN "
            End If

            jretr = 0
            instinst = "menu_language.xml"

            ' When the table named menu_language.xml exists, the raw-information command runs
            ' first, so UpdateButtonStates sees its result.
            If AppUtilities.TableExists(instinst) Then  'verifica se esiste
                jretr = 1
            End If

            If jretr = 1 Then
                AppUtilities.CommandText = "[Corpus-RAW-information]"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            UpdateButtonStates()
        End If

        ' StateCounts(1) equal to 6 acts as a one-shot skip: it is reset to 0 and the whole load
        ' and clustering pipeline is bypassed, so the next refresh runs it again.
        If AppUtilities.StateCounts(1) = 6 Then
            AppUtilities.StateCounts(1) = 0
        Else
            instinst = "VGCluster.xml"
            AppUtilities.RunConditionalUpdate(instinst)

            instinst = "Clusters.out"
            AppUtilities.RunConditionalUpdate(instinst)

            instinst = "ACluster.tmp"
            AppUtilities.RunConditionalUpdate(instinst)

            ShowResultControls()

            ' A 51-row table of zeros is bound first, so the grid shows a Documents column before
            ' any query has returned data; the later previews replace it.
            Dim TabTemp As New DataTable
            TabTemp.Columns.Add("c1")
            TabTemp.Columns.Add("c2")

            Dim iTemp As DataRow
            Try
                For _rowIndex = 0 To 50
                    iTemp = TabTemp.NewRow()
                    iTemp("c1") = 0
                    iTemp("c2") = 0
                    TabTemp.Rows.Add(iTemp)
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            ' DataSource is set to Nothing before Rows.Clear because a DataGridView bound to a
            ' data source does not allow its rows to be cleared directly.
            GetDataGridView1().DataSource = Nothing
            GetDataGridView1().Rows.Clear()
            GetDataGridView1().DataSource = TabTemp
            GetDataGridView1().Columns(0).HeaderCell.Value = ("Documents")
            GetDataGridView1().Columns(0).Frozen = True
            GetDataGridView1().Visible = True
            GetDataGridView1().Refresh()

            AppUtilities.ReportTitle = ("CORPUS: ")
            ' datacorpo takes the 8 characters of StatusText that follow the NetworkTimeText
            ' prefix; if they contain a D, only the part before it is kept. For example, with a
            ' 5-character prefix and characters 6 to 13 reading 0412D999, dataCorp becomes the
            ' prefix, then 0412, a space, CORPUS: and an opening parenthesis.
            Dim datacorpo As String = Mid(AppUtilities.StatusText, Len(AppUtilities.NetworkTimeText) + 1, 8)
            Dim dataCorp As String
            If InStr(1, datacorpo, ("D")) > 0 Then
                dataCorp = (AppUtilities.NetworkTimeText & VB.Left(datacorpo, InStr(1, datacorpo, "D") - 1) & " " & AppUtilities.ReportTitle & " (")
            Else
                dataCorp = (AppUtilities.NetworkTimeText & VB.Left(datacorpo, 8) & " " & AppUtilities.ReportTitle & " (")
            End If

            ' The count helpers write their result into FileSizeBytes through the second argument;
            ' it is zeroed before each call and read back right after it.
            If AppUtilities.IsDirty = False Then
                AppUtilities.CommandText = "LabelFrequency"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                nWords = CInt(AppUtilities.FileSizeBytes)

            Else
                ' CyclesDict's row count gives datalb and NumberDict's gives nWords; in this mode
                ' datalb is read again from the label-frequency scalar after the exports.
                AppUtilities.CommandText = "CyclesDict"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                datalb = CInt(AppUtilities.FileSizeBytes)            '--- ciclo dizionario
                AppUtilities.CommandText = "NumberDict"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                nWords = CInt(AppUtilities.FileSizeBytes)            '--- nparole-corpus
                ' ColumnNames gets nWords+1 slots and is filled from index 1, so row k-1 of
                ' NumberDict becomes name k; the table must have at least nWords rows, or the loop
                ' throws.
                AppUtilities.ColumnNames = New String(nWords) {}

                Dim esci As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For _rowIndex = 1 To nWords
                    AppUtilities.ColumnNames(_rowIndex) = CStr(esci.Rows(_rowIndex - 1)(0))
                Next
            End If

            ' TDManager works as the progress window; its title and header button text depend on
            ' the mode, and only its repeat, header and modify buttons are left visible.
            If AppUtilities.IsDirty = False Then
                My.Forms.TDManager.Text = AppUtilities.Messages(1053)
                My.Forms.TDManager.GetRepeatButton().Text = AppUtilities.Messages(404)
                My.Forms.TDManager.GetHeaderButton().Text = AppUtilities.Messages(314)
            Else
                My.Forms.TDManager.Text = AppUtilities.Messages(1059)
                My.Forms.TDManager.GetRepeatButton().Text = AppUtilities.Messages(404)
                My.Forms.TDManager.GetHeaderButton().Text = AppUtilities.Messages(375)
            End If

            My.Forms.TDManager.GetRepeatButton().Visible = True
            My.Forms.TDManager.GetHeaderButton().Visible = True

            My.Forms.TDManager.GetNumbersButton().Visible = False
            My.Forms.TDManager.GetArticlesButton().Visible = False

            My.Forms.TDManager.GetDeleteButton().Visible = False
            My.Forms.TDManager.GetResetButton().Visible = False
            My.Forms.TDManager.GetEndButton().Visible = False
            My.Forms.TDManager.GetModifyButton().Visible = True

            ' TDManager is shown before the long-running steps and stays open until one of the
            ' closes further down.
            My.Forms.TDManager.Show()
            My.Forms.TDManager.Refresh()

            '------- trattamento MENU LANGUAGE & FASE -------

            If AppUtilities.IsDirty = False Then   '------------------- ITA con forme
                ' ii becomes 1 when the table named in _filePaths(1) already exists; that decides
                ' between rebuilding the language tables and reading the stored ones.
                ii = 0
                If AppUtilities.TableExists(_filePaths(1)) Then
                    ii = 1
                End If

                arti = 0
                ' In this mode the step equals TimestampBuffer(16) for values 1 to 5; any other
                ' value leaves NewStep at 0, which then appears in the synonym command name.
                Select Case AppUtilities.TimestampBuffer(16)
                    Case 1
                        NewStep = 1
                    Case 2
                        NewStep = 2
                    Case 3
                        NewStep = 3
                    Case 4
                        NewStep = 4
                    Case 5
                        NewStep = 5
                End Select

                If ii = 0 Then
                    AppUtilities.CommandText = "[LanguageCorpus]"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    instinst = "DICTIONARY MASTER PAGE"
                    AppUtilities.RunConditionalUpdate(instinst)

                    ' Every branch here produces the same name; with step 3 the command is
                    ' [PeuTableWord-3-*-SYNONYMOUS].
                    If AppUtilities.ColumnMode = 1 Then
                        If AppUtilities.Labels(1) <> "ENGLISH" Then
                            AppUtilities.CommandText = "[PeuTableWord-" & NewStep & "-*-SYNONYMOUS]"
                        Else
                            AppUtilities.CommandText = "[PeuTableWord-" & NewStep & "-*-SYNONYMOUS]"
                        End If
                    Else
                        If AppUtilities.Labels(1) <> "ENGLISH" Then
                            AppUtilities.CommandText = "[PeuTableWord-" & NewStep & "-*-SYNONYMOUS]"
                        Else
                            AppUtilities.CommandText = "[PeuTableWord-" & NewStep & "-*-SYNONYMOUS]"
                        End If
                    End If
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    '################################################################################
                    AppUtilities.CommandText = "[LabelFrequency]"
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    datalb = CInt(AppUtilities.FileSizeBytes)

                    ' The label-frequency count must lie between 50 and 300000 inclusive;
                    ' otherwise the cursor is reset, the progress window closed, the count shown
                    ' in a warning, LastErrorCode set to 69 and the form closed before returning.
                    If datalb < 50 Or datalb > 300000 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        My.Forms.TDManager.Close()
                        MsgBox(AppUtilities.Messages(541) & " " & Str(datalb) & " words < 50 or > 300000... " & AppUtilities.Messages(750), MsgBoxStyle.Exclamation, "Warning")
                        AppUtilities.LastErrorCode = 69
                        Me.Close()
                        Exit Sub
                    End If
                    '################################################################################

                    Dim Datos As DataTable

                    ' ColumnNames is reallocated with datalb+1 slots here, discarding any names
                    ' set earlier in this call, and the [NumberLangWord] rows then supply names 1
                    ' to datalb.
                    AppUtilities.CommandText = "[LanguageWords]"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.ColumnNames = New String(datalb) {}
                    AppUtilities.CommandText = "[NumberLangWord]"

                    '------ carica bij linguaggio nE
                    Datos = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    ' The preview copies at most the first 51 rows into a one-column table; when
                    ' there are fewer rows, the indexing throws, the message is shown, and the
                    ' rows already added are still bound to the grid.
                    Dim datiGrezzi2 As New DataTable
                    datiGrezzi2.Columns.Add(("c1"))
                    Try
                        For _rowIndex = 0 To 50
                            Dim pInt3 = datiGrezzi2.NewRow()
                            pInt3("c1") = Datos.Rows(_rowIndex).Item(0)

                            datiGrezzi2.Rows.Add(pInt3)

                        Next

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                    GetDataGridView1().DataSource = Nothing
                    GetDataGridView1().Rows.Clear()
                    GetDataGridView1().DataSource = datiGrezzi2

                    GetDataGridView1().Columns(0).HeaderCell.Value = ("Documents")
                    GetDataGridView1().Visible = True
                    GetDataGridView1().Refresh()
                    GetDataGridView1().Columns(0).Frozen = True


                    ' Datos must hold at least datalb rows, since name k comes from row k-1;
                    ' ElapsedTicks then records datalb as the number of names stored.
                    For linguacar = 1 To datalb
                        AppUtilities.ColumnNames(linguacar) = CStr(Datos.Rows(linguacar - 1).Item(0))
                    Next linguacar
                    AppUtilities.ElapsedTicks = datalb

                    ' Two reads of [Corpus_DOC_N] land in FileSizeBytes and dimension; mm is True
                    ' when they agree, which selects the PeuFrame command, otherwise the
                    ' Corpus_DOC_Cluster frame-text command. ColumnMode 1 selects the INS variant
                    ' of either.
                    mm = False
                    AppUtilities.CommandText = "[Corpus_DOC_N]"
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    AppUtilities.CommandText = "[Corpus_DOC_N]"

                    dimension = 0
                    AppUtilities.ReadFirstLong(AppUtilities.CommandText, dimension)

                    If AppUtilities.FileSizeBytes = dimension Then
                        mm = True
                    End If

                    If mm = False Then
                        If AppUtilities.ColumnMode = 1 Then
                            AppUtilities.CommandText = "[Corpus_DOC_Cluster_INS_Frame_Text]"
                        Else
                            AppUtilities.CommandText = "[Corpus_DOC_Cluster_Frame_Text]"
                        End If

                    Else
                        If AppUtilities.ColumnMode = 1 Then
                            AppUtilities.CommandText = "[PeuFrame-DOC-INS-@@@@]"
                        Else
                            AppUtilities.CommandText = "[PeuFrame-DOC-@@@@]"
                        End If
                    End If
                    '------------------------------

                    Dim dati As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    ' The rows are bulk-copied into [Corpus-DocN] before the [Corpus_DocN] command
                    ' runs, so that command works on this call's rows; their first column then
                    ' fills RowLabels.
                    AppUtilities.BulkCopyValue(dati, "[Corpus-DocN]")
                    AppUtilities.CommandText = "[Corpus_DocN]"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    arti = dati.Rows.Count
                    ' RowLabels gets arti+1 slots, and row k-1 becomes label k, leaving slot 0
                    ' empty.
                    AppUtilities.RowLabels = New String(arti) {}
                    Try
                        For _rowIndex = 0 To dati.Rows.Count - 1
                            AppUtilities.RowLabels(_rowIndex + 1) = CStr(dati.Rows(_rowIndex).Item(0))
                        Next

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                Else
                    ' With the language tables already present, the table named Use menuLanguage
                    ' decides whether the form is shown straight from stored results.
                    menuFlag = 0
                    instinst = ("Use menuLanguage")
                    If AppUtilities.TableExists(instinst) Then  'verifica se esiste
                        menuFlag = 1
                    End If

                    If menuFlag = 1 Then
                        ' This path fills the controls, redraws the chart and grid, hides the
                        ' select button and swaps the windows, then returns without clustering and
                        ' without closing TDManager.
                        PopulateControls()
                        RefreshChart()
                        GetSelectButton().Visible = False

                        LoadDataGrid()
                        ' IsTrialMode is held False while the main form is minimized and this form
                        ' maximized, and set True again afterwards; the end of the full run uses
                        ' the same sequence.
                        AppUtilities.IsTrialMode = False
                        My.Forms.MainForm.WindowState = FormWindowState.Minimized
                        My.Forms.MainForm.ShowInTaskbar = False
                        Me.WindowState = FormWindowState.Maximized
                        Me.ShowInTaskbar = True
                        Me.Visible = True
                        AppUtilities.IsTrialMode = True
                        Exit Sub
                    End If
                    '------- trattamento MENU LANGUAGE -------
                    '################################################################################

                    Dim parole As DataTable
                    ' Here names and frame labels come from stored tables: datalb is the row count
                    ' of [NumberLangWord] with each name trimmed, and arti is the row count of
                    ' [FrameWord], whose trimmed values fill RowLabels from index 1.
                    AppUtilities.CommandText = "[NumberLangWord]"
                    parole = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    datalb = parole.Rows.Count
                    AppUtilities.ColumnNames = New String(datalb) {}
                    For linguacar = 1 To datalb
                        AppUtilities.ColumnNames(linguacar) = Trim(CStr(parole.Rows(linguacar - 1).Item(0)))
                    Next linguacar
                    AppUtilities.CommandText = "[FrameWord]"
                    Dim framei As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

                    arti = framei.Rows.Count

                    For frameIdx = 1 To arti
                        AppUtilities.RowLabels(frameIdx) = Trim(CStr(framei.Rows(frameIdx - 1).Item(0)))
                    Next frameIdx
                End If

                ' After these two steps nWords equals arti whenever arti is nonzero; with arti at
                ' zero, nWords keeps its earlier value if that is at most 250 and becomes 0
                ' otherwise. For example, nWords 400 with arti 0 gives 0, while nWords 120 with
                ' arti 0 stays 120.
                If arti <> 0 Then
                    nWords = arti
                End If

                If nWords > 250 Then
                    nWords = arti
                End If


                ' IsTimedOut selects the -1 variant of the co-occurrence query; the same flag
                ' later makes every weight come from column 2 and sets nTerms to 50.
                If AppUtilities.IsTimedOut = False Then
                    AppUtilities.CommandText = "[CoOccurrStruct]"
                Else
                    AppUtilities.CommandText = "[CoOccurrStruct-1]"
                End If

                ' _dataTableMain keeps this table for the array-building loop: column 0 is read as
                ' the document number, column 1 as the term number, and column 2 as the weight
                ' whenever weights are taken from the data.
                _dataTableMain = AppUtilities.FillDataTable(AppUtilities.CommandText)
                N_Struct = _dataTableMain.Rows.Count

                ' The same 51-row preview as above, this time with the first two columns of the
                ' co-occurrence table.
                Dim tellie As New DataTable
                tellie.Columns.Add(("c1"))
                tellie.Columns.Add(("c2"))

                Dim iTemp4 As DataRow
                Try
                    For _rowIndex = 0 To 50
                        iTemp4 = tellie.NewRow()
                        iTemp4("c1") = _dataTableMain.Rows(_rowIndex).Item(0)
                        iTemp4("c2") = _dataTableMain.Rows(_rowIndex).Item(1)
                        tellie.Rows.Add(iTemp4)
                    Next

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

                GetDataGridView1().DataSource = Nothing
                GetDataGridView1().Rows.Clear()
                GetDataGridView1().DataSource = tellie

                GetDataGridView1().Visible = True
                GetDataGridView1().Columns(0).HeaderCell.Value = ("Documents")
                GetDataGridView1().Columns(0).Frozen = True
                GetDataGridView1().Refresh()


            Else           '--------------------------------------ENG

                ' LeftMargin equal to 99 makes the dirty mode stop after filling the two filter
                ' combos and redrawing the chart, with no data load or clustering.
                If AppUtilities.LeftMargin = 99 Then
                    GetFilterCombo1().Visible = True
                    ' The loop bound is evaluated once at entry, so RemoveAt(0) runs once per
                    ' original item and the combo ends up empty; with no items the loop body never
                    ' runs.
                    For _rowIndex = 1 To GetFilterCombo1().Items.Count
                        GetFilterCombo1().Items.RemoveAt(0)
                    Next

                    menuFlag = 0
                    Dim ESCI As DataTable

                    instinst = "menu_language.xml"

                    If AppUtilities.TableExists(instinst) Then  'verifica se esiste
                        menuFlag = 1
                    End If
                    UpdateButtonStates()

                    If menuFlag = 1 Then
                        AppUtilities.CommandText = "[Corpus-list]"
                        ESCI = AppUtilities.FillDataTable(AppUtilities.CommandText)

                        ncorp = ESCI.Rows.Count
                        _rowIndex = 0
                        For _rowIndex = 0 To ncorp - 1
                            ' The ALL CORPUSs row is left out and the shortened message 720 is
                            ' appended last, so the first remaining corpus becomes the selected
                            ' text; if no other row exists, Items(0) is the message entry itself.
                            If ESCI.Rows(_rowIndex)(0) <> "*** ALL CORPUSs ***" Then
                                GetFilterCombo1().Items.Add(ESCI.Rows(_rowIndex)(0))
                            End If
                        Next
                        ' Mid from position 4 with the full length as count returns the message
                        ' without its first three characters, since Mid stops at the end of the
                        ' string.
                        GetFilterCombo1().Items.Add(Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))))
                        corpusText = GetFilterCombo1().Items(0)
                        GetFilterCombo1().Text = CStr(corpusText)
                    Else
                        GetFilterCombo1().Items.Clear()
                        GetFilterCombo1().Items.Add(Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))))
                        GetFilterCombo1().Text = Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720)))
                    End If

                    menuFlag = 0
                    instinst = "menu_language.xml"
                    If AppUtilities.TableExists(instinst) Then
                        menuFlag = 1
                    End If
                    UpdateButtonStates()
                    GetFilterCombo2().Items.Clear()
                    GetFilterCombo2().Items.Add((AppUtilities.Messages(266)))
                    ' Message 1223 is listed only when the menu_language.xml table exists, and
                    ' message 1360 is added only when MenuLanguage2 has at most 3000 rows.
                    If menuFlag = 1 Then
                        GetFilterCombo2().Items.Add((AppUtilities.Messages(1223)))
                    End If
                    GetFilterCombo2().Items.Add((AppUtilities.Messages(672)))
                    GetFilterCombo2().Items.Add((AppUtilities.Messages(1248)))

                    AppUtilities.CommandText = "MenuLanguage2"
                    AppUtilities.TotalBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.TotalBytes)
                    If AppUtilities.TotalBytes <= 3000 Then
                        GetFilterCombo2().Items.Add((AppUtilities.Messages(1360)))
                    End If

                    GetFilterCombo2().Text = AppUtilities.Messages(266)

                    ' Button4 and Button10 are disabled and IsLocked cleared before RefreshChart,
                    ' and the method returns here.
                    GetButton4().Enabled = False
                    AppUtilities.IsLocked = False
                    GetButton10().Enabled = False
                    RefreshChart()
                    Exit Sub

                End If

                '##################################################################################
                instinst = "LANGUAGE WORK PAGE"
                AppUtilities.RunConditionalUpdate(instinst)

                ' The dirty mode doubles the step: TimestampBuffer(16) values 1 to 5 give 2, 4, 6,
                ' 8 and 10 in the positions command name. Any other value leaves NewStep at 0, and
                ' 0 is what gets written back.
                Select Case AppUtilities.TimestampBuffer(16)
                    Case 1
                        NewStep = 2
                    Case 2
                        NewStep = 4
                    Case 3
                        NewStep = 6
                    Case 4
                        NewStep = 8
                    Case 5
                        NewStep = 10
                End Select
                ' The undoubled step is written back, so a later pass sees the same 1 to 5 again.
                AppUtilities.TimestampBuffer(16) = NewStep \ 2

                instinst = ("!     *** LOADING PHASE")
                AppUtilities.RunConditionalUpdate(instinst)

                AppUtilities.CommandText = ("[LanguageCorpusForms]")
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                ' With TimestampBuffer(16) equal to 3, this runs [Syntagms-Positions-6].
                AppUtilities.CommandText = "[Syntagms-Positions-" & NewStep & "]"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = "[LabelFrequency]"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ' The form count must lie between 20 and 99999 inclusive; otherwise the progress
                ' window is closed, a warning shown, LastErrorCode set to 69 and the form closed,
                ' matching the other mode's 50 to 300000 check.
                If AppUtilities.FileSizeBytes < 20 Or AppUtilities.FileSizeBytes > 99999 Then
                    My.Forms.TDManager.Close()
                    MsgBox(AppUtilities.Messages(1387) & " " & Str(AppUtilities.FileSizeBytes) & " forms < 20 or > " & Str(99999) & " ... " & AppUtilities.Messages(750), MsgBoxStyle.Exclamation, "Warning")
                    AppUtilities.LastErrorCode = 69
                    Me.Close()
                    Exit Sub
                End If

                instinst = ("[Syntagms-Positions]")
                AppUtilities.RunConditionalUpdate(instinst)
                AppUtilities.CommandText = ("[LanguageCorpusForms]")
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                '-----------------------------------------------
                AppUtilities.CommandText = ("[PositionLexemeDOCU]")
                ' The lexeme steps run in a fixed order: the position command, the create command
                ' for the collection table, a fill of [PositionLexemeDOCU], and then the read of
                ' [LexColDOCU].
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = ("[LexColDOCU-Create]")
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                AppUtilities.CommandText = ("[PositionLexemeDOCU]")
                AppUtilities.FillDataTable(AppUtilities.CommandText)
                '-----------------------------------------------
                AppUtilities.CommandText = ("[LexColDOCU]")
                Dim PositionLexemeDocuWOs As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' A c3 column is appended and numbered 1, 2, 3 in row order, so the bulk copy into
                ' [Syntagms-Positions] carries a running position for every row.
                PositionLexemeDocuWOs.Columns.Add(("c3"))

                For _rowIndex = 0 To PositionLexemeDocuWOs.Rows.Count - 1
                    PositionLexemeDocuWOs.Rows(_rowIndex).Item("c3") = _rowIndex + 1
                Next

                AppUtilities.BulkCopyValue(PositionLexemeDocuWOs, "[Syntagms-Positions]")
                '#################################################################
                instinst = "LANGUAGE WORK PAGE"
                ' After the bulk copy, the work-page update and the forms command run again, and
                ' the positions label is updated last, in the same order as before the copy.
                AppUtilities.RunConditionalUpdate(instinst)

                AppUtilities.CommandText = ("[LanguageCorpusForms]")
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                instinst = ("[Syntagms-Positions]")
                AppUtilities.RunConditionalUpdate(instinst)
            End If

            '##################################################################################
            vuoto = Nothing

            ' DelimiterKind 0 gives a comma, 1 a semicolon, 2 a tab and any other value a comma;
            ' vuoto then separates every field of both exports.
            If AppUtilities.DelimiterKind = 0 Then
                vuoto = (",")
            ElseIf AppUtilities.DelimiterKind = 1 Then
                vuoto = (";")
            ElseIf AppUtilities.DelimiterKind = 2 Then
                vuoto = (vbTab)
            Else
                vuoto = (",")
            End If


            ' Exports run only when TimestampBuffer(7) equals 5, and TDManager is closed before
            ' the first save dialog appears.
            If AppUtilities.TimestampBuffer(7) = 5 Then
                My.Forms.TDManager.Close()

                '----------------------------------------------------
                ii16 = New SaveFileDialog()
                ii16.FileName = "TData BASE from LexCo"
                ii16.Filter = "CSV files (*.csv)|*.csv"
                ii16.Title = ("Save a the DATA BASE Text File")
                ii16.InitialDirectory = AppUtilities.DataFolderPath  '------ cartella di default per aprire file

                If AppUtilities.IsDirty = False Then
                    If ii16.ShowDialog = Windows.Forms.DialogResult.OK And ii16.FileName <> String.Empty Then

                        Try
                            ' The target file is deleted before a StreamWriter opens it in append
                            ' mode, so the result holds only this export.
                            AppUtilities.DeleteFileIfExists((ii16.FileName))
                            Using writer As New System.IO.StreamWriter(ii16.FileName, True)

                                writer.WriteLine(("CorDocuN") & vuoto & ("ProgDoc") & vuoto & ("Synt_FraN"))
                                Dim xxx As String
                                For _rowIndex = 0 To N_Struct - 1
                                    xxx = Nothing
                                    ' Each row writes column 2, then column 1 of the co-occurrence
                                    ' table, then a constant 1; Str puts a leading space before
                                    ' non-negative numbers, so values 12 and 3 give " 12, 3, 1"
                                    ' with a comma delimiter.
                                    xxx = Str(_dataTableMain.Rows(_rowIndex)(2)) & vuoto & Str(_dataTableMain.Rows(_rowIndex)(1)) & vuoto & (" 1")
                                    writer.WriteLine(xxx)
                                Next

                                writer.Close()
                            End Using
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try

                    End If

                Else
                    ' In the dirty mode the rows come from [SorDocuFrames], loaded before the
                    ' dialog opens, and all three of its columns are written through Str.
                    AppUtilities.CommandText = "[SorDocuFrames]"
                    Dim ifrNEWDocu As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    If ii16.ShowDialog = Windows.Forms.DialogResult.OK And ii16.FileName <> String.Empty Then

                        Try

                            AppUtilities.DeleteFileIfExists((ii16.FileName))
                            Using writer As New System.IO.StreamWriter(ii16.FileName, True)
                                writer.WriteLine(("CorDocuN") & vuoto & ("ProgDoc") & vuoto & ("Synt_FraN"))
                                Dim xxx2 As String
                                For _rowIndex = 0 To ifrNEWDocu.Rows.Count - 1
                                    xxx2 = Nothing
                                    xxx2 = Str(ifrNEWDocu.Rows(_rowIndex)(0)) & vuoto & Str(ifrNEWDocu.Rows(_rowIndex)(1)) & vuoto & Str(ifrNEWDocu.Rows(_rowIndex)(2))
                                    writer.WriteLine(xxx2)
                                Next
                                writer.Close()
                            End Using
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try

                    End If
                End If

                '------ vocab-D-W-Fr-x ----------------------------
                ii16Wor = New SaveFileDialog()
                ' A second dialog offers the lexeme export; [PositionLexemeDOCU] is queried only
                ' after the user confirms, and both modes use the same command.
                ii16Wor.FileName = "Data_Word_word"
                ii16Wor.Filter = "CSV files (*.csv)|*.csv"
                ii16Wor.Title = ("Save a the DATA BASE Text File")
                ii16Wor.InitialDirectory = AppUtilities.DataFolderPath  '------ cartella di default per aprire file

                If ii16Wor.ShowDialog = Windows.Forms.DialogResult.OK And ii16Wor.FileName <> String.Empty Then

                    If AppUtilities.IsDirty = False Then
                        AppUtilities.CommandText = "[PositionLexemeDOCU]"
                    Else
                        AppUtilities.CommandText = "[PositionLexemeDOCU]"
                    End If
                    Dim yut As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Try
                        AppUtilities.DeleteFileIfExists((ii16Wor.FileName))
                        Using writer As New System.IO.StreamWriter(ii16Wor.FileName, True)

                            writer.WriteLine(("ProgDoc") & vuoto & ("Lexical Elements"))
                            Dim xxxWor As String
                            For _rowIndex = 0 To yut.Rows.Count - 1
                                xxxWor = Nothing
                                ' The first column goes through Str and gets its leading space,
                                ' while the second is appended as it is, so values 7 and abc yield
                                ' " 7,abc".
                                xxxWor = Str(yut.Rows(_rowIndex)(0)) + vuoto + yut.Rows(_rowIndex)(1)
                                writer.WriteLine(xxxWor)
                            Next
                            writer.Close()
                        End Using
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try

                End If
            End If

            ' The dirty mode loads its co-occurrence table only here, after the exports, choosing
            ' the Doc variant by IsTimedOut; it then previews the table, sets N_Struct and rereads
            ' datalb from the label-frequency scalar.
            If AppUtilities.IsDirty Then
                If AppUtilities.IsTimedOut = False Then
                    AppUtilities.CommandText = "[CoOccurrStructDoc]"
                Else
                    AppUtilities.CommandText = "[CoOccurrStructDoc-1]"
                End If
                _dataTableMain = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim clusterTable As New DataTable
                clusterTable.Columns.Add(("col1"))
                clusterTable.Columns.Add(("c2"))

                Dim iTemp5 As DataRow
                Try
                    For _rowIndex = 0 To 50
                        iTemp5 = clusterTable.NewRow()
                        iTemp5("col1") = _dataTableMain.Rows(_rowIndex).Item(0)
                        iTemp5("c2") = _dataTableMain.Rows(_rowIndex).Item(1)
                        clusterTable.Rows.Add(iTemp5)
                    Next
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

                GetDataGridView1().DataSource = Nothing
                GetDataGridView1().Rows.Clear()
                GetDataGridView1().DataSource = clusterTable
                GetDataGridView1().Columns(0).HeaderCell.Value = ("Documents")
                GetDataGridView1().Columns(0).Frozen = True
                GetDataGridView1().Visible = True
                GetDataGridView1().Refresh()
                N_Struct = _dataTableMain.Rows.Count
                instinst = ("!     *** LOADING PHASE")
                AppUtilities.RunConditionalUpdate(instinst)
                AppUtilities.CommandText = "[LabelFrequency]"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                datalb = CInt(AppUtilities.FileSizeBytes)
            End If

            ' Array sizes follow the indexes used below: freqs and wts take row numbers 1 to
            ' N_Struct; docCount and startPos allow document numbers up to datalb+1, with
            ' startPos(datalb+1) as the end marker; wordCount allows term numbers up to nWords+1.
            ReDim freqs(N_Struct)
            ReDim wts(N_Struct)
            ReDim docCount(datalb + 1)
            ReDim wordCount(nWords + 1)
            ReDim cumCount(datalb)
            ReDim active(datalb)
            ReDim startPos(datalb + 1)
            Try
                ' One pass over _dataTableMain fills every array, and it relies on rows being
                ' grouped by document number, because a start position is recorded only where
                ' column 0 differs from the previous row.
                For _rowIndex = 0 To N_Struct - 1
                    ' freqs holds each row's term number; wts is 1 for every row only in the
                    ' non-dirty mode without timeout, and otherwise column 2 supplies it.
                    freqs(_rowIndex + 1) = CSng(_dataTableMain.Rows(_rowIndex)(1))
                    If AppUtilities.IsTimedOut = False Then
                        If AppUtilities.IsDirty = False Then
                            wts(_rowIndex + 1) = 1
                        Else
                            wts(_rowIndex + 1) = CSng(_dataTableMain.Rows(_rowIndex)(2))
                        End If
                    Else
                        wts(_rowIndex + 1) = CSng(_dataTableMain.Rows(_rowIndex)(2))
                    End If
                    ' wordCount counts rows per term number and docCount counts rows per document
                    ' number. For column 0 values 1, 1, 2, 2, 2 this gives docCount(1)=2 and
                    ' docCount(2)=3, startPos(1)=1 and startPos(2)=3, and with datalb 2 the end
                    ' marker startPos(3)=6.
                    wordCount(CInt(_dataTableMain.Rows(_rowIndex)(1))) = wordCount(CInt(_dataTableMain.Rows(_rowIndex)(1))) + 1
                    docCount(CInt(_dataTableMain.Rows(_rowIndex)(0))) = docCount(CInt(_dataTableMain.Rows(_rowIndex)(0))) + 1
                    ' The first row always sets startPos(1) to 1, whatever its document number.
                    If _rowIndex = 0 Then
                        startPos(1) = 1
                    ElseIf _dataTableMain.Rows(_rowIndex)(0) <> _dataTableMain.Rows(_rowIndex - 1)(0) Then
                        startPos(CInt(_dataTableMain.Rows(_rowIndex)(0))) = _rowIndex + 1
                    End If
                Next
            Catch ex As Exception
                ' Any bad cell, such as a document or term number beyond the array bounds or a
                ' non-numeric value, ends the refresh here after the message, with the cursor
                ' reset and TDManager closed.
                MessageBox.Show(ex.Message)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                My.Forms.TDManager.Close()
                Exit Sub
            End Try
            ' The end marker lets document d's rows be read as startPos(d) to startPos(d+1)-1,
            ' including for the last document.
            startPos(datalb + 1) = N_Struct + 1

            ' cumCount is the running total of docCount and maxCount its largest entry; with
            ' docCount 2 and 3, cumCount becomes 2 and 5 and maxCount is 3. active marks every
            ' document from 1 to datalb as included.
            maxCount = 0
            For _rowIndex = 1 To datalb
                active(_rowIndex) = 1
                If _rowIndex = 1 Then
                    cumCount(1) = docCount(1)
                Else
                    cumCount(_rowIndex) = cumCount(_rowIndex - 1) + docCount(_rowIndex)
                End If
                If docCount(_rowIndex) > maxCount Then
                    maxCount = docCount(_rowIndex)
                End If
            Next

            Cursor.Current = Cursors.WaitCursor
            GetStatusLabel().ForeColor = Color.White
            GetStatusLabel().Refresh()
            ' At least 10 clusters are requested: AppUtilities.TabIndex is used only when it
            ' exceeds 10, so 8 gives 10 and 14 gives 14.
            If AppUtilities.TabIndex > 10 Then
                nClusters = AppUtilities.TabIndex
            Else
                nClusters = 10
            End If
            nDocs = datalb
            nTerms = nWords
            ' In the non-dirty mode cluLabels is sized for two rows and nClusters+1 columns; in
            ' the dirty mode ColumnNames is replaced by an empty array of nWords+1 slots before
            ' clustering.
            If AppUtilities.IsDirty = False Then
                nCols = nClusters + 1
                ReDim cluLabels(1, nClusters)
            Else
                AppUtilities.ColumnNames = New String(nWords) {}
            End If
            If AppUtilities.IsTimedOut Then
                nTerms = 50
            End If
            ' RunClustering receives the requested cluster count, the document and term counts,
            ' the row count and all seven arrays built above; afterwards nClusters is read again
            ' from AppUtilities.TabIndex instead of keeping the requested value.
            ClusterAnalysis2.RunClustering(nClusters, active, nDocs, nTerms, N_Struct, startPos, freqs, wts, docCount, wordCount, cumCount)
            nClusters = AppUtilities.TabIndex

            Cursor.Current = Cursors.WaitCursor
            GetSubtitleLabel().ForeColor = Color.White
            GetSubtitleLabel().Refresh()
            ' In the dirty mode the cluster-results command runs between the dictionary and
            ' work-page updates, so it follows clustering and precedes the cluster-count read.
            If AppUtilities.IsDirty Then
                instinst = "DICTIONARY MASTER PAGE"
                AppUtilities.RunConditionalUpdate(instinst)
                AppUtilities.CommandText = "[ClusterResults]"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                instinst = "LANGUAGE WORK PAGE"
                AppUtilities.RunConditionalUpdate(instinst)
            End If

            Cursor.Current = Cursors.WaitCursor
            GetCaptionLabel().ForeColor = Color.White
            GetCaptionLabel().Refresh()
            ' The count from [ClusterCount] names the result: a count of 7 becomes Cluster_7,
            ' because Str gives " 7" and Trim removes the space. The count is also stored as
            ' FileIndex, converted to Short, and passed with the name to RunAnalysis.
            AppUtilities.CommandText = "[ClusterCount]"
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            clusterName = "Cluster_" & Trim(Str(AppUtilities.FileSizeBytes))
            AppUtilities.FileIndex = CShort(AppUtilities.FileSizeBytes)
            ' _filePaths(3) supplies the corpus label handed to RunConditionalUpdate just before
            ' RunAnalysis; its text depends on the mode set near the top.
            AppUtilities.RunConditionalUpdate(_filePaths(3))
            RunAnalysis(AppUtilities.IsDirty, True, clusterName, AppUtilities.FileIndex)

            ' The filter combo is emptied one item at a time as above, then refilled from
            ' [CorpusList] when menu_language.xml exists.
            For _rowIndex = 1 To GetFilterCombo1().Items.Count
                GetFilterCombo1().Items.RemoveAt(0)
            Next

            menuFlag = 0
            instinst = "menu_language.xml"
            If AppUtilities.TableExists(instinst) Then
                menuFlag = 1
            End If
            UpdateButtonStates()
            If menuFlag = 1 Then
                AppUtilities.CommandText = "[CorpusList]"
                corpusList = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ncorp = corpusList.Rows.Count
                ' The non-dirty mode lists every corpus row, including ALL CORPUSs, while the
                ' dirty mode skips that row; whenever the text is assigned, it receives row 0's
                ' value.
                If AppUtilities.IsDirty = False Then
                    GetFilterCombo1().Items.Clear()
                    _rowIndex = 0
                    For _rowIndex = 0 To ncorp - 1
                        GetFilterCombo1().Items.Add(corpusList.Rows(_rowIndex)(0))
                        GetFilterCombo1().Text = CStr(corpusList.Rows(0)(0))
                    Next
                Else
                    _rowIndex = 0
                    For _rowIndex = 0 To ncorp - 1
                        If corpusList.Rows(_rowIndex)(0) <> "*** ALL CORPUSs ***" Then
                            GetFilterCombo1().Items.Add(corpusList.Rows(_rowIndex)(0))
                            GetFilterCombo1().Text = CStr(corpusList.Rows(0)(0))
                        End If
                    Next
                End If
                ' corpusList is disposed before the shortened message 720 is appended as the last
                ' entry; when the table is missing, that entry is the only one and is also
                ' selected.
                corpusList.Dispose()
                GetFilterCombo1().Items.Add(Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))))
            Else
                GetFilterCombo1().Items.Clear()
                GetFilterCombo1().Items.Add(Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720))))
                GetFilterCombo1().Text = Mid(AppUtilities.Messages(720), 4, Len(AppUtilities.Messages(720)))
            End If

            For _rowIndex = 1 To GetComboBox9().Items.Count
                GetComboBox9().Items.RemoveAt(0)
            Next
            GetComboBox7().Items.Clear()
            GetAxisYCombo().Items.Clear()
            GetComboBox9().Items.Clear()
            ' The three axis combos list 1 to ZoomLevel through Str, so every item has a leading
            ' space, and the default texts " 1" and " 2" include it to match. With ZoomLevel 0 the
            ' combos stay empty.
            For _rowIndex = 1 To AppUtilities.ZoomLevel
                GetComboBox7().Items.Add(Str(_rowIndex))
                GetAxisYCombo().Items.Add(Str(_rowIndex))
                GetComboBox9().Items.Add(Str(_rowIndex))
            Next
            GetComboBox7().Text = " 1"
            GetAxisYCombo().Text = " 2"
            GetComboBox9().Text = " 1"
            SelectionCombo.Items.Clear()
            SelectionCombo.Items.Add("All")
            SelectionCombo.Text = "All"
            ' FilterCombo2 gets the same base entries as in the early-return path; the
            ' mode-specific extra entries are added below.
            GetFilterCombo2().Items.Clear()
            GetFilterCombo2().Items.Add(AppUtilities.Messages(266))
            If menuFlag = 1 Then
                GetFilterCombo2().Items.Add(AppUtilities.Messages(1223))
            End If
            GetFilterCombo2().Items.Add(AppUtilities.Messages(672))
            GetFilterCombo2().Items.Add(AppUtilities.Messages(1248))
            Cursor.Current = Cursors.Default

            If AppUtilities.IsDirty = False Then
                GetFilterCombo2().Text = AppUtilities.Messages(266)
                AppUtilities.CommandText = "[WordCount]"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                ncorp = CInt(AppUtilities.FileSizeBytes)
                ' The [WordCount] scalar gates two extras in the non-dirty mode: at most 3000
                ' words adds message 308 to the filter, and at most 100000 enables the lemma
                ' button, both only when Labels(1) is not ENGLISH.
                If ncorp <= 3000 And AppUtilities.Labels(1) <> "ENGLISH" Then
                    GetFilterCombo2().Items.Add(AppUtilities.Messages(308))
                End If
                If ncorp <= 100000 And AppUtilities.Labels(1) <> "ENGLISH" Then
                    GetLemmaButton().Enabled = True
                Else
                    GetLemmaButton().Enabled = False
                End If
                ' Once clustering is done, the progress labels are hidden and the analysis
                ' controls shown; the lemma button becomes visible even when it stays disabled.
                GetButton12().Enabled = True
                PrimaryButton.Enabled = True
                GetViewButton().Enabled = True
                GetTitleLabel().Visible = False
                GetStatusLabel().Visible = False
                GetSubtitleLabel().Visible = False
                GetCaptionLabel().Visible = False
                GetNotesLabel().Visible = False
                GetComboBox9().Visible = True
                GetGroupBox1().Visible = True
                GetComboBox5().Visible = True
                GetButton8().Visible = True
                GetButton7().Visible = True
                GetDocumentsRadio().Visible = True
                GetButton6().Visible = True
                GetButton9().Visible = True
                GetAnalysisUnitCombo().Visible = True
                GetButton10().Visible = True
                GetLemmaButton().Visible = True
                GetButton2().Visible = True
                GetButton4().Visible = True
                GetGroupBox4().Visible = True
                GetUnitRadio().Visible = True
                GetGroupBox6().Visible = True
                GetComboBox7().Visible = True
                GetAxisYCombo().Visible = True
                GetComboBox4().Visible = True
                GetStepButton().Visible = True
                GetFilterCombo2().Visible = True
                GetSearchButton().Visible = True
                ' totWords is the row count of [EnglishWordCount] for English and the [WordCount]
                ' scalar otherwise; selWords comes from [SelectedWordCount], and both feed the
                ' summary percentage.
                If AppUtilities.Labels(1) = "ENGLISH" Then
                    AppUtilities.CommandText = "[EnglishWordCount]"
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    totWords = CInt(AppUtilities.FileSizeBytes)
                Else
                    AppUtilities.CommandText = "[WordCount]"
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    totWords = CInt(AppUtilities.FileSizeBytes)
                End If
                AppUtilities.CommandText = "[SelectedWordCount]"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                selWords = CInt(AppUtilities.FileSizeBytes)
                ' TDManager is closed, the grid reloaded and the chart controls hidden before the
                ' summary box appears.
                My.Forms.TDManager.Close()
                LoadDataGrid()
                GetChartControl().Visible = False
                GetPepcoControl().Visible = False
                GetGraphControl().Visible = False
                fileIdx = AppUtilities.FileIndex
                ' The percentage is rounded to two decimals by Format, then passed through CDbl
                ' and Str, which drops trailing zeros and adds a leading space: 1500 of 6000 shows
                ' " 25", and 1 of 3 shows " 33.33". The box also reports AppUtilities.TabIndex and
                ' fileIdx.
                MsgBox(AppUtilities.Messages(1603) & " " & Str(selWords) & " (" & Str(CDbl(Format(selWords / totWords * 100, "0.00"))) & "%) " & AppUtilities.Messages(1604) & " " & Str(totWords) & " - " & AppUtilities.Messages(1605) & ": " & Str(AppUtilities.TabIndex) & " - " & AppUtilities.Messages(1606) & " - " & AppUtilities.Messages(1607) & ": " & Str(fileIdx) & " - " & AppUtilities.Messages(1606) & " - " & AppUtilities.Messages(1608) & " - " & AppUtilities.Messages(1609), MsgBoxStyle.Information, AppUtilities.Messages(1610))
                ' The lemma button state is decided again from totWords, replacing the earlier
                ' [WordCount] check; for English, totWords is a row count rather than the scalar.
                If totWords <= 100000 And AppUtilities.Labels(1) <> "ENGLISH" Then
                    GetLemmaButton().Enabled = True
                Else
                    GetLemmaButton().Enabled = False
                End If
            Else
                ' In the dirty mode message 1360 joins the filter only when MenuLanguage2 has at
                ' most 3000 rows, the same rule as in the early-return path.
                AppUtilities.CommandText = "MenuLanguage2"
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                If AppUtilities.FileSizeBytes <= 3000 Then
                    GetFilterCombo2().Items.Add(AppUtilities.Messages(1360))
                End If
                GetFilterCombo2().Text = AppUtilities.Messages(266)
                GetButton12().Enabled = True
                PrimaryButton.Enabled = True
                GetViewButton().Enabled = True
                GetTitleLabel().Visible = False
                GetStatusLabel().Visible = False
                GetSubtitleLabel().Visible = False
                GetCaptionLabel().Visible = False
                GetNotesLabel().Visible = False
                GetComboBox9().Visible = True
                GetGroupBox1().Visible = True
                GetComboBox5().Visible = True
                GetButton8().Visible = True
                GetDocumentsRadio().Visible = True
                GetButton6().Visible = True
                GetButton9().Visible = True
                GetAnalysisUnitCombo().Visible = True
                GetGroupBox4().Visible = True
                GetUnitRadio().Visible = True
                GetGroupBox6().Visible = True
                GetComboBox7().Visible = True
                GetAxisYCombo().Visible = True
                GetComboBox4().Visible = True
                GetButton2().Visible = True
                GetButton4().Visible = True
                GetButton10().Visible = True
                GetButton7().Visible = True
                GetFilterCombo2().Visible = True
                GetSearchButton().Visible = True
                ' Here totWords is the [LemmaCount] scalar, and the summary uses message 1587 with
                ' title 1612 in place of 1603 and 1610.
                AppUtilities.CommandText = "[LemmaCount]"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                totWords = CInt(AppUtilities.FileSizeBytes)
                AppUtilities.CommandText = "[SelectedWordCount]"
                AppUtilities.FileSizeBytes = 0
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                selWords = CInt(AppUtilities.FileSizeBytes)
                fileIdx = AppUtilities.FileIndex
                My.Forms.TDManager.Close()
                LoadDataGrid()
                MsgBox(AppUtilities.Messages(1587) & " " & Str(selWords) & " (" & Str(CDbl(Format(selWords / totWords * 100, "0.00"))) & "%) " & AppUtilities.Messages(1604) & " " & Str(totWords) & " - " & AppUtilities.Messages(1605) & ": " & Str(AppUtilities.TabIndex) & " - " & AppUtilities.Messages(1606) & " - " & AppUtilities.Messages(1607) & ": " & Str(fileIdx) & " - " & AppUtilities.Messages(1606) & " - " & AppUtilities.Messages(1608) & " - " & AppUtilities.Messages(1609), MsgBoxStyle.Information, AppUtilities.Messages(1612))
                ' Button14 is made visible first; with at most 3000 selected words, both its
                ' visibility and its enabled state follow Labels(13) equal to YES, and above 3000
                ' it stays visible but keeps the disabled state set at the top unless the timeout
                ' check at the end enables it.
                GetButton14().Visible = True
                If selWords <= 3000 Then
                    If AppUtilities.Labels(13) = "YES" Then
                        GetButton14().Enabled = True
                        GetButton14().Visible = True
                    Else
                        GetButton14().Enabled = False
                        GetButton14().Visible = False
                    End If
                End If
            End If

            ' GraphSheet's Visible is switched off and back on, and then the same IsTrialMode
            ' sequence swaps the main form for this maximized one.
            GetGraphSheet().Visible = False
            GetGraphSheet().Visible = True
            Cursor.Current = Cursors.Default
            AppUtilities.IsTrialMode = False
            My.Forms.MainForm.WindowState = FormWindowState.Minimized
            My.Forms.MainForm.ShowInTaskbar = False
            Me.WindowState = FormWindowState.Maximized
            Me.ShowInTaskbar = True
            Me.Visible = True
            AppUtilities.IsTrialMode = True
            GetSearchButton().Enabled = True
            ' The Registered registry value is read as text; Val turns a missing or non-numeric
            ' value into 0, so any value below 1 opens the registration dialog.
            regValue = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\TextAnalysis", "Registered", Nothing))
            If Val(regValue) < 1 Then
                ShowRegistrationDialog(Me, New EventArgs())
            End If
            ' The grid is loaded once more after the registration check; with IsTimedOut set,
            ' Button14 ends up enabled and visible regardless of the earlier Labels(13) rule.
            LoadDataGrid()
            If AppUtilities.IsTimedOut Then
                GetButton14().Enabled = True
                GetButton14().Visible = True
            End If
        End If
    End Sub

End Class

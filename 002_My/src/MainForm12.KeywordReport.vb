' Builds and saves a text report of keyword results. First it normalizes the keyword box text,
' then it checks that counts returned by database queries clear fixed thresholds, and it may ask
' the user through Form_Prologue which of two layouts to use. After that it writes up to 100
' ranked entries to a file the user chooses and shows the same entries again in the keyword box.
' The steps share state through AppUtilities fields: CommandText carries each query, FileSizeBytes
' receives each count, and LastErrorCode and ColumnCount pass flags between this method, the
' dialog and ComputeStatistics. The order matters because later queries depend on database state
' left by earlier RunConditionalUpdate, ExecuteNonQuery and ComputeStatistics calls.
Partial Friend NotInheritable Class MainForm12
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every check that fails either shows a message and leaves, or jumps to EXIT_SUB; only a run
    ''' that passes every gate writes the file and opens it.
    ''' </summary>
    Private Sub ExportReport()
        Dim valore As String, MyMin As Integer, MyMax As Integer
        Dim DD As DataTable, nTot As Integer, NumFreq As Integer
        Dim presente As Short

        ' LastErrorCode and ColumnCount hold 877 and 2 only while CountWordFrequencies runs, and
        ' both are reset right after it, so that call can read these values while later code
        ' starts from zero.
        AppUtilities.LastErrorCode = 877
        AppUtilities.ColumnCount = 2

        ' The text goes through valore so that whatever CountWordFrequencies leaves in the
        ' variable is written back to the box.
        valore = TextBox_Key_WORDS.Text : ReportExporter2.CountWordFrequencies(valore) : TextBox_Key_WORDS.Text = valore

        AppUtilities.ColumnCount = 0
        AppUtilities.LastErrorCode = 0
        ' IsLocked is set before the first exit and is not cleared anywhere in this method; the
        ' report header reads it later to choose between its two optional blocks.
        AppUtilities.IsLocked = True

        ' An empty box after normalization ends the method before any database work.
        If TextBox_Key_WORDS.Text = String.Empty Then Exit Sub

        presente = 0
        valore = EnvironmentProbe.GetString(-354067471)
        ' presente acts as a 0/1 gate: 1 means the table exists and the count checks below may
        ' run.
        If AppUtilities.TableExists(valore) Then presente = 1

        If presente = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354207389)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' Both counts are read back from FileSizeBytes, which is zeroed before each call so a
            ' failed count leaves 0 rather than the previous value.
            MyMax = CInt(AppUtilities.FileSizeBytes)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353571652)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            NumFreq = CInt(AppUtilities.FileSizeBytes)

            ' Clamping MyMax to at least 1 keeps the percentage below from dividing by zero. VB's
            ' / is floating division, so with MyMax 50 and NumFreq 8 the test computes 8 / 50 *
            ' 100 = 16, which is below 20, so the message is shown and presente drops to 0. Or
            ' evaluates both sides, so the division always runs.
            If MyMax < 1 Then MyMax = 1
            If NumFreq < 2 Or NumFreq / MyMax * 100 < 20 Then
                MsgBox(EnvironmentProbe.GetString(-353571782), vbOKOnly + vbDefaultButton1)
                presente = 0
            End If
        End If

        If presente = 1 Then
            ' When Labels(1) equals the fixed comparison string, the query is built by placing
            ' Labels(2) and Labels(3) between fixed fragments; otherwise a single fixed query is
            ' used.
            valore = EnvironmentProbe.GetString(-354067562) : AppUtilities.RunConditionalUpdate(valore)
            If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-353564619) Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354206911)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353570922) & AppUtilities.Labels(2) & EnvironmentProbe.GetString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-353571173)
            End If
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.GetString(-354192692)
            AppUtilities.FileSizeBytes = 0
            ' A scalar below 2 stops the export. FileTypeCode from 1 to 4 selects which message is
            ' shown; any other code shows nothing but still runs the same two RunConditionalUpdate
            ' calls before leaving.
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            If AppUtilities.FileSizeBytes < 2 Then
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        MsgBox(EnvironmentProbe.GetString(-354206988), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1)
                    Case 2
                        MsgBox(EnvironmentProbe.GetString(-353571256), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1)
                    Case 3
                        MsgBox(EnvironmentProbe.GetString(-353571306), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1)
                    Case 4
                        MsgBox(EnvironmentProbe.GetString(-353578532), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1)
                End Select
                valore = EnvironmentProbe.GetString(-354067471) : AppUtilities.RunConditionalUpdate(valore)
                valore = EnvironmentProbe.GetString(-354067562) : AppUtilities.RunConditionalUpdate(valore)
                GoTo EXIT_SUB
            End If
        Else
            ' When the gate fails, the keyword box is hidden and Button_SCIVIAlClick is disabled,
            ' and Label15 shows a message built from Messages 1501, 1510 and 1502, with the first
            ' two upper-cased.
            TextBox_Key_WORDS.Visible = True : TextBox_Key_WORDS.Visible = False
            Button_SCIVIAlClick.Enabled = False
            Label15.Text = UCase(AppUtilities.Messages(1501)) + EnvironmentProbe.GetString(-354044420) + UCase(AppUtilities.Messages(1510)) + EnvironmentProbe.GetString(-353578586) + AppUtilities.Messages(1502) + EnvironmentProbe.GetString(-354028877)
            GoTo EXIT_SUB

        End If


        'chiede all'utente come vuole iniziare
        If TextBox_Key_WORDS.Text <> String.Empty Then

            ' Rows(0) is read without a check, so this query must return at least one row. MyMax
            ' is reused here for the first row's second column, and MyMin for the row count.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354175152)
            DD = AppUtilities.FillDataTable(AppUtilities.CommandText)
            MyMax = CInt(DD.Rows(0)(1))
            MyMin = DD.Rows.Count

            ' The choice dialog appears only when all three limits hold. For example, NumFreq 30,
            ' MyMax 350 and MyMin 40 show it, while MyMax 400 skips it. Skipping sets
            ' LastErrorCode to 1, which forces the first layout.
            If NumFreq > 20 And MyMax < 400 And MyMin > 25 Then

                Form_Prologue.Text = AppUtilities.Messages(1062) 'title of form
                Form_Prologue.Label1.Visible = False
                Form_Prologue.Label_subTitle.Text = AppUtilities.Messages(841)
                Form_Prologue.Label_subTitle.Visible = True
                Form_Prologue.TextBox_Alert.Visible = False
                Form_Prologue.TextBox_SubTitle_N_Words.Text = AppUtilities.Messages(308)
                Form_Prologue.RadioButton_OpenForm.Text = AppUtilities.Messages(1360)
                Form_Prologue.RadioButton_OpenGraph.Text = AppUtilities.Messages(1255)
                Form_Prologue.TextBox_SubTitle_N_Words.Visible = True
                Form_Prologue.RadioButton_OpenForm.Visible = True
                Form_Prologue.RadioButton_OpenGraph.Visible = True
                Form_Prologue.Button_Continue_NO_ShowPrologue.Visible = True
                Form_Prologue.CheckBox_NO_ShowPrologue.Visible = False

                ' The dialog is modal. Afterwards the code reads LastErrorCode as its outcome: 3
                ' ends the method, 1 selects the first layout, and any other value selects the
                ' second.
                Form_Prologue.ShowDialog()
                If AppUtilities.LastErrorCode = 3 Then
                    Form_Prologue.Close() : Exit Sub
                Else
                    Form_Prologue.Close()
                End If
            Else
                AppUtilities.LastErrorCode = 1
            End If
            ' Both layouts run the same count query, but the minimum differs. The first layout
            ' needs 2 and the second needs 5, so a count of 3 passes the first and is rejected by
            ' the second. On success ColumnCount records the layout, and LastErrorCode is cleared
            ' so a value left by the dialog is not read as a later failure code.
            If AppUtilities.LastErrorCode = 1 Then
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354205733)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                If AppUtilities.FileSizeBytes < 2 Then
                    Select Case AppUtilities.FileTypeCode
                        Case 1
                            MsgBox(EnvironmentProbe.GetString(-353578573), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1)
                        Case 2
                            MsgBox(EnvironmentProbe.GetString(-353578643), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1)
                        Case 3
                            MsgBox(EnvironmentProbe.GetString(-353578727), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1)
                        Case 4
                            MsgBox(EnvironmentProbe.GetString(-353578788), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1)
                    End Select
                    valore = EnvironmentProbe.GetString(-354067471) : AppUtilities.RunConditionalUpdate(valore)
                    valore = EnvironmentProbe.GetString(-354067562) : AppUtilities.RunConditionalUpdate(valore)
                    Exit Sub
                End If
                AppUtilities.ColumnCount = 1 : AppUtilities.LastErrorCode = 0
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354205733)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                If AppUtilities.FileSizeBytes < 5 Then
                    Select Case AppUtilities.FileTypeCode
                        Case 1
                            MsgBox(EnvironmentProbe.GetString(-353578857), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1)
                        Case 2
                            MsgBox(EnvironmentProbe.GetString(-353578943), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1)
                        Case 3
                            MsgBox(EnvironmentProbe.GetString(-353578883), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1)
                        Case 4
                            MsgBox(EnvironmentProbe.GetString(-353578960), MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1)
                    End Select
                    valore = EnvironmentProbe.GetString(-354067471) : AppUtilities.RunConditionalUpdate(valore)
                    valore = EnvironmentProbe.GetString(-354067562) : AppUtilities.RunConditionalUpdate(valore)
                    Exit Sub
                End If
                AppUtilities.ColumnCount = 2 : AppUtilities.LastErrorCode = 0
            End If
        End If


        Dim Parametro2 As Short, Parametro3 As Short

        TextBox_Key_WORDS.Visible = True : TextBox_Key_WORDS.Visible = False
        ' _reportNote keeps the keyword text for the report header; it is cleared once the text
        ' list line has been written.
        _reportNote = TextBox_Key_WORDS.Text
        Parametro2 = 0

        valore = EnvironmentProbe.GetString(-354110357)
        ' Parametro2 decides whether each entry's WordList starts with a fixed prefix and the
        ' entry's own word.
        If AppUtilities.TableExists(valore) = True Then Parametro2 = 1

        Parametro3 = 0
        valore = EnvironmentProbe.GetString(-354067562)
        If AppUtilities.TableExists(valore) = True Then Parametro3 = 1
        ' nTot is assigned only when the table exists; otherwise it keeps VB's default of 0, and
        ' the Or test below catches both cases.
        If Parametro3 = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354192692)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            nTot = CInt(AppUtilities.FileSizeBytes)
        End If
        ' At least 2 rows are needed: 0 or a missing table shows one message, and exactly 1 shows
        ' another.
        If nTot < 1 Or Parametro3 = 0 Then
            MsgBox(AppUtilities.Messages(622) + EnvironmentProbe.GetString(-354037057) + AppUtilities.Messages(684), vbOKOnly + vbDefaultButton1)
            GoTo EXIT_SUB
        ElseIf nTot < 2 Then
            MsgBox(AppUtilities.Messages(812) + EnvironmentProbe.GetString(-354037057) + AppUtilities.Messages(353), vbOKOnly + vbDefaultButton1)
            GoTo EXIT_SUB
        End If

        ' ComputeStatistics reports failure by leaving 14 in LastErrorCode; the wait cursor is set
        ' only after this check passes.
        Call ComputeStatistics() : If AppUtilities.LastErrorCode = 14 Then GoTo EXIT_SUB

        Cursor.Current = Cursors.WaitCursor

        Button_ListaText.Visible = False

        'declarations for output file
        Dim NomeFileOut As String, InFile As String, OutFile As String, DefaultFile As String
        Dim sf As System.Windows.Forms.SaveFileDialog


        ' The base name is DomainName with its last four characters removed and upper-cased, so
        ' DomainName must have at least four characters. For example, corpus.txt becomes CORPUS.
        ' When Labels(1) matches, a separator and Labels(3) are appended.
        If AppUtilities.Labels(1) = EnvironmentProbe.GetString(-353564619) Then
            InFile = AppUtilities.DomainName
            NomeFileOut = UCase(Strings.Left(InFile, Len(InFile) - 4))
            NomeFileOut = NomeFileOut + EnvironmentProbe.GetString(-354029368) + AppUtilities.Labels(3)
        Else
            InFile = AppUtilities.DomainName
            NomeFileOut = UCase(Strings.Left(InFile, Len(InFile) - 4))
        End If

        'This is the default file name
        DefaultFile = NomeFileOut + EnvironmentProbe.GetString(-354029368) + UCase(AppUtilities.Labels(9)) + EnvironmentProbe.GetString(-353572596)
        OutFile = DefaultFile

        sf = New SaveFileDialog
        sf.FileName = OutFile
        sf.Filter = EnvironmentProbe.GetString(-354109448)
        sf.Title = EnvironmentProbe.GetString(-354109545)

        ' Cancelling or returning an empty name restores the cursor and the list button before the
        ' jump, because EXIT_SUB does not restore them.
        If (Not sf.ShowDialog() = DialogResult.OK) Or sf.FileName = String.Empty Then
            Cursor.Current = Cursors.Default
            Button_ListaText.Visible = True
            GoTo EXIT_SUB
        Else
            Cursor.Current = Cursors.WaitCursor 'WaitCursor  Default
        End If

        Dim outF As String : outF = sf.FileName
        ' The writer below opens in append mode, so deleting any existing file first makes the
        ' report start empty instead of extending older content.
        AppUtilities.DeleteFileIfExists(outF)

        Using Filein As New System.IO.StreamWriter(sf.FileName, True)

            Filein.WriteLine(EnvironmentProbe.GetString(-354110589))
            Filein.WriteLine(EnvironmentProbe.GetString(-353572582))
            Filein.WriteLine(String.Empty)
            Filein.WriteLine(String.Empty)
            ' Today and TimeOfDay are converted with CStr, so the date and time formats follow the
            ' current culture.
            Filein.WriteLine(EnvironmentProbe.GetString(-354110874) + CStr(Today) + EnvironmentProbe.GetString(-354052025) + CStr(TimeOfDay))
            Filein.WriteLine(EnvironmentProbe.GetString(-354110956))

            ' IsLocked chooses between two header blocks: False writes a block containing
            ' Labels(9) upper-cased, and True writes the saved keyword note.
            If AppUtilities.IsLocked = False Then
                Filein.WriteLine(EnvironmentProbe.GetString(-354110956))
                Filein.WriteLine(EnvironmentProbe.GetString(-353572641) + UCase(AppUtilities.Labels(9)) + EnvironmentProbe.GetString(-353572714))
                Filein.WriteLine(EnvironmentProbe.GetString(-354110956))
            End If
            Filein.WriteLine(EnvironmentProbe.GetString(-354110956))

            If AppUtilities.IsLocked = True Then
                Filein.WriteLine(EnvironmentProbe.GetString(-353572702))
                Filein.WriteLine(EnvironmentProbe.GetString(-353981572) + _reportNote + EnvironmentProbe.GetString(-353572763))
            End If

            'elenco lista testi
            Dim Stringa As String = Nothing : Stringa = EnvironmentProbe.GetString(-353572737)
            ' Each returned row's first column is wrapped in fixed markers and appended to one
            ' string, so the whole text list is written as a single line.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353572817) : DD = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim g As Integer : For g = 0 To DD.Rows.Count - 1
                Stringa = Stringa + EnvironmentProbe.GetString(-353981572) + DD.Rows(g)(0) + EnvironmentProbe.GetString(-354110256) + EnvironmentProbe.GetString(-354318451)
            Next
            Filein.WriteLine(Stringa) : _reportNote = String.Empty
            Filein.WriteLine(EnvironmentProbe.GetString(-354110956)) : Filein.WriteLine(EnvironmentProbe.GetString(-354110956))

            Filein.WriteLine(EnvironmentProbe.GetString(-353571883))
            Filein.WriteLine(EnvironmentProbe.GetString(-354110956)) : Filein.WriteLine(EnvironmentProbe.GetString(-354110956))

            Dim VarLavoro As String, Lingua As String

            ' This update and command run before the ranked query is chosen. There are four
            ' possible queries: ColumnCount picks the layout, and the Labels(1) comparison decides
            ' whether Labels(2) and Labels(3) are inserted into it.
            valore = EnvironmentProbe.GetString(-353578005) : AppUtilities.RunConditionalUpdate(valore)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353578108) : AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            If AppUtilities.ColumnCount = 1 Then
                If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-353564619) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353578208)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353578401) & AppUtilities.Labels(2) & EnvironmentProbe.GetString(-353963267) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-353577573)
                End If
            Else
                If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-353564619) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353577641)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetString(-353577849) & AppUtilities.Labels(2) & EnvironmentProbe.GetString(-353965080) & AppUtilities.Labels(3) & EnvironmentProbe.GetString(-353577012)
                End If
            End If

            Dim Temp1 As String = Nothing, Temp2 As String = Nothing, Temp5 As String = Nothing
            Dim POSIZIONE As Integer

            Dim DD1 As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim DD2 As DataTable
            Dim NumeroRiga As Integer : NumeroRiga = DD1.Rows.Count

            ' The same conditional update runs again once the ranked rows are already loaded into
            ' DD1.
            valore = EnvironmentProbe.GetString(-353578005) : AppUtilities.RunConditionalUpdate(valore)

            ' Only the first 100 ranked rows are reported; a result of 250 rows yields entries 0
            ' to 99.
            If NumeroRiga > 100 Then NumeroRiga = 100


            ' The keyword box is cleared here and rebuilt entry by entry as a copy of what is
            ' written to the file.
            TextBox_Key_WORDS.Text = String.Empty

            For z As Integer = 0 To NumeroRiga - 1
                Dim WordPresent As Object = DD1.Rows(z)(0)

                ' WordPresent is an Object; & converts it to text, so the per-word query is a
                ' fixed prefix followed by the word.
                AppUtilities.CommandText = EnvironmentProbe.GetString(-354110229) & WordPresent & String.Empty

                Dim DD_P As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim NumEsterno As Integer = DD_P.Rows.Count

                Dim WordList As String
                If Parametro2 = 1 Then WordList = EnvironmentProbe.GetString(-354119278) & Trim(CStr(WordPresent)) Else WordList = String.Empty

                ' Each row of DD_P adds a separator and the value of one named column, so WordList
                ' holds every related item after the optional prefix.
                For _itemIndex = 0 To NumEsterno - 1
                    WordList = WordList & EnvironmentProbe.GetString(-353982386) + DD_P.Rows(_itemIndex)(EnvironmentProbe.GetString(-354079288))
                Next

                VarLavoro = CStr(DD1.Rows(z)(1))
                ' The two layouts place their columns differently. In layout 1 column 2 is the
                ' value and column 3 the text; in layout 2 column 1 is the value and column 2 the
                ' text.
                If AppUtilities.ColumnCount = 1 Then
                    Lingua = DD1.Rows(z)(3)
                Else
                    Lingua = DD1.Rows(z)(2)
                End If

                Stringa = Nothing
                ' In both layouts the line finally written carries WordList between the same
                ' markers; layout 2 also writes a separator line before it.
                If AppUtilities.ColumnCount = 1 Then Stringa = EnvironmentProbe.GetString(-354119252) & WordList & EnvironmentProbe.GetString(-354119346) Else Stringa = EnvironmentProbe.GetString(-353576967) + DD1.Rows(z)(0) + EnvironmentProbe.GetString(-354119346)
                If AppUtilities.ColumnCount <> 1 Then Filein.WriteLine(EnvironmentProbe.GetString(-354110956))
                If AppUtilities.ColumnCount <> 1 Then Stringa = EnvironmentProbe.GetString(-354119252) & WordList & EnvironmentProbe.GetString(-354119346)
                Filein.WriteLine(Stringa)
                Filein.WriteLine(EnvironmentProbe.GetString(-354110956))
                If AppUtilities.ColumnCount = 1 Then
                    ' The value is formatted with a fixed pattern, then one substring is replaced
                    ' by another before it is written. The value column and the closing text
                    ' differ by layout.
                    Filein.WriteLine(EnvironmentProbe.GetString(-353571565) & Replace(Format(DD1.Rows(z)(2), EnvironmentProbe.GetString(-354093154)), EnvironmentProbe.GetString(-354028885), EnvironmentProbe.GetString(-354028877)) & EnvironmentProbe.GetString(-354079796))
                Else
                    Filein.WriteLine(EnvironmentProbe.GetString(-353571565) & Replace(Format(DD1.Rows(z)(1), EnvironmentProbe.GetString(-354093154)), EnvironmentProbe.GetString(-354028885), EnvironmentProbe.GetString(-354028877)) & EnvironmentProbe.GetString(-353577054))
                End If

                Filein.WriteLine(EnvironmentProbe.GetString(-354110956))

                If AppUtilities.ColumnCount = 1 Then
                    ' The box receives the same heading and formatted value as the file, and
                    ' layout 2 also adds the entry's word first; the entry's text follows in both
                    ' layouts.
                    TextBox_Key_WORDS.Text = TextBox_Key_WORDS.Text + EnvironmentProbe.GetString(-353919554) + WordList + EnvironmentProbe.GetString(-354026867)
                    TextBox_Key_WORDS.Text = TextBox_Key_WORDS.Text + EnvironmentProbe.GetString(-353571565) & Replace(Format(DD1.Rows(z)(2), EnvironmentProbe.GetString(-354093154)), EnvironmentProbe.GetString(-354028885), EnvironmentProbe.GetString(-354028877)) + EnvironmentProbe.GetString(-353571549)
                Else
                    TextBox_Key_WORDS.Text = TextBox_Key_WORDS.Text & EnvironmentProbe.GetString(-353577142) + DD1.Rows(z)(0) + EnvironmentProbe.GetString(-354026867)
                    TextBox_Key_WORDS.Text = TextBox_Key_WORDS.Text + EnvironmentProbe.GetString(-353919554) & WordList + EnvironmentProbe.GetString(-354026867)
                    TextBox_Key_WORDS.Text = TextBox_Key_WORDS.Text + EnvironmentProbe.GetString(-353571565) & Replace(Format(DD1.Rows(z)(1), EnvironmentProbe.GetString(-354093154)), EnvironmentProbe.GetString(-354028885), EnvironmentProbe.GetString(-354028877)) + EnvironmentProbe.GetString(-353577115)
                End If
                TextBox_Key_WORDS.Text = TextBox_Key_WORDS.Text + Lingua + EnvironmentProbe.GetString(-354026867)

                ' Column 1 of each row in DD2 is a term to mark inside the entry's text.
                AppUtilities.CommandText = EnvironmentProbe.GetString(-353571530) : DD2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim NRighe As Integer = DD2.Rows.Count - 1

                ' NRighe is Count - 1, so every row of DD2 is visited.
                ' With no rows the highlighting loop does not run.
                For CurrentRow = 0 To NRighe
                    ' Both the text and the term are upper-cased and wrapped in the same
                    ' delimiter, so matching ignores case and counts a term only where that
                    ' delimiter surrounds it. POSIZIONE starts at 0, so the first search begins at
                    ' 1. Each later search starts one past the previous hit in Temp1, which is
                    ' rebuilt from the marked text every pass. Markers are placed around Len(term)
                    ' characters of Lingua at the found position, and the loop ends when InStr
                    ' returns 0.
                    POSIZIONE = 0
                    Do
                        POSIZIONE = POSIZIONE + 1
                        Temp1 = EnvironmentProbe.GetString(-354032587) + UCase(Lingua) + EnvironmentProbe.GetString(-354032587)
                        Temp2 = EnvironmentProbe.GetString(-354032587)
                        Temp5 = Temp2 & UCase(DD2.Rows(CurrentRow)(1)) & EnvironmentProbe.GetString(-354032587)
                        POSIZIONE = InStr(POSIZIONE, Temp1, Temp5)
                        If POSIZIONE > 0 Then

                            Lingua = Strings.Left(Lingua, POSIZIONE - 1) + EnvironmentProbe.GetString(-353981572) + Mid(Lingua, POSIZIONE, Len(DD2.Rows(CurrentRow)(1))) + EnvironmentProbe.GetString(-354110256) + Mid(Lingua, POSIZIONE + Len(DD2.Rows(CurrentRow)(1)))
                        End If

                    Loop Until POSIZIONE = 0

                Next

                ' CleanText runs on the marked text after all terms are processed and before it is
                ' written.
                AppUtilities.CleanText(Lingua)

                Filein.WriteLine(EnvironmentProbe.GetString(-354119576))
                Filein.WriteLine(Lingua)
                Filein.WriteLine(EnvironmentProbe.GetString(-354110256))
                Filein.WriteLine(EnvironmentProbe.GetString(-354110956))
                Filein.WriteLine(EnvironmentProbe.GetString(-354110956))
            Next

            ' The closing line is written once, after every entry.
            Filein.WriteLine(EnvironmentProbe.GetString(-354113626))
            FileClose(3)
        End Using

        ' The saved file is opened only after the Using block has closed the writer, so its
        ' content is complete.
        Process.Start(sf.FileName)

        Cursor.Current = Cursors.Default
        ' On success the list button returns, Button8 is disabled, and the keyword box replaces
        ' the tree box.
        Button_ListaText.Visible = True : Button8.Enabled = False
        TextBox_Key_WORDS.Visible = True : TextBox_Tree_WORDS.Visible = False

' Every early jump lands here and skips restoring the cursor and buttons. The jump made after the
' list button was hidden shows it again before jumping.
EXIT_SUB:
    End Sub

End Class

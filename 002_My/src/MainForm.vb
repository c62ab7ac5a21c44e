Imports Syncfusion.DocIO.DLS
Imports System.IO
Imports System.Text
Imports Syncfusion.Licensing
Imports System.Text.RegularExpressions
Imports SautinSoft

''' <summary>
''' Main analysis window, driven mostly through shared fields on AppUtilities rather than through
''' parameters. CommandText and FileSizeBytes carry each command and its scalar result, Labels(60)
''' carries the current target word, and LastErrorCode together with ColumnCount and LeftMargin tell
''' callers whether a step gave up. Because of this, the order of assignments around each call
''' matters.
''' </summary>
Friend NotInheritable Class MainForm

    ''' <summary>
    ''' Set only by PrepareCategoryTable. It is 1 when both tables that method checks already exist
    ''' and 0 otherwise; 0 makes the method build and bulk-copy the category table.
    ''' </summary>
    Private _hasTables As Short
    ''' <summary>
    ''' Set by TargetCombo_SelectedIndexChanged when the selected target fills ResultList with
    ''' exactly two items. SourceRadio_CheckedChanged reads it to keep AlternateRadio disabled when
    ''' the file source is chosen again.
    ''' </summary>
    Private _singleTarget As Boolean = False

#Region " Form "

    ''' <summary>
    ''' Runs a fixed list of RunConditionalUpdate calls, then resets the shared flags so that the
    ''' next form opened through AppUtilities starts from the same state. The name passed in debug
    ''' mode is passed again unconditionally a few calls later, so in debug mode that update runs
    ''' twice.
    ''' </summary>
    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If AppUtilities.IsDebugMode Then
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354203438))
        End If
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354355049))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354203411))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354355068))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354203438))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354354963))

        AppUtilities.IsStopped = False
        ' Clears Labels(0) through Labels(60) inclusive, which is 61 entries. StartButton_Click
        ' puts the target word into Labels(60), so it is emptied here as well.
        For index As Integer = 0 To 60
            AppUtilities.Labels(index) = ""
        Next
        ' These are the same values CloseButton_Click sets before closing, so they hold whether
        ' the form is closed by the button or by the window frame.
        AppUtilities.EndIndex = 15
        AppUtilities.IsLocked = False

        ' Disposing here releases the form's controls, including the RefreshTimer created in
        ' MainForm_Load.
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Registers the component licenses, styles and scales the window, then decides from the
    ''' database whether the target-word combo can be filled. It can also close the form immediately
    ''' when no usable word table is found.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AppUtilities.IsTrialMode = False
        AppUtilities.IsLocked = False

        Dim state As Integer
        Dim words As DataTable
        Dim index As Integer
        'Dim with the appropriate name the received license
        Dim license As New Nevron.NLicense("YOUR-NEVRON-LICENSE-KEY")
        ' The Syncfusion key must be registered before OpenButton_Click uses Syncfusion.DocIO's
        ' WordDocument to read .doc and .docx files.
        SyncfusionLicenseProvider.RegisterLicense("YOUR-SYNCFUSION-LICENSE-KEY")

        'Set the license on the manager
        Nevron.NLicenseManager.Instance.SetLicense(license)
        'It is highly recommended that you lock the license in order to prevent modifications
        Nevron.NLicenseManager.Instance.LockLicense = True

        Dim screenWidth, screenHeight As Integer
        Dim scaler As FormScaler

        ' The dark colours are applied before FormScaler and ApplyTheme run, so the later theming
        ' step sees the recoloured controls.
        If AppUtilities.IsAnimated Then
            AppUtilities.ApplyDarkColorsRecursive(Me, AppUtilities.HighlightColor, AppUtilities.BorderColor)
        End If

        AppUtilities.VerifyLicenseState()

        ' The timer is created in code, and its Tick handler is attached with AddHandler rather
        ' than a Handles clause. Ticking every 200 ms, RefreshTimer_Tick moves the bar one step,
        ' so a full sweep from 1 to 100 takes about 20 seconds.
        RefreshTimer = New System.Windows.Forms.Timer()
        RefreshTimer.Interval = 200 'refresh time of progress bar 

        AddHandler RefreshTimer.Tick, AddressOf RefreshTimer_Tick

        ProgressBar.Properties.Text = ""

        ' GridMenu_ItemClicked recognises a clicked item by comparing its text with these two
        ' texts. Both menu entries must therefore keep distinct captions.
        GridMenu.Items.Item(0).Text = AppUtilities.Messages(1735)
        GridMenu.Items.Item(1).Text = AppUtilities.Messages(1734)

        Me.Text = "Dictionary - Words co-occurrence plot (Triads)"

        MainGroup.Text = UCase("1.    Select the file of corpora")
        InfoLabel.Text = "2.    mark the option to analyse words interested by ym target"
        NoteLabel.Text = ""

        ' Labels(0) caches NoteLabel.Text, which was emptied just above. Labels(1) and Labels(59)
        ' are the two notes that SourceRadio_CheckedChanged swaps into NoteLabel for the file and
        ' text sources.
        AppUtilities.Labels(0) = NoteLabel.Text
        AppUtilities.Labels(1) = "Note: the loading of the wordnet requires a run time of seven minutes approx. "
        AppUtilities.Labels(59) = "NOTE. See documentation to configure this section"

        _toolTip.SetToolTip(CloseButton, AppUtilities.Messages(439))

        ' IsTrialMode goes from False, set at the start of this method, to True here.
        ' ImportDictionary sets it back to False before building a dictionary.
        AppUtilities.IsTrialMode = True

        screenWidth = Screen.PrimaryScreen.Bounds.Width
        screenHeight = Screen.PrimaryScreen.Bounds.Height

        ' FitToScreen receives the height before the width.
        scaler = New FormScaler
        scaler.FitToScreen(Me, screenHeight, screenWidth)

        AppUtilities.ApplyTheme(Me)

        ' state is 1 only when the word table exists and its query returns at least one row. A
        ' missing table and an empty result both lead to state 0.
        state = 1
        If Not AppUtilities.TableExists(EnvironmentProbe.dgh(-354066012)) Then
            state = 0
        End If
        words = New DataTable
        If state = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354208979)
            words = AppUtilities.FillDataTable(AppUtilities.CommandText)
            If words.Rows.Count < 1 Then
                state = 0
            End If
        End If
        ' For state 0 the scalar decides the outcome. A value of exactly 1 shows a message and
        ' closes the form at once. A value of 50 or more keeps the form open with TargetCombo and
        ' TopLabel disabled. Any other value, such as 0 or 2 to 49, shows a different message and
        ' disposes the form.
        If state = 0 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354361954)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            If AppUtilities.FileSizeBytes = 1 Then
                MsgBox(EnvironmentProbe.dgh(-354209128))
                MyBase.Dispose()
                Exit Sub
            End If
            If AppUtilities.FileSizeBytes >= 50 Then
                MsgBox(EnvironmentProbe.dgh(-354209128))
                TopLabel.Enabled = False
                TargetCombo.Enabled = False
                MainGroup.Text = EnvironmentProbe.dgh(-354209199)
            Else
                MsgBox(EnvironmentProbe.dgh(-354209249))
                MyBase.Dispose()
            End If
        Else
            ' Only the first column of each row is shown in the combo.
            TargetCombo.Items.Clear()
            For index = 0 To words.Rows.Count - 1
                TargetCombo.Items.Add(words.Rows(index)(0))
            Next
            AppUtilities.SecondaryText = EnvironmentProbe.dgh(-354203438)
            ' When that table exists, the update runs and no entry is selected. Otherwise
            ' selecting index 0 raises TargetCombo_SelectedIndexChanged, which fills ResultList
            ' for the first word.
            If AppUtilities.TableExists(AppUtilities.SecondaryText) Then
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354203438))
            Else
                TargetCombo.SelectedIndex = 0
            End If
            TargetCombo.Enabled = True
        End If
        NoteLabel.Text = AppUtilities.Labels(1)
    End Sub

    ''' <summary>
    ''' Keeps LeftGroup framing InfoLabel. For example, an InfoLabel with Top 100 and Height 20
    ''' gives LeftGroup Top 95 and Height 25, so both end at 120.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        LeftGroup.Top = InfoLabel.Top - 5
        LeftGroup.Height = InfoLabel.Height + 5
        LeftGroup.Width = InfoLabel.Width + 5
    End Sub

#End Region

#Region "CONTROLS"

    ''' <summary>
    ''' Both radios share this handler, and it reads sender.Checked late-bound. Switching from one
    ''' radio to the other fires the handler twice, but only the call for the radio that became
    ''' checked does any work. The DefaultRadio test comes first, so when it is also checked the
    ''' other branches are skipped.
    ''' </summary>
    Private Sub SourceRadio_CheckedChanged(sender As Object, e As EventArgs) Handles TextSourceRadio.CheckedChanged, FileSourceRadio.CheckedChanged
        ' Any change of source drops the chosen dictionary file. StartButton_Click therefore
        ' cannot run the dictionary build with a stale path after the user switched to text or
        ' file analysis.
        DictionaryLookup.Text = ""
        If sender.Checked Then
            If DefaultRadio.Checked = True Then
                StatusBox.Text = ""
                StatusBox.BackColor = Color.White
                ResultGrid.DataSource = Nothing
                ScoreTrackBar.TrackBarElement.Value = 0
                ResultGrid.Rows.Clear()
                ' Palette scheme 29 is the value ComputeCosineScores and ShowClassification use
                ' for scores below 0.5, and 21 is their value for higher scores. Resetting to 29
                ' returns the bar to the low-score look.
                ScoreTrackBar.Palette.Scheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
            ElseIf FileSourceRadio.Checked = True Then
                PrimaryRadio.Enabled = True
                TargetCombo.Enabled = True
                CountLabel.Text = "Select a single word"
                LeftGroup.Visible = True
                NoteLabel.Text = AppUtilities.Labels(1)
                NoteLabel.BackColor = Color.LightYellow
                NoteLabel.FillInfo.Gradient1 = Color.LightYellow
                NoteLabel.FillInfo.Gradient1 = Color.LightYellow
                ScoreTrackBar.TrackBarElement.Value = 0
                NoteLabel.Refresh()
                ScoreTrackBar.Palette.Scheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)

                ' When the last chosen target had only two list items, alternate mode is kept off
                ' and primary mode is forced. This matches what TargetCombo_SelectedIndexChanged
                ' did when that target was picked.
                If _singleTarget Then
                    AlternateRadio.Enabled = False
                    PrimaryRadio.Checked = True
                    PrimaryRadio.Enabled = True
                Else
                    PrimaryRadio.Checked = True
                End If
            ElseIf TextSourceRadio.Checked = True Then
                ' The text source is the mirror image of the file source: primary mode is disabled
                ' and alternate mode is forced. The grid and score from any earlier run are
                ' cleared so that stale results are not shown against new text.
                PrimaryRadio.Enabled = False
                AlternateRadio.Checked = True
                AlternateRadio.Enabled = True
                TargetCombo.Enabled = True
                LeftGroup.Visible = True
                CountLabel.Text = "Select an url"
                NoteLabel.Text = AppUtilities.Labels(59)
                NoteLabel.BackColor = Color.LightGray
                NoteLabel.FillInfo.Gradient1 = Color.LightGray
                NoteLabel.FillInfo.Gradient1 = Color.LightGray
                NoteLabel.Refresh()
                StatusBox.Text = ""
                StatusBox.BackColor = Color.White
                ScoreTrackBar.TrackBarElement.Value = 0
                ResultGrid.DataSource = Nothing
                ResultGrid.Rows.Clear()
                ScoreTrackBar.Palette.Scheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs one of two jobs. With DefaultRadio checked it builds a dictionary from the file in
    ''' DictionaryLookup. Otherwise it validates the target word and the text, counts word
    ''' frequencies, and hands off to ComputeAllTargets or ComputeTargetMatrix. In both paths,
    ''' LastErrorCode 1541 after a step means stop and reset the progress bar.
    ''' </summary>
    Private Sub StartButton_Click(sender As Object, e As EventArgs) Handles StartButton.Click
        Dim index As Integer
        Dim parts As String()
        Dim count As Integer
        Dim maxLength As Integer
        Dim paragraphs As Integer
        Dim suffix, sample As String
        Dim answer As Short

        If DefaultRadio.Checked = True Then
            suffix = Nothing
            If DictionaryLookup.Text = "" Then
                MsgBox("Please, you need to specify a text file with extension xls,xlsx, doc,docx, htm secont.xls, htm or pdf, containing the base forms to be recycled . Let's try again.")
            Else
                ' Only the last seven characters are tested. "words.dic.eng" gives "dic.eng" and
                ' is accepted, while "words.dic.eng.xls" gives "eng.xls" and is rejected.
                suffix = Strings.Right(DictionaryLookup.Text, 7)

                If suffix <> "dic.eng" Then
                    MsgBox("Please, specify a custom dictionary like *.dic.eng.xls; htm, doc, xls, pdf. Let's try again.")
                Else
                    AppUtilities.SecondaryText = EnvironmentProbe.dgh(-354203438)
                    If AppUtilities.TableExists(AppUtilities.SecondaryText) Then
                        ' MsgBox returns a MsgBoxResult, stored as a Short. Answering No empties
                        ' the file box and leaves before anything is imported.
                        Dim reply As Short = CShort(MsgBox("WHEN IT IS ACTIVATED, THE DOCUMENT-TERM MATRIX CAN PARTIALLY USE THIS CUSTOM DICTIONARY?" & vbNewLine & "              TO ACTIVATE IT, A MORPHOLOGICAL SECTION OF CODE IS REQUIRED.                          WANT GO ON?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, EnvironmentProbe.dgh(-354033533)))
                        If reply = MsgBoxResult.No Then
                            DictionaryLookup.Text = ""
                            Exit Sub
                        End If
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354203438))
                        LoadTargetWords()
                        TargetCombo.Refresh()
                    End If

                    ' The timer ticks through the Windows Forms message loop. The bar therefore
                    ' only advances while that loop runs during the synchronous ImportDictionary
                    ' call, for example while its modal chart dialog is open.
                    RefreshTimer.Start()

                    ProgressBar.Properties.Text = "Make the dictionary look-up table" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)

                    ProgressBar.Visible = True
                    ProgressBar.Enabled = True

                    AppUtilities.Labels(60) = DictionaryLookup.Text
                    ' ImportDictionary exits straight after ReportExporter2.ImportDataFile if
                    ' IsCollapsed is still True at that point. So whatever clears this flag
                    ' decides whether the rest of the build runs.
                    AppUtilities.IsStopped = True
                    AppUtilities.IsCollapsed = True

                    ImportDictionary()

                    AppUtilities.IsStopped = False
                    AppUtilities.IsCollapsed = False

                    ' ImportDictionary leaves LeftMargin at 99 after finishing its main branch, or
                    ' when ImportDataFile returns 99. It stays 2 when ImportDictionary left
                    ' through IsCollapsed or skipped that branch, and only then do the following
                    ' completion steps run here.
                    If AppUtilities.LeftMargin = 99 Then
                        Exit Sub
                    End If

                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354203438))
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354208528)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067577))
                    ' Reloading the combo after the build puts the new words, and possibly the
                    ' extra entry, in front of the user. LoadTargetWords also selects an entry,
                    ' which refreshes ResultList.
                    LoadTargetWords()

                    MsgBox("The dictionary building process is completed (it can be used)")
                    RefreshTimer.Stop()

                    ProgressBar.Properties.Value = 0
                    ProgressBar.Properties.Text = ""
                    ProgressBar.Refresh()
                    ProgressBar.Enabled = False
                    TargetCombo.Enabled = True
                End If
            End If
        Else
            ' The analysis path only starts when one of the two source radios is checked.
            If FileSourceRadio.Checked Or TextSourceRadio.Checked Then
                Dim pattern As String

                ' Text-source analysis needs the scalar to reach 10. Str pads non-negative numbers
                ' with a leading space, so a count of 3 shows as " 3" in the message.
                If TextSourceRadio.Checked Then
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354361954)
                    Dim activations As Integer = 0
                    AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, activations)
                    If activations < 10 Then
                        MsgBox("It is necessary an Your user license. Presently your number of activations is " & Str(activations) & ".If you need more trial, you can contact us by email")
                        Exit Sub
                    End If
                End If

                ' This test matches the extra entry that LoadTargetWords appends to the combo. For
                ' a non-text source that entry is refused in debug mode, and otherwise needs a
                ' stored count of at least 20.
                If TargetCombo.Text = EnvironmentProbe.dgh(-354208741) And Not TextSourceRadio.Checked Then
                    If AppUtilities.IsDebugMode Then
                        MsgBox(EnvironmentProbe.dgh(-354208713))
                        Exit Sub
                    End If
                    AppUtilities.CommandText = EnvironmentProbe.dgh(-354207850)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                    If AppUtilities.FileSizeBytes < 20 Then
                        MsgBox("Insufficient limit. Bow analysis requires atles 20 paragraphs ")
                        Exit Sub
                    End If
                End If

                If TargetCombo.Text = "" Then
                    MsgBox("Please, specify the word of interest for this analysis")
                    Exit Sub
                End If

                ' Labels(60) is how the target word reaches later steps. ComputeTargetMatrix
                ' passes it to BuildContingencyTable. It is set again just before counting, in
                ' case the combo changed during the prompts.
                AppUtilities.Labels(60) = TargetCombo.Text

                If DocumentBox.Text = "" Then
                    MsgBox("Please, specify a source text or an URL")
                    Exit Sub
                End If

                ' Checks sentence length on at most the first 1000 characters. The sample is split
                ' on . ! ? ; and :, count keeps the number of non-empty pieces, and maxLength
                ' keeps the longest piece. For "Cats sleep. Dogs run." the pieces are "Cats
                ' sleep", " Dogs run" and "", giving count 2 and maxLength 10.
                pattern = "[.!?;:]"
                sample = Strings.Left(DocumentBox.Text, 1000)
                parts = Nothing
                index = 0
                count = 0

                Console.WriteLine(sample)
                parts = Regex.Split(sample, pattern, RegexOptions.IgnoreCase)
                maxLength = 0
                For index = parts.GetLowerBound(0) To parts.GetUpperBound(0)
                    If parts(index).ToString = "" Then
                        count -= 1
                    End If
                    If Len(parts(index).ToString) > maxLength Then maxLength = Len(parts(index).ToString)
                    count += 1
                Next

                ' A count of exactly 1 means the sample holds one unbroken stretch of text, with
                ' no sentence break before the 1000-character cut.
                If count = 1 Then
                    MsgBox("Please, specify a long font text (ongoing paragraph). The text you have included is split by the characters ;.?: (semicolon, point, question mark,colon) hasn't longer paragraphs")
                    Exit Sub
                End If

                ' Any single piece longer than 50 characters in the sample refuses the whole run,
                ' even if the other sentences are short.
                If maxLength > 50 Then
                    MsgBox("Note. The sentences to be examined meet some lenght limit constriction. Let's try again. Thanks")
                    Exit Sub
                End If

                AppUtilities.CommandText = EnvironmentProbe.dgh(-354361954)
                paragraphs = 0
                AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, paragraphs)
                If FileSourceRadio.Checked Then
                    ' The file source asks about the chosen word, and the text source shows the
                    ' scalar as a paragraph count. Only Yes continues.
                    answer = CShort(MsgBox(EnvironmentProbe.dgh(-354208137) & TargetCombo.Text & EnvironmentProbe.dgh(-354207273), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, EnvironmentProbe.dgh(-354033533)))
                Else
                    answer = CShort(MsgBox("Would you you continue analysing the found lexicon-table associated to [ " & Str(paragraphs) & " ] web paragraphs? ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, EnvironmentProbe.dgh(-354033533)))
                End If
                If answer <> MsgBoxResult.Yes Then Exit Sub

                ScoreTrackBar.Palette.Scheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
                StatusBox.Text = ""
                StatusBox.BackColor = Color.White
                ResultGrid.DataSource = Nothing
                ResultGrid.Rows.Clear()

                RefreshTimer.Start()

                ProgressBar.Properties.Text = "Computing activity"
                ProgressBar.Visible = True
                ProgressBar.Enabled = True
                ProgressBar.Refresh()
                AppUtilities.Labels(60) = TargetCombo.Text

                ' LastErrorCode is set to 8775 and ColumnCount to 2 before CountWordFrequencies.
                ' Only 1541 is tested afterwards, and it means the count gave up.
                AppUtilities.LastErrorCode = 8775
                AppUtilities.ColumnCount = 2

                ReportExporter2.CountWordFrequencies(DocumentBox.Text)

                If AppUtilities.LastErrorCode = 1541 Then
                    ProgressBar.Properties.Value = 0
                    RefreshTimer.Stop()

                    ProgressBar.Properties.Text = ""
                    ProgressBar.Refresh()
                    ProgressBar.Enabled = False

                    Exit Sub
                End If

                ' ColumnCount is cleared here. ComputeAllTargets and the classification path of
                ' ComputeTargetMatrix set it to 1 when they succeed.
                AppUtilities.ColumnCount = 0

                ' The extra combo entry with a non-text source runs the whole-table
                ' classification. Everything else, including any entry with the text source, goes
                ' through ComputeTargetMatrix.
                If TargetCombo.Text = EnvironmentProbe.dgh(-354208741) And Not TextSourceRadio.Checked Then
                    ComputeAllTargets()
                Else
                    ComputeTargetMatrix()
                End If

                If AppUtilities.LastErrorCode = 1541 Then
                    ProgressBar.Properties.Value = 0
                    RefreshTimer.Stop()

                    ProgressBar.Properties.Text = ""
                    ProgressBar.Refresh()
                    ProgressBar.Enabled = False

                    Exit Sub
                End If

                ' Normal finish: the bar and timer are reset even though ShowClassification
                ' already stopped the timer, because ComputeCosineScores does not stop it.
                ProgressBar.Properties.Value = 0
                RefreshTimer.Stop()

                ProgressBar.Properties.Text = ""
                ProgressBar.Refresh()
                ProgressBar.Enabled = False
            End If

            AppUtilities.IsStopped = False
        End If
    End Sub

    ''' <summary>
    ''' Advances ProgressBar by one step per tick and wraps after 100. A value of 100 is reset to 0
    ''' and then becomes 1, so the bar cycles 1 to 100. The loop body runs at most once because of
    ''' Exit While, and it is skipped entirely when the form has no controls.
    ''' </summary>
    Private Sub RefreshTimer_Tick(sender As Object, e As EventArgs)
        Dim bar As Nevron.UI.WinForm.Controls.NProgressBar
        Dim controlCount As Integer = Me.Controls.Count
        Dim value As Integer
        Dim counter As Integer = 0

        While counter < controlCount
            bar = ProgressBar
            If bar IsNot Nothing Then
                value = bar.Properties.Value

                If value > 99 Then
                    value = 0
                End If

                value = value + 1
                bar.Properties.Value = value

                counter = counter + 1
            End If
            Exit While
        End While
    End Sub

    ''' <summary>
    ''' Clicking the dictionary box selects DefaultRadio, which is the radio that sends
    ''' StartButton_Click down the dictionary-building path.
    ''' </summary>
    Private Sub DictionaryLookup_Click(sender As Object, e As EventArgs) Handles DictionaryLookup.Click
        DefaultRadio.Checked = True
    End Sub

    ''' <summary>
    ''' Me.Close raises FormClosed, which sets the same two values again and does the rest of the
    ''' reset.
    ''' </summary>
    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        AppUtilities.EndIndex = 15
        AppUtilities.IsLocked = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Either mode leaves the score bar visible but disabled, so only code (ComputeCosineScores and
    ''' ShowClassification) changes its value.
    ''' </summary>
    Private Sub ModeRadio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlternateRadio.CheckedChanged, PrimaryRadio.CheckedChanged
        If PrimaryRadio.Checked = True Then
            ScoreTrackBar.Visible = True
            ScoreTrackBar.Enabled = False
        Else
            ScoreTrackBar.Visible = True
            ScoreTrackBar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds ResultList for the selected target and chooses which analysis mode is allowed. An
    ''' ordinary word takes its total from the first long of one command, and builds the list
    ''' command with the word inserted twice. The extra entry sums column 1 of a table instead. The
    ''' list's second column is then turned into percentages of that total.
    ''' </summary>
    Private Sub TargetCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TargetCombo.SelectedIndexChanged
        ResultList.Items.Clear()
        ResultList.Refresh()
        ResultList.Columns.Clear()
        ResultList.View = View.Details

        Dim total, index As Integer
        Dim target As String = TargetCombo.Text
        total = 0
        Dim totals As DataTable
        Dim exporter As ListViewExporter
        Dim itemCount As Integer

        If TargetCombo.Text <> EnvironmentProbe.dgh(-354208741) Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354004478)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            total = CInt(AppUtilities.FileSizeBytes)
            ' The target text is placed between three fixed command pieces, so the list always
            ' reflects the word currently shown in the combo.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353931404) & target & EnvironmentProbe.dgh(-354198532) & target & EnvironmentProbe.dgh(-354117844)
        Else
            AppUtilities.SecondaryText = EnvironmentProbe.dgh(-354203438)
            If AppUtilities.TableExists(AppUtilities.SecondaryText) Then
                total = 0
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354213032)
                totals = AppUtilities.FillDataTable(AppUtilities.CommandText)

                ' Each row's column 1 is added late-bound. Rows holding 3, 5 and 2 give a total of
                ' 10.
                For index = 0 To totals.Rows.Count - 1
                    total = total + totals.Rows(index)(1)
                Next
            Else
                Dim selectedValue As Integer = TargetCombo.SelectedIndex
                ' Without its table the extra entry cannot be analysed, so it is removed from the
                ' combo and the list stays empty. LoadTargetWords adds it back when the table
                ' exists again.
                TargetCombo.Items.Remove(EnvironmentProbe.dgh(-354208741))
                TargetCombo.Refresh()
                Exit Sub
            End If
        End If

        ' The list is cleared a second time so that ListViewExporter.LoadFromSql starts from an
        ' empty list and empty columns.
        ResultList.Items.Clear()
        ResultList.Refresh()
        ResultList.Columns.Clear()

        Dim suffix As String = String.Empty
        exporter = New ListViewExporter
        exporter.LoadFromSql(ResultList, AppUtilities.CommandText, suffix)

        itemCount = ResultList.Items.Count
        ' Exactly two list items marks a single target: alternate mode is disabled and primary
        ' mode is forced. Any other count reopens both modes, picking primary for the file source
        ' and alternate for the text source.
        If itemCount = 2 Then
            _singleTarget = True
            AlternateRadio.Enabled = False
            PrimaryRadio.Checked = True
            PrimaryRadio.Enabled = True
        Else
            If FileSourceRadio.Checked = True Then
                AlternateRadio.Enabled = True
                PrimaryRadio.Checked = True
                PrimaryRadio.Enabled = True
            Else
                AlternateRadio.Enabled = True
                AlternateRadio.Checked = True
                PrimaryRadio.Enabled = False
            End If
            _singleTarget = False
        End If

        ' The total is passed on as computed. A total of 0 makes ShowPercentages divide by zero in
        ' Double arithmetic, which gives an infinite or undefined value rather than an exception.
        ShowPercentages(total)
    End Sub

    ''' <summary>
    ''' Choosing a file whose name ends in "dic.eng" starts the build at once through
    ''' StartButton.PerformClick, so the user does not have to press Start.
    ''' </summary>
    Private Sub DictionaryLookup_FileSelected(sender As Object, e As EventArgs) Handles DictionaryLookup.FileSelected
        If Strings.Right(DictionaryLookup.Text, 7) = "dic.eng" Then
            DictionaryLookup_Validated(DictionaryLookup, New EventArgs)
            StartButton.PerformClick()
        End If
    End Sub

    Private Sub DictionaryLookup_Validated(sender As Object, e As EventArgs) Handles DictionaryLookup.Validated
    End Sub

    Private Sub ClearButton_Click(sender As Object, e As EventArgs) Handles ClearButton.Click
        DocumentBox.Clear()
    End Sub

    ''' <summary>
    ''' The help topic is shown with this form passed as its owner.
    ''' </summary>
    Private Sub HelpTopicButton_Click(sender As Object, e As EventArgs) Handles HelpTopicButton.Click
        AppUtilities.ShowHelpTopic(EnvironmentProbe.dgh(-354211033), Me)
    End Sub

#End Region

#Region "FUNCTION AND METHODS"

    ''' <summary>
    ''' Builds the document-term matrix for the extra target entry. It first reads two row counts
    ''' and refuses to continue with fewer than two terms. It then asks for confirmation on small
    ''' data, pivots the rows into a wide table and bulk-copies it, runs four commands, and finally
    ''' calls ShowClassification. Every failure sets LastErrorCode to 1541, which StartButton_Click
    ''' checks.
    ''' </summary>
    Private Sub ComputeAllTargets()
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354207389)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim row As Integer
        Dim source As DataTable
        Dim target As DataTable
        Dim column, innerColumn As Integer
        Dim newRow As DataRow
        Dim documentCount As Integer = CInt(AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354207456)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim termCount As Integer = CInt(AppUtilities.FileSizeBytes)
        Dim stats As DataTable
        Dim minimum As Integer

        If documentCount < 1 Then
            documentCount = 1
        End If
        ' Fewer than two terms cannot form a matrix, so the two working tables are updated and the
        ' run stops.
        If termCount < 2 Then
            MsgBox(EnvironmentProbe.dgh(-354207613) & Str(termCount) & EnvironmentProbe.dgh(-354207584), MsgBoxStyle.Exclamation, EnvironmentProbe.dgh(-354033533))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067471))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067562))
            AppUtilities.LastErrorCode = 1541
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354207629)
            stats = AppUtilities.FillDataTable(AppUtilities.CommandText)
            minimum = CInt(stats.Rows(0)(1))
            ' The prompt appears only when both limits are low. For example, a minimum of 30 with
            ' 3 terms asks the user, while a minimum of 30 with 5 terms continues silently.
            If minimum < 50 And termCount < 5 Then
                Dim answer As Short = CShort(MsgBox(EnvironmentProbe.dgh(-354206767) & Str(termCount) & EnvironmentProbe.dgh(-354206733), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, EnvironmentProbe.dgh(-354033533)))
                If answer <> MsgBoxResult.Yes Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067471))
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067562))
                    AppUtilities.LastErrorCode = 1541
                    Exit Sub
                End If
            End If
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067562))
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354206911)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354192692)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' The scalar is checked after the preparation command. Fewer than 2 means there is
            ' nothing to compare, so the run stops with 1541.
            If AppUtilities.FileSizeBytes < 2 Then
                MsgBox(EnvironmentProbe.dgh(-354206988))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067471))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067562))
                AppUtilities.LastErrorCode = 1541
            Else
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068779))
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354207063)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                Dim emptyValue As String = String.Empty
                ' FooterText is used as the command for FillDataTable straight after this call, so
                ' LoadColumnValues is what fills it in.
                AppUtilities.LoadColumnValues(AppUtilities.FooterText, emptyValue)
                source = AppUtilities.FillDataTable(AppUtilities.FooterText)
                ' Empty cells in the value columns become 0 so that the bulk copy receives
                ' numbers. Column 0, the row key, is left as it is.
                For row = 0 To source.Rows.Count - 1
                    For column = 1 To source.Columns.Count - 1
                        If IsDBNull(source.Rows(row)(column)) Then
                            source.Rows(row)(column) = 0
                        End If
                    Next
                Next

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353957551))
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353967727)
                target = New DataTable
                target.Columns.Add(EnvironmentProbe.dgh(-354079288))
                ' The create command lists the value columns, giving every column except the last
                ' one the same trailing piece. A VB For loop leaves its variable one past the
                ' upper bound, so the line after the loop uses the last column with its closing
                ' piece. With columns key, a, b and c, the loop adds a and b, ends with row at 3,
                ' and c closes the list.
                For row = 1 To source.Columns.Count - 2
                    AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.dgh(-354077902) & Trim(source.Columns(row).ColumnName.ToString) & EnvironmentProbe.dgh(-354077894)
                    target.Columns.Add(source.Columns(row).ColumnName.ToString)
                Next
                AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.dgh(-354077902) & Trim(source.Columns(row).ColumnName.ToString) & EnvironmentProbe.dgh(-354025791)
                target.Columns.Add(source.Columns(row).ColumnName.ToString)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                ' Each pivot row copies the key into the first column and the values by column
                ' name. The table built above must therefore have exactly the source's column
                ' names.
                For row = 0 To source.Rows.Count - 1
                    newRow = target.NewRow
                    newRow(EnvironmentProbe.dgh(-354079288)) = source.Rows(row)(0)
                    For innerColumn = 1 To source.Columns.Count - 1
                        newRow(source.Columns(innerColumn).ColumnName.ToString) = source.Rows(row)(innerColumn)
                    Next
                    target.Rows.Add(newRow)
                Next
                AppUtilities.BulkCopyValue(target, EnvironmentProbe.dgh(-353957551))

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068779))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354207218))
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354207203)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354206250)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354206313)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354206455)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354207218))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067562))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067471))

                ' ShowClassification reads the table just filled. ColumnCount 1 and LastErrorCode
                ' 0 then tell StartButton_Click that the run succeeded.
                ShowClassification()
                AppUtilities.ColumnCount = 1
                AppUtilities.LastErrorCode = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shares its opening checks with ComputeAllTargets but counts terms with a different command
    ''' and adds a second row-count check. After that, the text source runs ComputeCosineScores. An
    ''' ordinary word from a file runs the pivot half of BuildContingencyTable, the four commands
    ''' and ShowClassification.
    ''' </summary>
    Private Sub ComputeTargetMatrix()
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354207389)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim documentCount As Integer = CInt(AppUtilities.FileSizeBytes)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354206551)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim termCount As Integer = CInt(AppUtilities.FileSizeBytes)
        Dim stats As DataTable
        Dim minimum As Integer

        If documentCount < 1 Then
            documentCount = 1
        End If
        If termCount < 2 Then
            MsgBox(EnvironmentProbe.dgh(-354207613) & Str(termCount) & EnvironmentProbe.dgh(-354207584), MsgBoxStyle.Exclamation, EnvironmentProbe.dgh(-354033533))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067471))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067562))
            AppUtilities.LastErrorCode = 1541
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354207629)
            stats = AppUtilities.FillDataTable(AppUtilities.CommandText)
            minimum = CInt(stats.Rows(0)(1))
            If minimum < 50 And termCount < 5 Then
                Dim answer As Short = CShort(MsgBox(EnvironmentProbe.dgh(-354206767) & Str(termCount) & EnvironmentProbe.dgh(-354206733), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, EnvironmentProbe.dgh(-354033533)))
                If answer <> MsgBoxResult.Yes Then
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067471))
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067562))
                    AppUtilities.LastErrorCode = 1541
                    Exit Sub
                End If
            End If
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067562))
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354206911)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354192692)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            If AppUtilities.FileSizeBytes < 2 Then
                MsgBox(EnvironmentProbe.dgh(-354206988))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067471))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067562))
                AppUtilities.LastErrorCode = 1541
            Else
                ' A second count below 2 stops the run in the same way as the scalar check before
                ' it, but here LastErrorCode is set before the tables are updated.
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354205733)
                AppUtilities.FileSizeBytes = 0
                AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                If AppUtilities.FileSizeBytes < 2 Then
                    MsgBox(EnvironmentProbe.dgh(-354206988))
                    AppUtilities.LastErrorCode = 1541
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067471))
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067562))
                Else
                    If TextSourceRadio.Checked Then
                        ComputeCosineScores()
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354207218))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067562))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067471))
                    Else
                        If TargetCombo.Text <> EnvironmentProbe.dgh(-354208741) Then
                            ' BuildContingencyTable stops right after bulk-copying its pivot table
                            ' when LastErrorCode is 9999. Setting the code here limits it to that
                            ' part, and the code is cleared again once the call returns.
                            AppUtilities.LastErrorCode = 9999
                            BuildContingencyTable(AppUtilities.Labels(60))
                            AppUtilities.LastErrorCode = 0
                        Else
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354207218))
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067562))
                            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067471))
                            Exit Sub
                        End If
                        ' The four commands then run in the same order as in ComputeAllTargets, on
                        ' the pivot table just built, before the classification is shown.
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354207218))
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354207203)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354206250)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354206313)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354206455)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354207218))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067562))
                        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067471))

                        ShowClassification()
                        AppUtilities.ColumnCount = 1
                        AppUtilities.LastErrorCode = 0
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ranks the stored documents against the text just counted, by cosine similarity of TF-IDF
    ''' vectors. A query vector comes from one table and is scaled to unit length. The document
    ''' entries are reweighted with log inverse document frequency and scaled per document, then
    ''' compared. The ranking is written back and shown in ResultGrid, with the top score on
    ''' ScoreTrackBar.
    ''' </summary>
    Private Sub ComputeCosineScores()
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354205854)
        Dim index, position As Long
        Dim source As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim rowCount As Integer = source.Rows.Count
        ' The weights array is 1-based: a table of n rows fills weights(1) to weights(n) and
        ' leaves weights(0) at 0. Term ids read later index this array directly, so they must lie
        ' in 1 to n.
        Dim weights(rowCount) As Double
        Dim total As Integer = 0
        Dim norm As Single

        For index = 0 To source.Rows.Count - 1
            If IsDBNull(source.Rows(index)(1)) Then
                weights(index + 1) = 0
            Else
                weights(index + 1) = CDbl(source.Rows(index)(1))
                total = CInt(total + weights(index + 1))
            End If
        Next

        Try
            ' The vector is scaled to unit length. Weights of 3 and 4 give a norm of 25 and a
            ' square root of 5, so they become 0.6 and 0.8. Zero weights are skipped, so an
            ' all-zero vector stays zero instead of being divided by zero.
            For index = 1 To rowCount
                norm = norm + weights(index) ^ 2
            Next
            For index = 1 To rowCount
                If weights(index) <> 0 Then
                    weights(index) = weights(index) / Math.Sqrt(norm)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354040336))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354351020))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354351013)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        ' The literal 2 becomes part of the command text through string concatenation.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354350324) & 2 & EnvironmentProbe.dgh(-354350404)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068490))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354350546)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354349591)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354349671)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354349757)
        AppUtilities.FillDataTable(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354349801)
        Dim ranked As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' The new column numbers the rows 1, 2, 3 and so on in the order the command returned
        ' them, before the table is bulk-copied back.
        ranked.Columns.Add(EnvironmentProbe.dgh(-354061972))
        For index = 0 To ranked.Rows.Count - 1
            ranked.Rows(index)(EnvironmentProbe.dgh(-354061972)) = index + 1
        Next
        AppUtilities.BulkCopyValue(ranked, EnvironmentProbe.dgh(-354068490))

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354040336))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354349855)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068490))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354349355)
        Dim entries As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        ' From the way it is used below, each entry row holds a document id in column 0, a term id
        ' in column 1 and a weight in column 2. The rows must be grouped by document id for the
        ' offsets below to hold.
        Dim entryCount As Long = entries.Rows.Count
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354351020))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354350510)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        Dim documentCount As Long = AppUtilities.FileSizeBytes

        ' termIds and termWeights are 1-based by entry position. termFrequency counts how many
        ' entries carry each term id, which is that term's document frequency when every document
        ' lists a term once.
        Dim termIds(entryCount) As Single
        Dim termWeights(entryCount) As Single
        Dim termFrequency(rowCount + 1) As Integer
        Dim offsets(documentCount + 1) As Integer

        Try
            For index = 0 To entryCount - 1
                termIds(index + 1) = CSng(entries.Rows(index)(1))
                termWeights(index + 1) = CSng(entries.Rows(index)(2))
                ' offsets(d) becomes the first entry position of document d, and the sentinel
                ' after the loop closes the last document. Document ids 1, 1, 2, 3, 3, 3 give
                ' offsets 1, 3, 4 and 7, so the documents span positions 1–2, 3 and 4–6. Ids must
                ' run without gaps from 1 to the document count.
                termFrequency(CInt(entries.Rows(index)(1))) = termFrequency(CInt(entries.Rows(index)(1))) + 1
                If index = 0 Then
                    offsets(1) = 1
                ElseIf entries.Rows(index)(0) <> entries.Rows(index - 1)(0) Then
                    offsets(CInt(entries.Rows(index)(0))) = index + 1
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        offsets(documentCount + 1) = entryCount + 1

        Dim documents As Integer = CInt(documentCount)
        Dim norms(documents) As Single

        Try
            For index = 1 To documents
                For position = offsets(index) To offsets(index + 1) - 1
                    ' Each weight is multiplied by ln(documents / frequency), where the division
                    ' of two Integers with "/" gives a Double. With 10 documents and a term found
                    ' in 2, the factor is ln 5 ≈ 1.609, so a weight of 3 becomes about 4.83. A
                    ' term found in every document gets ln 1 = 0 and drops out.
                    termWeights(position) = termWeights(position) * Math.Log(documents / termFrequency(CInt(termIds(position))))
                    norms(index) = norms(index) + termWeights(position) ^ 2
                Next
            Next
            For index = 1 To documents
                For position = offsets(index) To offsets(index + 1) - 1
                    ' Each document is scaled to unit length. A document whose weights all became
                    ' 0 divides 0 by 0 and gets NaN, which is turned into 0 when the results are
                    ' written.
                    termWeights(position) = termWeights(position) / Math.Sqrt(norms(index))
                Next
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Dim similarities(documents) As Double
        Dim documentWeights, targetWeights As List(Of Double)
        Dim similarity As Double
        For index = 1 To documents
            documentWeights = New List(Of Double)
            targetWeights = New List(Of Double)
            ' Each document's weights are paired with the query weights for the same term ids.
            ' Only terms present in the document enter the two lists passed to
            ' Statistics.CosineSimilarity.
            For position = offsets(index) To offsets(index + 1) - 1
                documentWeights.Add(termWeights(position))
                targetWeights.Add(weights(CInt(termIds(position))))
            Next
            similarity = Statistics.CosineSimilarity(documentWeights, targetWeights)
            similarities(index) = similarity
        Next

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354206051))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354206033)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        Dim results As New DataTable
        results.Columns.Add(EnvironmentProbe.dgh(-354206100), System.Type.GetType("System.Int32"))
        results.Columns.Add(EnvironmentProbe.dgh(-354025857), System.Type.GetType("System.Double"))
        Dim resultRow As DataRow
        For index = 1 To documents
            ' NaN similarities become 0 so that every document still gets a row. Format rounds to
            ' three decimals, for example 0.87654 becomes "0.877", before the value goes into the
            ' Double column.
            If Double.IsNaN(similarities(index)) Then
                similarities(index) = 0
            End If
            resultRow = results.NewRow
            resultRow(EnvironmentProbe.dgh(-354206100)) = index
            resultRow(EnvironmentProbe.dgh(-354025857)) = Format(similarities(index), "0.000")
            results.Rows.Add(resultRow)
        Next
        AppUtilities.BulkCopyValue(results, EnvironmentProbe.dgh(-354206051))

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354206096))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354206202)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354206051))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354213411))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354213405)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354213673)
        Dim ranking As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' Renaming column 0 marks the grid as a ranking. ResultGrid_CellClick compares its header
        ' with this same text before writing a report for the clicked row.
        ranking.Columns(0).ColumnName = EnvironmentProbe.dgh(-354053229)
        ranking.Columns(1).ColumnName = EnvironmentProbe.dgh(-353996808)
        ranking.Columns(2).ColumnName = EnvironmentProbe.dgh(-354213885)

        ResultGrid.DataSource = Nothing
        ResultGrid.Rows.Clear()
        ResultGrid.Visible = True
        ResultGrid.DataSource = ranking
        ResultGrid.Columns(2).Width = 1200
        ResultGrid.Refresh()

        ' The top row's score is shown as a percentage, so 0.877 becomes 88 after CInt rounds
        ' 87.7. Below 0.5 the box turns green with palette 29, otherwise orange with palette 21.
        ' The ranking must hold at least one row, because Rows(0) is read directly.
        ScoreTrackBar.TrackBarElement.Value = CInt(ranking.Rows(0)(1) * 100)
        StatusBox.Text = EnvironmentProbe.dgh(-354213849) & Str(ranking.Rows(0)(0))

        If ranking.Rows(0)(1) < 0.5 Then
            StatusBox.BackColor = Color.YellowGreen
            ScoreTrackBar.Palette.Scheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Else
            StatusBox.BackColor = Color.Orange
            ScoreTrackBar.Palette.Scheme = CType(21, Nevron.UI.WinForm.Controls.ColorScheme)
        End If

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354206096))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354213411))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354040336))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068490))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354351020))
    End Sub

    ''' <summary>
    ''' Fills ResultGrid with one classification of the matrix columns against its last column.
    ''' Alternate mode shows similarity, distance and softmax weights for each column. Primary mode
    ''' marks the best-scoring column with 1 and all others with 0. It then highlights the best
    ''' column, sets the score bar and stops the progress timer.
    ''' </summary>
    Private Sub ShowClassification()
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354213833)
        Dim index, columnCount, size As Integer
        Dim scores() As Double
        Dim result As DataTable
        Dim names() As String
        Dim best As Integer
        Dim weights() As Double
        Dim cells(,) As Object
        Dim column As Integer
        Dim maximum As Single
        Dim matrix As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        columnCount = matrix.Columns.Count
        ReDim names(columnCount - 1)
        Dim minimum As Single
        Dim isSingle As Boolean
        Dim captions() As String
        Dim newRow As DataRow
        Dim worst, lastColumn As Integer
        Dim scoreRow As DataRow
        Dim similarity(,) As Double
        Dim sum As Double
        Dim highest As Double
        Dim highestIndex As Integer
        Dim distance(,) As Double
        Dim normalize As Boolean

        ' Only columns 1 to Count−2 are named. The last column is not shown and is the one every
        ' other column is measured against, as similarity(size, index).
        For index = 1 To columnCount - 2
            names(index) = matrix.Columns(index).ColumnName
        Next

        ReDim similarity(columnCount, columnCount)
        ReDim distance(columnCount, columnCount)
        ReDim scores(columnCount - 1)

        normalize = True
        ' The extra target entry is classified without normalisation, and every other target with
        ' it.
        If TargetCombo.Text = EnvironmentProbe.dgh(-354208741) Then
            normalize = False
        End If

        If AlternateRadio.Checked Then
            Statistics.ComputeColumnSimilarity(matrix, similarity, distance, normalize)
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354213833)
            Dim reloaded As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Statistics.ComputeColumnScores(reloaded, scores, normalize)
        End If

        result = New DataTable
        maximum = -99999.0F
        minimum = 99999.0F
        isSingle = False

        ' For alternate mode, weights are a softmax of ten times each similarity. Similarities of
        ' 0.2 and 0.3 give exp 2 ≈ 7.389 and exp 3 ≈ 20.086, a sum of 27.475, and weights of about
        ' 0.269 and 0.731.
        If AlternateRadio.Checked Then
            size = columnCount - 1
            ReDim weights(size)
            For index = 1 To size - 1
                weights(index) = Math.Exp(similarity(size, index) * 10)
                sum += weights(index)
            Next
            For index = 1 To size - 1
                weights(index) = weights(index) / sum
                weights(index) = CDbl(Format(weights(index), EnvironmentProbe.dgh(-354025613)))
            Next

            ' cells row 1 holds the formatted similarities and row 2 the formatted distances. The
            ' late-bound comparisons convert the text back to numbers: best is the column with the
            ' highest similarity, and worst the one with the lowest distance.
            ReDim cells(2, size)
            For index = 1 To size - 1
                cells(1, index) = Format(similarity(size, index), EnvironmentProbe.dgh(-354025613))
                cells(2, index) = Format(distance(size, index), EnvironmentProbe.dgh(-354025613))
                If cells(1, index) > maximum Then
                    maximum = CSng(cells(1, index))
                    best = index
                End If
                If cells(2, index) < minimum Then
                    minimum = CSng(cells(2, index))
                    worst = index
                End If
            Next

            ' The three result rows are labelled with these captions. Rows 1 and 2 come from
            ' cells, and row 3 from weights.
            ReDim captions(3)
            captions(1) = EnvironmentProbe.dgh(-354212885)
            captions(2) = EnvironmentProbe.dgh(-354212989)
            captions(3) = EnvironmentProbe.dgh(-354212956)

            result.Columns.Add(EnvironmentProbe.dgh(-354139418))
            For index = 1 To size - 1
                result.Columns.Add(names(index))
            Next

            For index = 1 To 3
                newRow = result.NewRow
                newRow(EnvironmentProbe.dgh(-354139418)) = captions(index)
                For column = 1 To size - 1
                    If index < 3 Then
                        newRow(names(column)) = cells(index, column)
                    Else
                        newRow(names(column)) = weights(column)
                    End If
                Next
                result.Rows.Add(newRow)
            Next
        Else
            ' Primary mode keeps only the winner: scores of 0.4, 0.9 and 0.1 become 0, 1 and 0.
            ' The strict comparison means that in a tie the first highest column wins.
            highest = -999999999
            highestIndex = 0
            For index = 1 To columnCount - 2
                If scores(index) > highest Then
                    highest = scores(index)
                    highestIndex = index
                End If
            Next
            For index = 1 To columnCount - 2
                If index = highestIndex Then
                    scores(index) = 1
                Else
                    scores(index) = 0
                End If
            Next

            ' lastColumn − 1 equals columnCount − 2, so this table has the same named columns as
            ' the score loop above.
            lastColumn = columnCount - 1
            result.Columns.Add(EnvironmentProbe.dgh(-354139418))
            For index = 1 To lastColumn - 1
                result.Columns.Add(names(index))
            Next

            scoreRow = result.NewRow
            scoreRow(EnvironmentProbe.dgh(-354139418)) = EnvironmentProbe.dgh(-354212932)
            For column = 1 To lastColumn - 1
                scoreRow(names(column)) = scores(column)
            Next
            result.Rows.Add(scoreRow)

            ' After the one-hot step, best is the column holding 1 and worst the first column
            ' holding 0. StatusBox then names the winner.
            For index = 1 To lastColumn - 1
                If scores(index) > maximum Then
                    maximum = CSng(scores(index))
                    best = index
                End If
                If scores(index) < minimum Then
                    minimum = CSng(scores(index))
                    worst = index
                End If
            Next
            isSingle = True
            StatusBox.Text = names(best)
        End If

        ResultGrid.DataSource = Nothing
        ResultGrid.Rows.Clear()
        ResultGrid.Visible = True
        ResultGrid.DataSource = result
        ' The caption column takes 1.5/5 of the grid width, so an 800-pixel grid gives 240.
        ResultGrid.Columns(0).Width = CInt(ResultGrid.Width * 1.5 / 5)
        For index = 1 To ResultGrid.ColumnCount - 1
            ResultGrid.Columns(index).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        ' Grid column index best lines up with names(best), because grid column 0 is the caption
        ' column and the names start at 1.
        ResultGrid.Columns(best).DefaultCellStyle.BackColor = Color.YellowGreen
        ResultGrid.Rows(0).Cells(best).Selected = True
        ResultGrid.Columns(0).Frozen = True

        If AlternateRadio.Checked Then
            ' Scrolling 20 pixels per column index moves the highlighted column towards the view.
            ResultGrid.HorizontalScrollingOffset = ResultGrid.HorizontalScrollingOffset + best * 20
        ElseIf isSingle Then
            ResultGrid.HorizontalScrollingOffset = ResultGrid.HorizontalScrollingOffset + best * 20
        End If

        If AlternateRadio.Checked Then
            ScoreTrackBar.Visible = True
            ScoreTrackBar.TrackBarElement.Value = CInt(maximum * 100)
            ' In alternate mode the status box and colour only change when the most similar column
            ' is also the nearest one by distance. Otherwise they keep what StartButton_Click set.
            If best = worst Then
                StatusBox.Text = names(worst)
                If maximum < 0.5 Then
                    StatusBox.BackColor = Color.YellowGreen
                    ScoreTrackBar.Palette.Scheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
                Else
                    StatusBox.BackColor = Color.Orange
                    ScoreTrackBar.Palette.Scheme = CType(21, Nevron.UI.WinForm.Controls.ColorScheme)
                End If
            End If
        Else
            ScoreTrackBar.Enabled = False
            ' This branch is only reached in primary mode, where isSingle was set to True, so the
            ' bar is set to 100 and the box turns orange.
            If isSingle Then
                ScoreTrackBar.TrackBarElement.Value = 100
            Else
                ScoreTrackBar.TrackBarElement.Value = 1
            End If
            If Not isSingle Then
                StatusBox.BackColor = Color.YellowGreen
                ScoreTrackBar.Palette.Scheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
            Else
                StatusBox.BackColor = Color.Orange
                ScoreTrackBar.Palette.Scheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
            End If
        End If

        ProgressBar.Properties.Value = 100
        RefreshTimer.Stop()
        ProgressBar.Properties.Text = ""
        ProgressBar.Refresh()
        ProgressBar.Enabled = False
        ' Updates the pivot table that ComputeAllTargets or BuildContingencyTable filled, once the
        ' grid no longer needs it.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353957551))
    End Sub

    ''' <summary>
    ''' Replaces each count in the second column with its share of total. With a total of 200, a
    ''' count of 25 gives "12.50%" and a count of 5 gives "02.50%" because of the "00.00" format.
    ''' The Short index limits the list to 32767 rows.
    ''' </summary>
    Private Sub ShowPercentages(ByRef total As Integer)
        Dim index As Short
        For index = 0 To ResultList.Items.Count - 1
            ResultList.Items.Item(index).SubItems(1).Text = Format(Val(ResultList.Items.Item(index).SubItems(1).Text) / total * 100, "00.00") & "%"
        Next

        ResultList.Refresh()
        ResultList.Columns.Item(0).Text = ""
        ResultList.Columns.Item(1).Text = ""
        ResultList.View = View.Details

        ResultList.Columns.Item(0).Text = "Lemma"
        ResultList.Columns.Item(1).Text = "Source"
        ' The two columns take 60% and 35% of the list width, leaving 5% spare.
        ResultList.Columns.Item(0).Width = CInt(ResultList.Width * 60 / 100)
        ResultList.Columns.Item(1).Width = CInt(ResultList.Width * 35 / 100)
    End Sub

    ''' <summary>
    ''' Builds the dictionary. It sets a run of shared values, imports the data file unless
    ''' LastErrorCode is 22222, shows a modeless wait dialog while categories and co-occurrences are
    ''' computed, and then creates and cleans the working tables. It ends either by flagging
    ''' LastErrorCode 21212 or by opening ChartForm2 modally, and ChartForm2's outcome decides
    ''' whether this form survives.
    ''' </summary>
    Private Sub ImportDictionary()
        AppUtilities.EndIndex = 0
        AppUtilities.TimestampBuffer(15) = 2
        AppUtilities.TimestampBuffer(7) = 0
        ' Labels(13) is assigned twice in this block, and the second assignment is the one that
        ' stays.
        AppUtilities.Labels(13) = EnvironmentProbe.dgh(-354026392)
        AppUtilities.HasUnsavedChanges = False
        AppUtilities.LeftMargin = 99
        AppUtilities.TimestampBuffer(16) = 2
        AppUtilities.Labels(13) = EnvironmentProbe.dgh(-354030486)
        AppUtilities.IsTrialMode = False

        Dim waitDialog As New SelectionDialog
        ' LeftMargin is set to 2 just before the import. A 99 found after
        ' ReportExporter2.ImportDataFile can therefore only have been set by that call, and it
        ' ends the build with the progress bar reset and the file box emptied.
        AppUtilities.LeftMargin = 2
        Dim chart As ChartForm2

        If AppUtilities.LastErrorCode <> 22222 Then
            ReportExporter2.ImportDataFile()
            If AppUtilities.LeftMargin = 99 Then
                RefreshTimer.Stop()
                ProgressBar.Properties.Value = 0
                ProgressBar.Properties.Text = ""
                ProgressBar.Refresh()
                ProgressBar.Enabled = False
                DictionaryLookup.Text = ""
                Exit Sub
            End If
            If AppUtilities.IsCollapsed Then
                Exit Sub
            End If
        End If

        ' ColumnCount 2 goes in before the two computations. If it is 99 after them, the
        ' table-building block below is skipped.
        AppUtilities.LastErrorCode = 2
        AppUtilities.ColumnCount = 2

        ' The dialog and both of its labels get the same OLE colour so that they read as one
        ' panel.
        waitDialog.BackColor = ColorTranslator.FromOle(12648447)
        waitDialog.HeadingLabel.BackColor = ColorTranslator.FromOle(12648447)
        waitDialog.SubheadingLabel.BackColor = ColorTranslator.FromOle(12648447)
        waitDialog.Text = AppUtilities.Messages(1410)
        waitDialog.HeadingLabel.Text = AppUtilities.Messages(407)
        waitDialog.SubheadingLabel.Text = UCase(AppUtilities.Messages(219))
        waitDialog.HeadingLabel.Visible = True
        waitDialog.SubheadingLabel.Visible = True
        waitDialog.DetailLabel.Visible = False
        waitDialog.DismissButton.Visible = False
        waitDialog.ApplyButton.Visible = False
        waitDialog.ExtraButton.Visible = False
        waitDialog.HelpIcon.Visible = False
        waitDialog.MarkerBox.Visible = True
        ' The dialog is shown modelessly and painted with Refresh before the long synchronous work
        ' starts, because no message loop runs until it is closed.
        waitDialog.Show()
        waitDialog.Refresh()

        PrepareCategoryTable()
        Statistics.ComputeWordCooccurrences()

        waitDialog.Close()

        If AppUtilities.ColumnCount <> 99 Then
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067529))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067636))
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354213070)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354381016)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' LeftMargin 99 is set here, and StartButton_Click reads it after this method returns
            ' to skip its own completion steps.
            AppUtilities.TopMargin = 8
            AppUtilities.LeftMargin = 99
            AppUtilities.TabIndex = AppUtilities.FileIndex
            AppUtilities.TimestampBuffer(13) = 3

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354347481))
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354212477)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354391440)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            ' TabIndex takes the fresh scalar before the first table check, but the create command
            ' still uses the old FileIndex. FileIndex itself is only refreshed from the second
            ' read, and only that new value goes into the second create command.
            AppUtilities.TabIndex = CShort(AppUtilities.FileSizeBytes)

            AppUtilities.SecondaryText = EnvironmentProbe.dgh(-354345792)
            If Not AppUtilities.TableExists(AppUtilities.SecondaryText) Then
                ' Str(7) gives " 7", so Trim is needed before the number is placed inside the
                ' command.
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354212652) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354212781)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354391440)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            AppUtilities.TabIndex = CShort(AppUtilities.FileSizeBytes)
            AppUtilities.FileIndex = AppUtilities.TabIndex

            AppUtilities.SecondaryText = EnvironmentProbe.dgh(-354025721)
            If Not AppUtilities.TableExists(AppUtilities.SecondaryText) Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354380333) & Trim(Str(AppUtilities.FileIndex)) & EnvironmentProbe.dgh(-354380389)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            ' These updates run in a fixed order, after both tables are ensured and before the
            ' result is shown.
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067489))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354040601))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067471))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354040577))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067577))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067562))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067557))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354040427))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067529))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067636))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067612))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067596))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067709))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067674))

            ' Labels(60) still holds the dictionary path set by StartButton_Click. A match with
            ' this text, together with Labels(62) differing from the other text, skips the chart
            ' and updates four tables instead.
            If AppUtilities.Labels(60) = EnvironmentProbe.dgh(-354212032) And AppUtilities.Labels(62) <> EnvironmentProbe.dgh(-354026392) Then
                AppUtilities.LastErrorCode = 21212
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354069576))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354040336))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354345792))
                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354067674))
            Else
                AppUtilities.TimestampBuffer(13) = 3
                AppUtilities.IsDirty = True
                AppUtilities.LoadLocalizedTexts()
                AppUtilities.IsLocked = True
                AppUtilities.IsDirty = True
                AppUtilities.IsTrialMode = False

                ' The chart opens modally. A LastErrorCode of 69 when it closes keeps this form
                ' shown; any other value disposes it, and the window state is set to maximised.
                chart = New ChartForm2
                chart.ShowDialog(Me)
                If AppUtilities.LastErrorCode <> 69 Then
                    MyBase.Dispose()
                End If

                If AppUtilities.LastErrorCode = 69 Then
                    AppUtilities.IsDirty = False
                    MyBase.Show()
                    AppUtilities.CloseOpenForms()
                Else
                    WindowState = FormWindowState.Maximized
                    AppUtilities.CloseOpenForms()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the category table only when either of the two tables is missing. Each row from the
    ''' source command gets a code made of a fixed prefix and its position, the source value, and
    ''' its 1-based sequence number. It writes to the same table it checks, so a second call finds
    ''' both tables and does nothing.
    ''' </summary>
    Private Sub PrepareCategoryTable()
        _hasTables = 0
        Dim index As Integer
        Dim categories As DataTable
        Dim newRow As DataRow
        Dim suffix As String
        Dim source As DataTable

        If AppUtilities.TableExists(EnvironmentProbe.dgh(-354067577)) Then
            If AppUtilities.TableExists(EnvironmentProbe.dgh(-354067596)) Then
                _hasTables = 1
            End If
        End If

        If _hasTables = 0 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354212003)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353957041)
            source = AppUtilities.FillDataTable(AppUtilities.CommandText)

            categories = New DataTable
            categories.Columns.Add(EnvironmentProbe.dgh(-354079288))
            categories.Columns.Add(EnvironmentProbe.dgh(-354025640))
            categories.Columns.Add(EnvironmentProbe.dgh(-354150289))

            For index = 0 To source.Rows.Count - 1
                suffix = Nothing
                ' Positions 1 to 9 get an extra fixed piece before the number, and positions 10
                ' and above use the number alone. So index 0 gives that piece followed by "1", and
                ' index 9 gives "10".
                If index < 9 Then
                    suffix = EnvironmentProbe.dgh(-354053509) & Format(Trim(Str(index + 1)), "")
                Else
                    suffix = Format(Trim(Str(index + 1)), "")
                End If
                newRow = categories.NewRow
                newRow(EnvironmentProbe.dgh(-354079288)) = EnvironmentProbe.dgh(-354121708) & suffix
                newRow(EnvironmentProbe.dgh(-354025640)) = source.Rows(index)(0)
                newRow(EnvironmentProbe.dgh(-354150289)) = index + 1
                categories.Rows.Add(newRow)
            Next

            AppUtilities.BulkCopyValue(categories, EnvironmentProbe.dgh(-354067596))
        End If
    End Sub

    ''' <summary>
    ''' Builds the contingency tables for one target word. It runs commands with the word inserted,
    ''' pivots the rows into a wide table, and stops there when LastErrorCode is 9999. Otherwise it
    ''' reads the counts, converts them with Statistics.ComputeColumnPercentages, and stores them
    ''' under columns named after the target's labels. Finally it can save every score of at least
    ''' 3.84 to a text file.
    ''' </summary>
    Private Sub BuildContingencyTable(ByRef target As String)
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim measure, emptyValue As String
        Dim source, wide As DataTable
        Dim terms, counts As DataTable
        Dim rowCount, lastColumn As Long
        Dim columnTotals() As Integer
        Dim values(,) As Single
        Dim normalize As Boolean
        Dim weighted, labelsTable As DataTable
        Dim rounded As Short
        Dim threshold As Single
        Dim exists As Short
        Dim fileName As String
        Dim saveDialog As SaveFileDialog
        Dim outputPath As String
        Dim newRow As DataRow

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354212040))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354212140)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068779))

        measure = String.Empty
        ' ColumnMode 1 selects one text for measure and any other value the second text.
        If AppUtilities.ColumnMode = 1 Then
            measure = EnvironmentProbe.dgh(-353956129)
        Else
            measure = EnvironmentProbe.dgh(-353956114)
        End If

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353963028))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353956099) & target & EnvironmentProbe.dgh(-353961095) & target & EnvironmentProbe.dgh(-353961382)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354212167)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353963028))

        emptyValue = String.Empty
        AppUtilities.LoadColumnValues(AppUtilities.FooterText, emptyValue)
        source = AppUtilities.FillDataTable(AppUtilities.FooterText)
        For i = 0 To source.Rows.Count - 1
            For j = 1 To source.Columns.Count - 1
                If IsDBNull(source.Rows(i)(j)) Then
                    source.Rows(i)(j) = 0
                End If
            Next
        Next

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353957551))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-353967727)
        wide = New DataTable
        wide.Columns.Add(EnvironmentProbe.dgh(-354079288))
        ' The pivot uses the same steps as ComputeAllTargets, including the last column that is
        ' taken from the loop variable after the loop ends.
        For i = 1 To source.Columns.Count - 2
            AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.dgh(-354077902) & Trim(source.Columns(i).ColumnName.ToString) & EnvironmentProbe.dgh(-354077894)
            wide.Columns.Add(source.Columns(i).ColumnName.ToString)
        Next
        AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.dgh(-354077902) & Trim(source.Columns(i).ColumnName.ToString) & EnvironmentProbe.dgh(-354025791)
        wide.Columns.Add(source.Columns(i).ColumnName.ToString)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        For i = 0 To source.Rows.Count - 1
            newRow = wide.NewRow
            newRow(EnvironmentProbe.dgh(-354079288)) = source.Rows(i)(0)
            For j = 1 To source.Columns.Count - 1
                newRow(source.Columns(j).ColumnName.ToString) = source.Rows(i)(j)
            Next
            wide.Rows.Add(newRow)
        Next
        AppUtilities.BulkCopyValue(wide, EnvironmentProbe.dgh(-353957551))
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068779))

        ' Only ComputeTargetMatrix sets 9999 before calling here, so its calls end after the pivot
        ' table is written.
        If AppUtilities.LastErrorCode <> 9999 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354211444)
            source = AppUtilities.FillDataTable(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354211561)
            terms = AppUtilities.FillDataTable(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-353966458)
            counts = AppUtilities.FillDataTable(AppUtilities.CommandText)

            rowCount = counts.Rows.Count
            lastColumn = counts.Columns.Count - 1

            ' More than 10000 count rows is refused with a message, and nothing is computed or
            ' saved.
            If rowCount > 10000 Then
                MsgBox(AppUtilities.Messages(253), MsgBoxStyle.Exclamation, EnvironmentProbe.dgh(-354033533))
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Else
                ' columnTotals gets at least 251 slots: 12 value columns still give 0 to 250,
                ' while 300 give 0 to 300. values is read from index 1 for both the column and the
                ' row.
                ReDim columnTotals(CInt(Math.Max(250, lastColumn)))
                ReDim values(lastColumn, rowCount)

                For i = 0 To counts.Rows.Count - 1
                    For j = 1 To counts.Columns.Count - 1
                        ' Column totals are summed late-bound while each count is copied into
                        ' values. ComputeColumnPercentages receives both and rewrites values in
                        ' place.
                        columnTotals(j) = columnTotals(j) + counts.Rows(i)(j)
                        values(j, i + 1) = CSng(counts.Rows(i)(j))
                    Next
                Next

                normalize = True
                AppUtilities.LastErrorCode = 1911
                Statistics.ComputeColumnPercentages(columnTotals, values, rowCount, lastColumn, normalize)

                AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353957533))
                weighted = New DataTable
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353931404) & target & EnvironmentProbe.dgh(-353966530) & target & EnvironmentProbe.dgh(-353956027) & target & EnvironmentProbe.dgh(-354117844)
                labelsTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-353965598)
                weighted.Columns.Add(EnvironmentProbe.dgh(-354121106))
                ' The create command gives every label except the last the same column piece, and
                ' the last label its closing piece. The weighted table gets matching Double
                ' columns, so counts' column names must be these labels for the row copy below to
                ' find them.
                For k = 0 To labelsTable.Rows.Count - 2
                    AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.dgh(-354077902) & labelsTable.Rows(k)(0) & EnvironmentProbe.dgh(-354121043)
                    weighted.Columns.Add(CStr(labelsTable.Rows(k)(0)), System.Type.GetType("System.Double"))
                Next
                k = labelsTable.Rows.Count - 1
                AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.dgh(-354077902) & labelsTable.Rows(k)(0) & EnvironmentProbe.dgh(-354121027)
                weighted.Columns.Add(CStr(labelsTable.Rows(k)(0)), System.Type.GetType("System.Double"))
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                For i = 0 To counts.Rows.Count - 1
                    newRow = weighted.NewRow
                    newRow(EnvironmentProbe.dgh(-354121106)) = counts.Rows(i)(0)
                    For j = 1 To counts.Columns.Count - 1
                        newRow(counts.Columns(j).ColumnName.ToString) = values(j, i + 1)
                    Next
                    weighted.Rows.Add(newRow)
                Next
                AppUtilities.BulkCopyValue(weighted, EnvironmentProbe.dgh(-353957533))

                If AppUtilities.LastErrorCode = 9999 Then
                    Exit Sub
                End If

                ' The grid is bound to counts but kept hidden while the file is written.
                AppUtilities.IncludeTotals = True
                ResultGrid.DataSource = Nothing
                ResultGrid.Rows.Clear()
                ResultGrid.Visible = False
                ResultGrid.DataSource = counts
                ResultGrid.Columns(0).HeaderCell.Value = EnvironmentProbe.dgh(-354046326)
                ResultGrid.Columns(0).Frozen = True

                exists = 0
                ' If the weighted table was not created, nothing is saved and the progress bar is
                ' left running.
                If AppUtilities.TableExists(EnvironmentProbe.dgh(-353957533)) Then
                    exists = 1
                End If
                If exists = 0 Then
                    Exit Sub
                End If

                ProgressBar.Properties.Value = 100
                RefreshTimer.Stop()
                ProgressBar.Properties.Text = ""
                ProgressBar.Refresh()
                ProgressBar.Enabled = False

                fileName = UCase(AppUtilities.DomainName) & EnvironmentProbe.dgh(-354211653)
                saveDialog = New SaveFileDialog
                saveDialog.FileName = fileName
                saveDialog.Filter = EnvironmentProbe.dgh(-354135767)
                saveDialog.Title = EnvironmentProbe.dgh(-354135860)
                saveDialog.InitialDirectory = AppUtilities.DataFolderPath

                If saveDialog.ShowDialog <> System.Windows.Forms.DialogResult.OK Or saveDialog.FileName = "" Then
                    ProgressBar.Visible = False
                Else
                    outputPath = saveDialog.FileName
                    AppUtilities.DeleteFileIfExists(outputPath)
                    ' The file was deleted just before, so opening it for appending starts an
                    ' empty file. Encoding.UTF8 writes a byte-order mark at its start.
                    Using writer As New StreamWriter(saveDialog.FileName, True, Encoding.UTF8)
                        threshold = 3.84F
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353978750)
                        Dim scores As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                        For i = 1 To scores.Columns.Count - 1
                            For j = 0 To scores.Rows.Count - 1
                                If Not IsDBNull(scores.Rows(j)(i)) Then
                                    If Val(scores.Rows(j)(i)) >= threshold Then
                                        Dim line As String = Nothing
                                        ' Mid from position 4 drops the first three characters of
                                        ' the column name before it is upper-cased, so a column
                                        ' "abcWORD" is written as "WORD".
                                        line = Trim(UCase(Mid(scores.Columns(i).ColumnName, 4, Len(scores.Columns(i).ColumnName)))) & EnvironmentProbe.dgh(-354084397)
                                        line = line & Trim(UCase(scores.Rows(j)(0))) & EnvironmentProbe.dgh(-354084397)
                                        ' Math.Round rounds halves to even and values above 999
                                        ' are capped. The test after it turns exact halves upward:
                                        ' 4.5 rounds to 4, the remainder is 0.5, so 5 is written,
                                        ' while 5.5 already rounds to 6.
                                        If Int(Math.Round(Val(scores.Rows(j)(i)))) > 999 Then
                                            rounded = 999
                                        Else
                                            rounded = CShort(Int(Math.Round(Val(scores.Rows(j)(i)))))
                                        End If
                                        If rounded < 999 And scores.Rows(j)(i) - rounded >= 0.5 Then
                                            rounded = CShort(rounded + 1)
                                        End If
                                        line &= Trim(Str(rounded))
                                        writer.WriteLine(line)
                                    End If
                                End If
                            Next
                        Next
                    End Using

                    ' The four working tables are updated only after a successful save. When the
                    ' dialog is cancelled they are left as they are.
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354212040))
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353957533))
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353957551))
                    AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-354068779))
                    MsgBox(EnvironmentProbe.dgh(-354058072))
                    ProgressBar.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refills TargetCombo from the word table. When a second table exists it appends the extra
    ''' entry and selects it, its index being the row count; otherwise it selects the first word.
    ''' Either selection raises TargetCombo_SelectedIndexChanged. Without that table the word query
    ''' must return at least one row, because index 0 has to exist.
    ''' </summary>
    Private Sub LoadTargetWords()
        Dim words As New DataTable
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354211755)
        words = AppUtilities.FillDataTable(AppUtilities.CommandText)

        TargetCombo.Items.Clear()

        Dim index As Integer
        For index = 0 To words.Rows.Count - 1
            TargetCombo.Items.Add(words.Rows(index)(0))
        Next
        AppUtilities.SecondaryText = EnvironmentProbe.dgh(-354203438)
        If AppUtilities.TableExists(AppUtilities.SecondaryText) Then
            TargetCombo.Items.Add(EnvironmentProbe.dgh(-354208741))
            TargetCombo.SelectedIndex = words.Rows.Count
        Else
            TargetCombo.SelectedIndex = 0
        End If
        TargetCombo.Enabled = True
    End Sub

    ''' <summary>
    ''' Any exception while reading the resource yields fallback. A key that is simply missing makes
    ''' ResourceManager.GetString return Nothing, which is passed back as it is.
    ''' </summary>
    Private Function GetResourceText(key As String, fallback As String) As String
        Dim text As String
        Try
            text = AppUtilities.Resources.GetString(key, AppUtilities.CurrentCulture)
        Catch ex As Exception
            text = fallback
        End Try
        Return text
    End Function

#End Region

#Region "Menu "

    ''' <summary>
    ''' Items are told apart by their text, which ToolStripItem.ToString returns, so renaming a menu
    ''' item breaks its case here.
    ''' </summary>
    Private Sub EditMenu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles EditMenu.ItemClicked
        Dim item As String
        item = e.ClickedItem.ToString
        EditMenu.Hide()
        Select Case item
            Case "Past"
                If Clipboard.ContainsText(TextDataFormat.UnicodeText) = True Then
                    ' The clipboard text replaces the current selection, or is inserted at the
                    ' caret when nothing is selected.
                    DocumentBox.SelectedText = Clipboard.GetData(DataFormats.UnicodeText).ToString
                End If
            Case "Clear"
                DocumentBox.Clear()
            Case "Upload"
                OpenButton_Click(OpenButton, New EventArgs)
        End Select
    End Sub

    ''' <summary>
    ''' Loads a document's text into DocumentBox according to its extension. Word files go through
    ''' DocIO, with a second extractor if DocIO throws. PDF goes through PdfFocus, RTF through an
    ''' off-screen RichTextBox, and one plain extension through a StreamReader. Any other extension
    ''' leaves content empty, so the box is cleared. Text of 100000 characters or more is refused.
    ''' </summary>
    Private Sub OpenButton_Click(sender As Object, e As EventArgs) Handles OpenButton.Click
        DocumentBox.Clear()

        OpenDialog.Filter = GetResourceText(EnvironmentProbe.dgh(-354172927), EnvironmentProbe.dgh(-354172874)) & EnvironmentProbe.dgh(-354171968)
        OpenDialog.FileName = ""

        Dim content, fileName, extension As String
        Dim pdfFocus As PdfFocus
        Dim pdfText As String
        Dim rich As RichTextBox

        'Open the dialog and return DialogResult.OK if the user clicked
        If OpenDialog.ShowDialog = Global.System.Windows.Forms.DialogResult.OK Then
            'Clear the current text
            DocumentBox.Text = ""
            DocumentBox.Refresh()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            content = ""
            extension = ""

            fileName = OpenDialog.FileName

            extension = System.IO.Path.GetExtension(fileName)

            Dim reader As StreamReader
            Dim length As Integer

            If extension.ToUpper = ".DOC" OrElse extension.ToUpper = ".DOCX" Then
                ' If DocIO throws, the file is tried again with the other extractor, and only a
                ' second failure is reported.
                Try
                    'Load an existing Word document into DocIO instance
                    Using document As New WordDocument(fileName)
                        content = document.GetText
                    End Using
                Catch
                    Try
                        Dim extractor As New Code7248.word_reader.TextExtractor(fileName)
                        content = extractor.ExtractText()
                    Catch ex As Exception
                        MessageBox.Show(fileName & EnvironmentProbe.dgh(-354032587) & GetResourceText(EnvironmentProbe.dgh(-354172021), EnvironmentProbe.dgh(-354171976)) & EnvironmentProbe.dgh(-354172070) & ex.Message)
                    End Try
                End Try

            ElseIf extension.ToUpper = ".PDF" Then
                pdfFocus = New PdfFocus()
                pdfFocus.Serial = "YOUR-PDFFOCUS-SERIAL"
                'OPEN DOCUMENT
                pdfFocus.OpenPdf(fileName)

                ' Both Return statements sit inside this Try, so the Finally block still closes
                ' the PDF before the method leaves.
                Try
                    If pdfFocus.PageCount > 0 Then
                        pdfText = pdfFocus.ToText()
                        If pdfText = "" Then
                            MsgBox(EnvironmentProbe.dgh(-353955598))
                            Return
                        End If
                        content = pdfText
                    Else
                        MsgBox(EnvironmentProbe.dgh(-353955766))
                        Return
                    End If
                Catch ex As Exception
                    content = ""
                    MessageBox.Show(ex.Message)
                Finally
                    pdfFocus.ClosePdf()
                End Try

            ElseIf extension.ToUpper = ".RTF" Then
                ' The RichTextBox is never shown. It only parses the RTF so that its Text property
                ' gives plain text.
                rich = New RichTextBox()
                Try
                    Dim sample As String = System.IO.File.ReadAllText(fileName)
                    rich.Rtf = sample
                    content = rich.Text
                Catch ex As Exception
                    content = ""
                    MessageBox.Show(ex.Message)
                End Try

            ElseIf extension.ToUpper = EnvironmentProbe.dgh(-353916248) Then
                ' Encoding.Default reads the file in the system's ANSI code page, or as UTF-8 on
                ' runtimes where that is the default.
                reader = New StreamReader(fileName, System.Text.Encoding.Default)
                content = reader.ReadToEnd()
                reader.Close()
            End If

            length = content.Length
            ' Content at or over the limit is refused, and the box stays empty because it was
            ' cleared before reading.
            If length < 100000 Then
                DocumentBox.Text = content
            Else
                MsgBox(EnvironmentProbe.dgh(-354210966))
            End If
        End If
    End Sub

#End Region

#Region "CONTEXT MENU DATAGRIDVIEW1 "

    ''' <summary>
    ''' The clicked item is matched against the captions set in MainForm_Load. Case expressions are
    ''' tested in order, so if both captions were equal the Excel export would always win.
    ''' </summary>
    Private Sub GridMenu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles GridMenu.ItemClicked
        GridMenu.Hide()

        Dim item As String = e.ClickedItem.ToString
        Dim grid As DataGridView = ResultGrid
        Dim fileName As String = EnvironmentProbe.dgh(-354210880)

        Select Case item
            Case GridMenu.Items.Item(0).Text
                AppUtilities.ExportGridToExcel(grid, fileName)
            Case GridMenu.Items.Item(1).Text
                Dim matrixName As String = EnvironmentProbe.dgh(-353939631)
                AppUtilities.ExportGridToDelimited(grid, matrixName)
        End Select
    End Sub

#End Region

#Region "DATAGRID .."

    ''' <summary>
    ''' Only acts on the ranking grid made by ComputeCosineScores, whose first header this test
    ''' matches, and ignores clicks on the header row. It builds a report for the clicked row's word
    ''' from two queries, lets the user pick a file, writes the report and opens the saved file.
    ''' </summary>
    Private Sub ResultGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ResultGrid.CellClick
        Dim writer As StreamWriter
        Dim saveDialog As SaveFileDialog
        Dim report, fileName As String
        Dim i, j As Integer
        Dim target As String
        Dim occurrences, features As DataTable

        If ResultGrid.Columns(0).HeaderCell.Value = EnvironmentProbe.dgh(-354053229) Then
            Dim heading As String
            Dim occurrenceCount As Integer

            If e.RowIndex < 0 Then Exit Sub

            target = ResultGrid.Rows(e.RowIndex).Cells(0).Value.ToString
            report = String.Empty
            heading = UCase(AppUtilities.Messages(499)) & EnvironmentProbe.dgh(-354159106) & target

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354159404) & target & EnvironmentProbe.dgh(-354159446)
            occurrences = AppUtilities.FillDataTable(AppUtilities.CommandText)
            occurrenceCount = occurrences.Rows.Count

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354210851) & target & EnvironmentProbe.dgh(-354210924)
            features = AppUtilities.FillDataTable(AppUtilities.CommandText)

            report = EnvironmentProbe.dgh(-354210909)
            For i = 0 To features.Rows.Count - 1
                ' Column 1 of each feature row is appended after a fixed separator, and the
                ' occurrences below contribute column 2 in the same way.
                report = report & EnvironmentProbe.dgh(-354318451) + features.Rows(i)(1)
            Next

            report &= EnvironmentProbe.dgh(-354159592)

            For j = 0 To occurrenceCount - 1
                report = report & EnvironmentProbe.dgh(-354032587) + occurrences.Rows(j)(2)
            Next

            fileName = EnvironmentProbe.dgh(-354210990)
            fileName &= ".txt"

            saveDialog = New SaveFileDialog
            saveDialog.FileName = fileName
            saveDialog.Filter = EnvironmentProbe.dgh(-354109448)
            'Set the Title.
            saveDialog.Title = EnvironmentProbe.dgh(-354109545)
            'Set the Initial Directory.
            saveDialog.InitialDirectory = AppUtilities.DataFolderPath
            'Check if user has clicked ok or not.
            If saveDialog.ShowDialog <> System.Windows.Forms.DialogResult.OK Or saveDialog.FileName = "" Then
                Return
            End If

            Dim outputPath As String = saveDialog.FileName
            AppUtilities.DeleteFileIfExists(outputPath)
            ' The old file was deleted just before, so appending writes a new file, in UTF-8
            ' without a byte-order mark because no encoding is given.
            writer = New StreamWriter(saveDialog.FileName, True)

            Try
                writer.WriteLine("SLT (summarized document; single lemma which co-occurrences meet some lower bound in the dictionary")
                writer.WriteLine(EnvironmentProbe.dgh(-354159520) & fileName & EnvironmentProbe.dgh(-354109521))
                writer.WriteLine("")
                writer.WriteLine("")
                ' Today and TimeOfDay are turned into text using the current culture's date and
                ' time formats.
                writer.WriteLine("This Simple Learner's Trace File project has been elaborated on the date: " & Today & " " & TimeOfDay)
                writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                writer.WriteLine(EnvironmentProbe.dgh(-354159489))
                writer.WriteLine(heading)
                writer.WriteLine(EnvironmentProbe.dgh(-354159592))
                writer.WriteLine(report)
                writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                writer.WriteLine(EnvironmentProbe.dgh(-354110256))
                writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                writer.WriteLine(EnvironmentProbe.dgh(-354110956))
                writer.WriteLine(EnvironmentProbe.dgh(-354119672))

                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Finally
                ' The writer is disposed in Finally, so everything already written is flushed and
                ' the file is closed even if a WriteLine throws.
                DirectCast(writer, IDisposable).Dispose()
            End Try

            ' The saved file is opened once the writer is closed, so the other program sees the
            ' complete text.
            System.Diagnostics.Process.Start(saveDialog.FileName)
        End If
    End Sub

#End Region

End Class

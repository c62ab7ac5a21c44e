' Runs an options dialog that, when confirmed, writes a text summary of the chosen options to a
' report file, stores those choices as numeric codes in shared AppUtilities state, exports a
' summary through DatabaseInstaller and starts the analysis shown in GroupsAnalysisList.
' DetermineMode turns AppUtilities.RetryCount into a profile and then into an ActiveIndex from 1
' to 4. The confirmation handler and the option handlers read that index to decide which prompts
' appear and which linked options may change. The Load, Resize and Shown handlers size and centre
' the form, and OnDelayedShow sets _centerOnLoad before it forces a layout pass. Most data passes
' between this form and the rest of the program through AppUtilities fields rather than through
' return values.
Imports System.IO

Partial Friend NotInheritable Class OptionsForm5
    Inherits Form

    ''' <summary>
    ''' Runs when Action02 is clicked. It settles IsBusy and IsCancelled, may ask the user to
    ''' confirm, writes the report under VB file number 2, records the choices in TimestampBuffer,
    ''' exports, and then runs the analysis. The report must be closed before ExportSummary runs and
    ''' before it is patched at the end, because both steps use the same file.
    ''' </summary>
    Private Sub WriteReportFile(sender As Object, e As EventArgs) Handles Action02.Click

        ' When the upper-cased profile matches one fixed text, the network flag is set, RetryCount
        ' is reset to 0 and CommonDataPath is pointed at a subfolder of the all-users application
        ' data folder.
        If UCase(AppUtilities.ActiveProfile) = EnvironmentProbe.GetString(-354316811) Then
            AppUtilities.IsConnectedToNetwork = True
            AppUtilities.RetryCount = 0
            AppUtilities.CommonDataPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + EnvironmentProbe.GetString(-354234697)
        End If

        ' IsBusy and IsCancelled choose how the report is finished at the end. IsBusy rewrites it,
        ' IsCancelled appends one line, and with both false it is left as written. Indexes 1 and 4
        ' clear both flags, and for indexes 2 and 3 Option02 decides. For example, index 3 with
        ' Option02 checked gives IsBusy False and IsCancelled True.
        If AppUtilities.ActiveIndex = 1 Then
            AppUtilities.IsBusy = False : AppUtilities.IsCancelled = False
        End If

        If Option02.Checked = True Then
            If AppUtilities.ActiveIndex = 2 Then AppUtilities.IsBusy = True : AppUtilities.IsCancelled = False
            If AppUtilities.ActiveIndex = 3 Then AppUtilities.IsBusy = False : AppUtilities.IsCancelled = True
        Else
            If AppUtilities.ActiveIndex = 2 Then AppUtilities.IsBusy = False : AppUtilities.IsCancelled = False
            If AppUtilities.ActiveIndex = 3 Then AppUtilities.IsBusy = False : AppUtilities.IsCancelled = False
        End If

        If AppUtilities.ActiveIndex = 4 Then AppUtilities.IsBusy = False : AppUtilities.IsCancelled = False

        ' File number 2 is closed first so the FileOpen below can reuse that number.
        FileClose(2)

        Dim prompt As String : prompt = String.Empty

        ' The default prompt depends on FileTypeCode, and any code outside 1 to 4 falls back to
        ' the text for code 1. The same prompt is reused by the later yes/no confirmation.
        Select Case AppUtilities.FileTypeCode
            Case 1
                prompt = EnvironmentProbe.GetString(-354234779)
            Case 2
                prompt = EnvironmentProbe.GetString(-354234850)
            Case 3
                prompt = EnvironmentProbe.GetString(-354242102)
            Case 4
                prompt = EnvironmentProbe.GetString(-354242166)
            Case Else
                prompt = EnvironmentProbe.GetString(-354234779)
        End Select

        If AppUtilities.ActiveIndex >= 1 Then

            ' LevelIndex 10 makes the folder step below leave NetworkTimeText unchanged.
            AppUtilities.LevelIndex = 10

            AppUtilities.Labels(20) = AppUtilities.ActiveProfile

            ' In the busy case the prompt is swapped for a busy variant. Cancel clears both flags
            ' and leaves before anything is written. No clears only IsBusy. Any other answer also
            ' sets IsCancelled, but IsBusy still wins at the end because it is tested first.
            If AppUtilities.IsBusy = True Then

                Select Case AppUtilities.FileTypeCode
                    Case 1
                        prompt = EnvironmentProbe.GetString(-354242239)
                    Case 2
                        prompt = EnvironmentProbe.GetString(-354242297)
                    Case 3
                        prompt = EnvironmentProbe.GetString(-354242247)
                    Case 4
                        prompt = EnvironmentProbe.GetString(-354242427)
                    Case Else
                        prompt = EnvironmentProbe.GetString(-354242239)
                End Select

                Dim answer As Integer = MsgBox(prompt & UCase(AppUtilities.ActiveProfile) + EnvironmentProbe.GetString(-354086093), MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton3, EnvironmentProbe.GetString(-354033533))

                If answer = vbCancel Then

                    AppUtilities.IsBusy = False : AppUtilities.IsCancelled = False
                    Exit Sub

                ElseIf answer = vbNo Then

                    AppUtilities.IsBusy = False

                Else

                    AppUtilities.IsCancelled = True

                End If

            ElseIf AppUtilities.IsCancelled = True Then

                Dim answer As Integer = MsgBox(prompt & UCase(AppUtilities.ActiveProfile) + EnvironmentProbe.GetString(-354086093), MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton3, EnvironmentProbe.GetString(-354033533))

                If answer = vbCancel Then

                    AppUtilities.IsBusy = False : AppUtilities.IsCancelled = False
                    Exit Sub

                ElseIf answer = vbNo Then

                    AppUtilities.IsCancelled = False

                End If

            End If

        End If

        Cursor.Current = Cursors.WaitCursor

        AppUtilities.IsEnabled = True

        FileClose(2)

        ' The last four characters of FileNameBox.Text are dropped, so "data.mdb" gives "data".
        ' The text must be at least four characters long, or Strings.Left receives a negative
        ' length and throws.
        Dim baseName As String = Strings.Left(FileNameBox.Text, Len(FileNameBox.Text) - 4)

        ' NetworkTimeText serves as the output folder prefix. It is extended with baseName and a
        ' suffix only when LevelIndex is neither 10 nor 55. The value 55 is reset to 0 instead of
        ' extending the prefix.
        If AppUtilities.LevelIndex <> 10 Then
            If AppUtilities.LevelIndex <> 55 Then
                AppUtilities.NetworkTimeText = AppUtilities.NetworkTimeText + baseName + EnvironmentProbe.GetString(-354318697)
            Else
                AppUtilities.LevelIndex = 0
            End If
        End If

        ' The report path is made of the prefix, baseName and a fixed suffix. Any existing file is
        ' deleted so the report starts empty. The same path is built again for FileOpen and for
        ' the final patch step, so all three must stay the same.
        Dim reportPath As String = AppUtilities.NetworkTimeText + Strings.Left(FileNameBox.Text, Len(FileNameBox.Text) - 4) + EnvironmentProbe.GetString(-354242370)

        If File.Exists(reportPath) Then File.Delete(reportPath)

        FileOpen(2, AppUtilities.NetworkTimeText + Strings.Left(FileNameBox.Text, Len(FileNameBox.Text) - 4) + EnvironmentProbe.GetString(-354242370), OpenMode.Output)

        ' Print writes no line ending and PrintLine does. As a result, each heading shares a line
        ' with the first checked caption below it, and later captions each get a line of their
        ' own. If no option under a heading is checked, the next heading continues on that same
        ' line.
        Print(2, EnvironmentProbe.GetString(-354242486))

        PrintLine(2, UCase(Caption28.Text))

        Print(2, Section05.Text + EnvironmentProbe.GetString(-354242459))

        If Option13.Checked Then
            PrintLine(2, UCase(Caption29.Text))
        Else
            PrintLine(2, UCase(Caption30.Text))
        End If

        ' The profile line is left out for ActiveIndex 1.
        If Not AppUtilities.ActiveIndex = 1 Then
            Print(2, EnvironmentProbe.GetString(-354242456))
            PrintLine(2, UCase(AppUtilities.ActiveProfile))
        End If

        Print(2, Section02.Text + EnvironmentProbe.GetString(-354242459))

        If DropOutOption.Checked Then
            PrintLine(2, UCase(Caption17.Text))
        End If

        If Option04.Checked Then
            PrintLine(2, UCase(Caption16.Text))
        End If

        If Option05.Checked Then
            PrintLine(2, UCase(Caption18.Text))
        End If

        Print(2, UCase(AppUtilities.Messages(1378)) + EnvironmentProbe.GetString(-354242459))

        If Option18.Checked Then
            PrintLine(2, UCase(Caption38.Text))
        End If

        If Option17.Checked Then
            PrintLine(2, UCase(Caption34.Text))
        End If

        If FilterOption.Checked Then
            PrintLine(2, UCase(Caption37.Text))
        End If

        Print(2, Section03.Text + EnvironmentProbe.GetString(-354242459))

        If Option08.Checked Then
            PrintLine(2, UCase(WordsCaption.Text))
        End If

        If WordsOption.Checked Then
            PrintLine(2, UCase(Caption21.Text))
        End If

        If Option06.Checked Then
            PrintLine(2, UCase(Caption23.Text))
        End If

        Print(2, Section04.Text + EnvironmentProbe.GetString(-354242459))
        If ThirdSizeOption.Checked Then
            PrintLine(2, UCase(Caption23.Text))
        End If

        If SecondSizeOption.Checked Then
            PrintLine(2, UCase(SecondSizeCaption.Text))
        End If

        If Option11.Checked Then
            PrintLine(2, UCase(Caption26.Text))
        End If

        Print(2, Caption36.Text + EnvironmentProbe.GetString(-354242459))
        ' Str puts a leading space before non-negative numbers, so an amount of 5 is written as "
        ' 5".
        PrintLine(2, Str(Amount.Value))

        Print(2, EnvironmentProbe.GetString(-354242556))
        If Option15.Checked Then
            PrintLine(2, UCase(AppUtilities.Messages(953)))
        Else
            PrintLine(2, UCase(AppUtilities.Messages(744)))
        End If

        ' IsResizing is set here when Option15 is checked, but this method never clears it.
        If Option15.Checked Then AppUtilities.IsResizing = True

        ' The report must be closed here because File.ReadAllText or File.AppendText reopens it at
        ' the end.
        FileClose(2)

        ' OffsetX is taken from Caption28.Text by matching it against six fixed texts. Any other
        ' text gives 55.
        Select Case Caption28.Text
            Case EnvironmentProbe.GetString(-354310790)
                AppUtilities.OffsetX = 1
            Case EnvironmentProbe.GetString(-354310867)
                AppUtilities.OffsetX = 2
            Case EnvironmentProbe.GetString(-354310882)
                AppUtilities.OffsetX = 3
            Case EnvironmentProbe.GetString(-354310904)
                AppUtilities.OffsetX = 4
            Case EnvironmentProbe.GetString(-354316863)
                AppUtilities.OffsetX = 5
            Case EnvironmentProbe.GetString(-354316847)
                AppUtilities.OffsetX = 6
            Case Else
                AppUtilities.OffsetX = 55
        End Select

        ' LastErrorCode is 64 while the export runs and becomes 999 only after a successful run. A
        ' failed export leaves it at 64.
        AppUtilities.LastErrorCode = 64

        Dim marker As String = EnvironmentProbe.GetString(-354242538)

        If marker <> EnvironmentProbe.GetString(-354242538) Then

            _savePath = AppUtilities.OutputPath2

            marker = Dir(_savePath, FileAttribute.Normal)

            If marker <> String.Empty Then Kill(_savePath)

        End If

        AppUtilities.IsAdvanced = True

        ' DomainName is TimeSourceName without its last four characters. It is later shown in the
        ' analysis title and is cleared again if the export fails.
        AppUtilities.DomainName = Strings.Left(AppUtilities.TimeSourceName, Len(AppUtilities.TimeSourceName) - 4)

        ' Any ExportSummary result other than the one expected text counts as failure. In that
        ' case DomainName is cleared, TimestampBuffer(10) is set to 2 and the form closes without
        ' running the analysis.
        Dim result As String = DatabaseInstaller.ExportSummary(AppUtilities.DatabaseFilePath, AppUtilities.TimeSourceName, AppUtilities.NetworkTimeText)

        If result <> EnvironmentProbe.GetString(-354307434) Then
            AppUtilities.DomainName = String.Empty
            AppUtilities.TimestampBuffer(10) = 2
            Me.Close() : Exit Sub
        End If

        ' TimestampBuffer slots 5 to 8 and 11 hold the choices as codes. Slot 5 is 1 only when
        ' Option13 is checked and ActiveIndex is 1. VB And evaluates both operands.
        If Option13.Checked = True And AppUtilities.ActiveIndex = 1 Then
            AppUtilities.TimestampBuffer(5) = 1
        Else
            AppUtilities.TimestampBuffer(5) = 2

        End If

        ' The checks run in order, so if several options were somehow checked, the last match
        ' wins: ThirdSize (3) beats Option11 (1), which beats SecondSize (2). If none is checked,
        ' slot 7 keeps its earlier value. Slots 8 and 6 below follow the same rule.
        If SecondSizeOption.Checked = True Then
            AppUtilities.TimestampBuffer(7) = 2
        End If
        If Option11.Checked = True Then
            AppUtilities.TimestampBuffer(7) = 1
        End If

        If ThirdSizeOption.Checked = True Then
            AppUtilities.TimestampBuffer(7) = 3
        End If

        If Option08.Checked = True Then
            AppUtilities.TimestampBuffer(8) = 2
        End If
        If WordsOption.Checked = True Then
            AppUtilities.TimestampBuffer(8) = 1
        End If
        If Option06.Checked = True Then
            AppUtilities.TimestampBuffer(8) = 3
        End If

        If DropOutOption.Checked = True Then
            AppUtilities.TimestampBuffer(6) = 2
        End If
        If Option04.Checked = True Then
            AppUtilities.TimestampBuffer(6) = 1
        End If
        If Option05.Checked = True Then
            AppUtilities.TimestampBuffer(6) = 3
        End If


        If Option18.Checked = True Then
            AppUtilities.TimestampBuffer(11) = 1
        Else
            AppUtilities.TimestampBuffer(11) = 2
        End If

        ' Convert.ToInt16 rounds a fractional amount to the nearest even integer on ties. It
        ' throws OverflowException outside the range -32768 to 32767.
        AppUtilities.OffsetY = Convert.ToInt16(Amount.Value)

        ' Labels(20) is upper-cased here so that the prompt and any later replacement text show
        ' the profile in capitals. Answering No clears IsCancelled, so nothing is appended.
        If AppUtilities.ActiveIndex = 1 And AppUtilities.TimestampBuffer(5) = 2 Then

            AppUtilities.Labels(20) = UCase(AppUtilities.ActiveProfile)

            If AppUtilities.IsCancelled = True Then

                Dim answer As Integer = MsgBox(prompt & UCase(AppUtilities.Labels(20)) + EnvironmentProbe.GetString(-354086093), MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, EnvironmentProbe.GetString(-354033533))

                If answer = vbNo Then AppUtilities.IsCancelled = False

            End If

        End If

        ' Busy runs read the whole report, replace every occurrence of one fixed text with another
        ' followed by Labels(20), and write it back. Cancelled runs append one fixed line instead.
        If AppUtilities.IsBusy = True Then

            Dim reportFile As String = AppUtilities.NetworkTimeText & Strings.Left(FileNameBox.Text, Len(FileNameBox.Text) - 4) & EnvironmentProbe.GetString(-354242370)

            Dim fileContent As String = File.ReadAllText(reportFile)
            fileContent = fileContent.Replace(EnvironmentProbe.GetString(-354242534), EnvironmentProbe.GetString(-354242500) & UCase(AppUtilities.Labels(20)))
            File.WriteAllText(reportFile, fileContent)

        ElseIf AppUtilities.IsCancelled = True Then

            Dim reportFile As String = AppUtilities.NetworkTimeText & Strings.Left(FileNameBox.Text, Len(FileNameBox.Text) - 4) & EnvironmentProbe.GetString(-354242370)

            Using sw As StreamWriter = File.AppendText(reportFile)
                sw.WriteLine(EnvironmentProbe.GetString(-354241579))
            End Using


        End If

        ' The analysis starts only after the report is final and the export has succeeded. The
        ' title is then built from DomainName.
        AppUtilities.RunAnalysis()

        My.Forms.GroupsAnalysisList.TitleLabel.Text = EnvironmentProbe.GetString(-354318442) + UCase(AppUtilities.DomainName)

        AppUtilities.IsTrialMode = False
        AppUtilities.ColumnMode = 0
        AppUtilities.ElapsedSeconds = 0

        AppUtilities.LastErrorCode = 999

        ' The form closes before the analysis list labels are cleared and refreshed, so they
        ' repaint at once while the wait cursor is still set.
        Me.Close()

        My.Forms.GroupsAnalysisList.StatusLabel.Text = String.Empty

        My.Forms.GroupsAnalysisList.StatusLabel.Refresh()
        My.Forms.GroupsAnalysisList.TitleLabel.Refresh()
        Cursor.Current = Cursors.WaitCursor

    End Sub

    ''' <summary>
    ''' Shows a help topic through AppUtilities.ShowHelpTopic, with this form passed as the owner.
    ''' </summary>
    Private Sub OnBrowseClick(sender As Object, e As EventArgs) Handles Action01.Click

        AppUtilities.ShowHelpTopic(EnvironmentProbe.GetString(-354241556), Me)

    End Sub

    ''' <summary>
    ''' ActiveIndex 4 leaves at once, so for that index these options never drive the others.
    ''' Setting Checked raises CheckedChanged only when the value actually changes. The chain into
    ''' OnSecondModeCheckedChanged therefore stops once each linked option already holds its target
    ''' value.
    ''' </summary>
    Private Sub OnModeCheckedChanged(sender As Object, e As EventArgs) Handles Option01.CheckedChanged, Option02.CheckedChanged

        If AppUtilities.ActiveIndex = 4 Then Exit Sub

        If AppUtilities.ActiveIndex = 4 Then
            Option02.Checked = False
            Option01.Checked = True
            WordsOption.Checked = True
            Exit Sub
        End If

        ' Option02 is paired with Option13 and the second size, and Option01 with Option12 and the
        ' third size.
        If Option02.Checked = True Then
            Option13.Checked = True
            SecondSizeOption.Checked = True
        End If

        If Option01.Checked = True Then
            Option12.Checked = True
            ThirdSizeOption.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Mirrors OnModeCheckedChanged for the Option12/Option13 pair. Option12 brings back Option01,
    ''' enables the size options, defaults to the third size with WordsOption and sets
    ''' TimestampBuffer(5) to 2. Otherwise Option02 is checked, the second size is picked and
    ''' Option08 is enabled.
    ''' </summary>
    Private Sub OnSecondModeCheckedChanged(sender As Object, e As EventArgs) Handles Option12.CheckedChanged, Option13.CheckedChanged

        If AppUtilities.ActiveIndex = 4 Then Exit Sub


        If AppUtilities.ActiveIndex = 4 Then
            Option13.Checked = False
            Option12.Checked = True
            ThirdSizeOption.Checked = True
            WordsOption.Checked = True
            Exit Sub
        End If

        If Option12.Checked = True Then
            Option01.Checked = True

            Option13.Checked = False
            Option11.Enabled = True
            SecondSizeOption.Enabled = True
            ThirdSizeOption.Checked = True
            WordsOption.Checked = True

            AppUtilities.TimestampBuffer(5) = 2

        Else
            Option02.Checked = True
            Option11.Enabled = True
            SecondSizeOption.Enabled = True
            ThirdSizeOption.Enabled = True

            SecondSizeOption.Checked = True

            Option08.Enabled = True

        End If


    End Sub

    ''' <summary>
    ''' A TimestampBuffer(1) above 30000 forces the third size and disables the other two size
    ''' options. For example, 30001 forces it and 30000 does not. Any ActiveIndex other than 1
    ''' defaults to WordsOption.
    ''' </summary>
    Private Sub OnLoadDefaults(sender As Object, e As EventArgs) Handles MyBase.Load

        If AppUtilities.TimestampBuffer(1) > 30000 Then
            ThirdSizeOption.Enabled = True
            ThirdSizeOption.Checked = True
            SecondSizeOption.Enabled = False
            Option11.Enabled = False
        End If

        If AppUtilities.ActiveIndex <> 1 Then WordsOption.Checked = True

    End Sub

    ''' <summary>
    ''' Runs on every resize. Once _centerOnLoad is set, the form is scaled to the primary screen
    ''' size through FormScaler and centred. Before that, a not-logged-in index-1 form is sized to
    ''' end 45 pixels below Action03, and Action04 is shown disabled only when that height is over
    ''' 450.
    ''' </summary>
    Private Sub AdjustLayout(sender As Object, e As EventArgs) Handles Me.Resize

        ' A checked CompactOption on the analysis list clears IsLoggedIn before the branch below
        ' reads it.
        If My.Forms.GroupsAnalysisList.CompactOption.Checked = True Then AppUtilities.IsLoggedIn = False

        If _centerOnLoad = True Then

            Dim widthX As Integer : widthX = Screen.PrimaryScreen.Bounds.Width
            Dim heightY As Integer : heightY = Screen.PrimaryScreen.Bounds.Height

            Dim scaler As New FormScaler
            scaler.ScaleForm(Me, heightY, widthX)
            CenterToScreen()

        Else
            If AppUtilities.IsLoggedIn = False And AppUtilities.ActiveIndex = 1 Then
                Me.Height = Action03.Top + Action03.Height + 45
                If Me.Height > 450 Then
                    Action04.Visible = True
                    Action04.Enabled = False
                End If
                Me.Refresh()
            Else
                Action04.Visible = True
                Action04.Enabled = False
                CenterToScreen()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws a 3-pixel light steel blue outline whose top edge, at y 5, leaves a gap between x 10
    ''' and x 62. The sides and bottom are placed 2 pixels inside the clip rectangle's width and
    ''' height. No Handles clause connects it to an event in this class.
    ''' </summary>
    Private Sub PaintFrame(sender As Object, e As PaintEventArgs)

        Dim g = e.Graphics
        Using pen As New Pen(Color.LightSteelBlue, 3)

        g.DrawLine(pen, 0, 5, 0, e.ClipRectangle.Height - 2)
        g.DrawLine(pen, 0, 5, 10, 5)
        g.DrawLine(pen, 62, 5, e.ClipRectangle.Width - 2, 5)
        g.DrawLine(pen, e.ClipRectangle.Width - 2, 5, e.ClipRectangle.Width - 2, e.ClipRectangle.Height - 2)
        g.DrawLine(pen, e.ClipRectangle.Width - 2, e.ClipRectangle.Height - 2, 0, e.ClipRectangle.Height - 2)
        End Using

    End Sub

    ''' <summary>
    ''' Does the same drawing as PaintFrame.
    ''' </summary>
    Private Sub PaintBorder(sender As Object, e As PaintEventArgs)

        Dim g = e.Graphics
        Using pen As New Pen(Color.LightSteelBlue, 3)

        g.DrawLine(pen, 0, 5, 0, e.ClipRectangle.Height - 2)
        g.DrawLine(pen, 0, 5, 10, 5)
        g.DrawLine(pen, 62, 5, e.ClipRectangle.Width - 2, 5)
        g.DrawLine(pen, e.ClipRectangle.Width - 2, 5, e.ClipRectangle.Width - 2, e.ClipRectangle.Height - 2)
        g.DrawLine(pen, e.ClipRectangle.Width - 2, e.ClipRectangle.Height - 2, 0, e.ClipRectangle.Height - 2)
        End Using


    End Sub

    ''' <summary>
    ''' Shown is raised after the form is first displayed. The flag is set first and AdjustLayout is
    ''' then called directly, so the scaled, centred layout is applied even if no resize occurs.
    ''' From then on every resize rescales and recentres the form.
    ''' </summary>
    Private Sub OnDelayedShow(sender As Object, e As EventArgs) Handles Me.Shown

        Action04.Visible = True
        Action04.Enabled = False
        _centerOnLoad = True
        AdjustLayout(Me, New System.EventArgs)


    End Sub


    ''' <summary>
    ''' RetryCount values 1 to 6 and 8 each choose a profile, and any other value leaves
    ''' ActiveProfile unchanged.
    ''' </summary>
    Private Sub DetermineMode()

        Select Case AppUtilities.RetryCount

            Case 1
                AppUtilities.ActiveProfile = EnvironmentProbe.GetString(-354057287)

            Case 2
                AppUtilities.ActiveProfile = EnvironmentProbe.GetString(-354236311)

            Case 3
                AppUtilities.ActiveProfile = EnvironmentProbe.GetString(-354236329)

            Case 4
                AppUtilities.ActiveProfile = EnvironmentProbe.GetString(-354236408)

            Case 5
                AppUtilities.ActiveProfile = EnvironmentProbe.GetString(-354236289)

            Case 6
                AppUtilities.ActiveProfile = EnvironmentProbe.GetString(-354236316)

            Case 8
                AppUtilities.ActiveProfile = EnvironmentProbe.GetString(-354241662)

        End Select

        ' The seven profiles the Select can assign are the same entries as firstModes, so each of
        ' them yields ActiveIndex 1 unless a later list also holds it.
        Dim firstModes As New List(Of String) From {EnvironmentProbe.GetString(-354057287), EnvironmentProbe.GetString(-354236329),
                                           EnvironmentProbe.GetString(-354236316), EnvironmentProbe.GetString(-354236311),
                                           EnvironmentProbe.GetString(-354241662), EnvironmentProbe.GetString(-354236289),
                                           EnvironmentProbe.GetString(-354236408)}

        Dim secondModes As New List(Of String) From {EnvironmentProbe.GetString(-354241642), EnvironmentProbe.GetString(-354241628),
                                            EnvironmentProbe.GetString(-354241621), EnvironmentProbe.GetString(-354241608),
                                            EnvironmentProbe.GetString(-354241713), EnvironmentProbe.GetString(-354241699),
                                            EnvironmentProbe.GetString(-354241693), EnvironmentProbe.GetString(-354241679),
                                            EnvironmentProbe.GetString(-354241785)}

        Dim thirdModes As New List(Of String) From {EnvironmentProbe.GetString(-354241769), EnvironmentProbe.GetString(-354241756),
                                            EnvironmentProbe.GetString(-354241750), EnvironmentProbe.GetString(-354241734),
                                            EnvironmentProbe.GetString(-354241842), EnvironmentProbe.GetString(-354241837),
                                            EnvironmentProbe.GetString(-354241817), EnvironmentProbe.GetString(-354241803),
                                            EnvironmentProbe.GetString(-354241799), EnvironmentProbe.GetString(-354241907),
                                            EnvironmentProbe.GetString(-354241891), EnvironmentProbe.GetString(-354241874),
                                            EnvironmentProbe.GetString(-354241860), EnvironmentProbe.GetString(-354241972),
                                            EnvironmentProbe.GetString(-354241966), EnvironmentProbe.GetString(-354241952)}

        Dim fourthModes As New List(Of String) From {EnvironmentProbe.GetString(-354170913), EnvironmentProbe.GetString(-354241941),
                                              EnvironmentProbe.GetString(-354170899), EnvironmentProbe.GetString(-354241928),
                                              EnvironmentProbe.GetString(-354242035), EnvironmentProbe.GetString(-354242029)}


        ' The lists are searched in order, so a profile found in more than one list ends with the
        ' highest matching index. A profile found in none leaves ActiveIndex unchanged.
        For Each ogg As String In firstModes
            If ogg = AppUtilities.ActiveProfile Then AppUtilities.ActiveIndex = 1
        Next

        For Each ogg As String In secondModes
            If ogg = AppUtilities.ActiveProfile Then AppUtilities.ActiveIndex = 2
        Next

        For Each ogg As String In thirdModes
            If ogg = AppUtilities.ActiveProfile Then AppUtilities.ActiveIndex = 3
        Next

        For Each ogg As String In fourthModes
            If ogg = AppUtilities.ActiveProfile Then AppUtilities.ActiveIndex = 4
        Next

    End Sub

End Class

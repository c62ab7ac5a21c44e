' Code-behind for an options dialog that reads and writes shared state in AppUtilities rather than
' keeping its own. On load, RefreshControls resolves a profile code and profile name from each
' other, fills captions from the Messages table, and enables, checks or hides options from
' ActiveIndex, FileTypeCode and TimestampBuffer entries. Later steps in that method override
' earlier ones, so the order of its blocks decides the final state. The exit button and
' FormClosing both reset the shared profile and sync fields before the form closes, and FormClosed
' then disposes the form.
Option Strict Off
Option Explicit On

Partial Friend Class OptionsForm5
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets TimestampBuffer(10) to 2 unconditionally, even when LastErrorCode is 999. The
    ''' FormClosing handler would otherwise reset LastErrorCode in that case instead.
    ''' </summary>
    Private Sub HandleExitClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Action03.Click
        'Reset of some variables affected by the command --> tabulated text
        AppUtilities.TimestampBuffer(10) = 2
        AppUtilities.RetryCount = 0 'not assigned
        AppUtilities.OffsetX = 0
        AppUtilities.IsSyncing = False
        AppUtilities.ActiveProfile = vbNullString
        _savePath = AppUtilities.OutputPath2
        Dim pathToDelete As String
        If pathToDelete <> String.Empty Then
            Kill(_savePath)
        End If
        ' Close raises FormClosing and FormClosed before it returns, so those handlers run before
        ' the two lines below. They still see the old IsQueued and PendingFiles values.
        Me.Close()
        ' Runs after the form has been disposed by HandleFormClosed, which is allowed because only
        ' shared AppUtilities state is touched here.
        AppUtilities.IsQueued = False
        AppUtilities.PendingFiles.Clear()
    End Sub

    ''' <summary>
    ''' Disposes the form once it has closed, so a closed instance cannot be shown again.
    ''' </summary>
    Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on every close, whether from the exit button or the window frame. The exit-button path
    ''' therefore resets ActiveProfile, RetryCount and IsSyncing twice.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        AppUtilities.ActiveProfile = vbNullString
        AppUtilities.RetryCount = 0 'not assigned
        AppUtilities.IsSyncing = False
        Dim pathToDelete As String

        ' A LastErrorCode of 999 is consumed here: it is reset to 0, and TimestampBuffer(10) is
        ' left unchanged. Any other code sets TimestampBuffer(10) to 2.
        If AppUtilities.LastErrorCode <> 999 Then
            AppUtilities.TimestampBuffer(10) = 2
        Else
            AppUtilities.LastErrorCode = 0
        End If

        _savePath = AppUtilities.OutputPath2
        If pathToDelete <> String.Empty Then
            Kill(_savePath)
        End If
    End Sub

    Private Sub HandleKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

    End Sub

    ''' <summary>
    ''' Load handler that fills the whole dialog. Each block may overwrite what an earlier block
    ''' set, for example Action05.Enabled and ThirdSizeOption.Checked.
    ''' </summary>
    Private Sub RefreshControls(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AppUtilities.IsConnectedToNetwork = False
        Dim sectionText1, sectionText2, sectionText3, sectionText4 As String

        ' With LastErrorCode 64 the method returns before any caption, option or profile is set.
        ' AppUtilities.IsConnectedToNetwork is still cleared first.
        If AppUtilities.LastErrorCode = 64 Then
            Exit Sub
        End If
        ' A RetryCount of 0 falls back to OffsetX. The exit handler zeroes both, so after an exit
        ' both stay 0 and no profile is chosen below.
        If AppUtilities.RetryCount = 0 Then AppUtilities.RetryCount = AppUtilities.OffsetX

        AppUtilities.ActiveProfile = AppUtilities.ActiveProfile
        AppUtilities.ActiveIndex = AppUtilities.ActiveIndex

        ' When syncing, ActiveIndex is forced to 4, which later disables and presets most of the
        ' option pairs. Otherwise DetermineMode runs.
        If AppUtilities.IsSyncing = False Then
            DetermineMode()
        Else
            AppUtilities.ActiveIndex = 4 'no loading!
        End If
        AppUtilities.ActiveIndex = AppUtilities.ActiveIndex

        If AppUtilities.ActiveIndex = 2 Then
            AppUtilities.IsBusy = True
        End If
        If AppUtilities.ActiveIndex = 3 Then
            AppUtilities.IsCancelled = True
        End If

        '=================================================
        If AppUtilities.RetryCount = 7 Then
            If AppUtilities.ActiveProfile = "TAB-FRQ_NET-A_A" Then
                AppUtilities.RetryCount = 1
            ElseIf AppUtilities.ActiveProfile = "TAB-FRQ_NET-A_B" Then
                AppUtilities.RetryCount = 3
            ElseIf AppUtilities.ActiveProfile = "TAB-FRQ_NET-B_A" Then
                AppUtilities.RetryCount = 6
            ElseIf AppUtilities.ActiveProfile = "TAB-FRQ_NET-B_B" Then
                AppUtilities.RetryCount = 2
            ElseIf AppUtilities.ActiveProfile = "TAB-FRQ_NET-B1_B2" Then
                AppUtilities.RetryCount = 5
            ElseIf AppUtilities.ActiveProfile = "TAB-FRQ_NET-BIP" Then
                AppUtilities.RetryCount = 4
            End If
        End If

        ' Maps codes 1 to 6 back to the same names the block above maps from. Code 8 selects the
        ' "Carasik" profile. Any other code keeps the current ActiveProfile.
        Select Case AppUtilities.RetryCount
            Case 1
                AppUtilities.ActiveProfile = "TAB-FRQ_NET-A_A"
            Case 2
                AppUtilities.ActiveProfile = "TAB-FRQ_NET-B_B"
            Case 3
                AppUtilities.ActiveProfile = "TAB-FRQ_NET-A_B"
            Case 4
                AppUtilities.ActiveProfile = "TAB-FRQ_NET-BIP"
            Case 5
                AppUtilities.ActiveProfile = "TAB-FRQ_NET-B1_B2"
            Case 6
                AppUtilities.ActiveProfile = "TAB-FRQ_NET-B_A"
            Case 8
                AppUtilities.ActiveProfile = "TAB-FRQ_NET-Carasik"
        End Select
        '==============================================

        AppUtilities.OffsetY = 0
        ' The form is given a fixed height of 280 on each load.
        Me.Height = 280
        Me.Caption09.Text = AppUtilities.Messages(1018)
        Me.Text = AppUtilities.Messages(1047) + " >> " + UCase(AppUtilities.TimeSourceName) + ""

        Me.Caption04.Text = AppUtilities.Messages(1160)

        Me.Section04.Text = AppUtilities.Messages(1167)

        Me.Section03.Text = AppUtilities.Messages(1168)

        Me.Caption21.Text = AppUtilities.Messages(226)
        Me.Caption26.Text = AppUtilities.Messages(226)
        Me.WordsCaption.Text = AppUtilities.Messages(229)
        Me.SecondSizeCaption.Text = AppUtilities.Messages(229)

        Me.Caption45.Text = AppUtilities.Messages(248)

        Me.Section02.Text = AppUtilities.Messages(1388)
        Me.Caption10.Text = AppUtilities.Messages(369)
        Me.HintProvider.SetToolTip(Me.Action02, AppUtilities.Messages(443))
        Me.Caption16.Text = AppUtilities.Messages(479)
        Me.Caption17.Text = AppUtilities.Messages(481)
        Me.HintProvider.SetToolTip(Me.Action01, AppUtilities.Messages(185))
        Me.Section01.Text = AppUtilities.Messages(553)
        Me.Section05.Text = UCase(AppUtilities.Messages(662))
        Me.Caption30.Text = AppUtilities.Messages(744)
        Me.Caption11.Text = AppUtilities.Messages(745)
        Me.Caption18.Text = AppUtilities.Messages(797)
        Me.HintProvider.SetToolTip(Me.Action03, AppUtilities.Messages(439))

        'special formatting or characters doesn't work for GROUP-BOX
        Me.Caption15.Text = "Lexical Table" + " - " + AppUtilities.Messages(313) + " ..."
        Me.Caption24.Text = AppUtilities.Messages(93)
        Me.Caption20.Text = AppUtilities.Messages(95)
        Me.Caption29.Text = AppUtilities.Messages(953)
        Me.Caption40.Text = AppUtilities.Messages(1285)
        Me.Caption12.Text = AppUtilities.Messages(661)
        Me.Caption23.Text = AppUtilities.Messages(744)
        Me.Caption46.Text = AppUtilities.Messages(744)

        Me.Caption35.Text = UCase(AppUtilities.Messages(1378)) + " ..."
        Me.Caption37.Text = UCase(AppUtilities.Messages(785))
        Me.Caption34.Text = UCase(AppUtilities.Messages(1389))
        Me.Caption31.Text = UCase(AppUtilities.Messages(1383))

        Me.Caption14.Text = AppUtilities.Messages(953)
        Me.Caption13.Text = AppUtilities.Messages(744)
        ' Two captions are hidden for file types 1 and 3 only.
        If AppUtilities.FileTypeCode = 1 Or AppUtilities.FileTypeCode = 3 Then
            Me.Caption20.Visible = False
            Me.Caption24.Visible = False
        End If

        ' Modes 1 and 2 show the Messages(661) title and the profile name. Mode 3 blanks the
        ' titles. Mode 4 disables the Option01/Option02 and Option12/Option13 pairs and forces
        ' Option01 and Option12 on. ActiveIndex values outside 1 to 4 leave the designer defaults.
        Select Case AppUtilities.ActiveIndex
            Case 1
                Me.Caption12.Text = AppUtilities.Messages(661)
                Me.Section05.Text = AppUtilities.Messages(661)
                Me.Caption28.Text = UCase(AppUtilities.ActiveProfile)
                Me.Option02.Checked = True
                Me.Option13.Checked = True
                Me.Option08.Checked = True
                Me.SecondSizeOption.Checked = True

            Case 2
                Me.Caption12.Text = AppUtilities.Messages(661)
                Me.Section05.Text = AppUtilities.Messages(661)
                Me.Caption28.Text = UCase(AppUtilities.ActiveProfile)
                Me.Option02.Checked = True
                Me.Option13.Checked = True
                Me.WordsOption.Checked = True
                Me.Option11.Checked = True

            Case 3
                Me.Caption12.Text = ""
                Me.Section05.Text = ""
                Me.Caption28.Text = UCase(AppUtilities.ActiveProfile)
                Me.Option02.Checked = True
                Me.Option13.Checked = True
                Me.WordsOption.Checked = True
                Me.Option11.Checked = True

            Case 4
                Me.Caption12.Text = ""
                Me.Section05.Text = ""
                Me.Caption28.Text = ""
                Me.Option02.Checked = False
                Me.Option02.Enabled = False
                Me.Option01.Enabled = False
                Me.Option01.Checked = True
                Me.Option13.Checked = False
                Me.Option13.Enabled = False
                Me.Option12.Enabled = False
                Me.Option12.Checked = True
                Me.WordsOption.Checked = True
                Me.Option11.Checked = True

        End Select
        Me.Caption42.Text = "" + UCase(AppUtilities.ActiveProfile) + ""

        sectionText1 = String.Empty
        sectionText2 = String.Empty
        sectionText3 = String.Empty
        sectionText4 = String.Empty
        Select Case AppUtilities.FileTypeCode
            Case 1
                sectionText1 = ""
                sectionText2 = ""
                sectionText3 = ""
                sectionText4 = ""
                Me.Action04.Text = UCase("")
                Me.Caption41.Text = ""
                Me.Action06.Text = UCase("")
                Me.Action05.Text = UCase("")
            Case 2
                sectionText1 = ""
                sectionText2 = ""
                sectionText3 = ""
                sectionText4 = ""
                Me.Action04.Text = UCase("")
                Me.Caption41.Text = ""
                Me.Action06.Text = UCase("")
                Me.Action05.Text = UCase("")
            Case 3
                sectionText1 = ""
                sectionText2 = ""
                sectionText3 = ""
                sectionText4 = ""
                Me.Action04.Text = UCase("")
                Me.Caption41.Text = ""
                Me.Action06.Text = UCase("")
                Me.Action05.Text = UCase("")
            Case 4
                sectionText1 = ""
                sectionText2 = ""
                sectionText3 = ""
                sectionText4 = ""
                Me.Action04.Text = UCase("")
                Me.Caption41.Text = ""
                Me.Action06.Text = UCase("")
                Me.Action05.Text = UCase("")
            Case Else
                sectionText1 = ""
                sectionText2 = ""
                sectionText3 = ""
                sectionText4 = ""
                Me.Action04.Text = UCase("")
                Me.Caption41.Text = ""
                Me.Action06.Text = UCase("")
                Me.Action05.Text = UCase("")
        End Select

        Me.Caption36.Text = AppUtilities.Messages(1377) + " ..."
        Me.Section08.Text = sectionText4
        Me.Caption39.Text = AppUtilities.Messages(288)
        Me.Caption32.Text = sectionText1
        Me.Caption33.Text = sectionText2
        Me.Section07.Text = sectionText3

        ' The spinner allows ten steps of 500, from 500 to 5000, and starts at 3000.
        Me.Amount.Maximum = 5000
        Me.Amount.Minimum = 500
        Me.Amount.Increment = 500
        Me.Amount.Value = 3000
        Me.Section01.Text = ""

        ' With LastErrorCode 999 the shown name is replaced by Labels(20) with ".lab" appended.
        If AppUtilities.LastErrorCode = 999 Then
            AppUtilities.NetworkTimeText = AppUtilities.Labels(20) + ".lab"
        End If

        ' Names over 45 characters are shortened to the first 3 characters, " >>> ", and the last
        ' Len minus 25 characters. For example, a 50-character name shows characters 1 to 3 and 26
        ' to 50.
        If Len(AppUtilities.NetworkTimeText) > 45 Then
            'split the long name into a left and a right part
            _storedText = Microsoft.VisualBasic.Left(AppUtilities.NetworkTimeText, 3) '<<< left part
            _storedIndex = Len(AppUtilities.NetworkTimeText)
            _storedIndex = _storedIndex - 25
            _storedLabelText = Microsoft.VisualBasic.Right(AppUtilities.NetworkTimeText, _storedIndex) '<<< right part
            Me.InputBox.Text = _storedText & " >>> " & _storedLabelText
        Else
            Me.InputBox.Text = AppUtilities.NetworkTimeText
        End If

        Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.FileNameBox.Text = AppUtilities.TimeSourceName

        ' Str puts a leading space before non-negative numbers, so 1200 shows as " 1200".
        Me.Caption07.Text = Str(AppUtilities.TimestampBuffer(1)) + ""
        ' TimestampBuffer(2) equal to 2 selects the Messages(68) suffix, and any other value
        ' selects Messages(55). When TimestampBuffer(3) is 1, the whole caption is replaced just
        ' below.
        If AppUtilities.TimestampBuffer(2) = 2 Then
            Me.Caption06.Text = Str(AppUtilities.TimestampBuffer(3)) + AppUtilities.Messages(68)
        Else
            Me.Caption06.Text = Str(AppUtilities.TimestampBuffer(3)) + AppUtilities.Messages(55)
        End If
        Me.Caption03.Text = Str(AppUtilities.TimestampBuffer(4))

        If AppUtilities.TimestampBuffer(3) = 1 Then
            Me.Caption06.Text = AppUtilities.Messages(101)
        End If

        ' Action05 is enabled only when TimestampBuffer(3) is 1. The syncing and Carasik checks
        ' further down can still disable it again.
        If AppUtilities.TimestampBuffer(3) = 1 Then
            Me.Action05.Enabled = True
        Else
            Me.Action05.Enabled = False
        End If

        If AppUtilities.TimestampBuffer(9) = 2 Then
            Me.Caption02.Text = AppUtilities.Messages(1284)
        Else
            Me.Caption02.Text = AppUtilities.Messages(1283)
        End If

        ' Unless TimestampBuffer(2) is 2 or TimestampBuffer(3) is 1, Option05 is selected and
        ' Caption18 switches to Messages(1292).
        If AppUtilities.TimestampBuffer(2) <> 2 And AppUtilities.TimestampBuffer(3) <> 1 Then
            Me.DropOutOption.Checked = False
            Me.Option04.Checked = False
            Me.Option05.Checked = True
            Me.Caption18.Text = AppUtilities.Messages(1292)
        End If

        ' Option12 is checked after mode 4, which forces Option11 and WordsOption and records 2 in
        ' TimestampBuffer(5).
        If Me.Option12.Checked = True Then
            Me.Option13.Checked = False
            Me.SecondSizeOption.Enabled = False
            Me.Option11.Checked = True
            Me.WordsOption.Checked = True
            AppUtilities.TimestampBuffer(5) = 2
        End If

        If AppUtilities.Priority = 10 Then
            Me.Option08.Checked = True
        End If

        Me.Action02.Focus()
        ' A value of 1 records 2 in TimestampBuffer(11) and falls back to FilterOption. Values 2
        ' to 500 preselect Option17. Values of 0 or less, or above 500, skip this Select.
        Select Case AppUtilities.TimestampBuffer(3)
            Case 1
                AppUtilities.TimestampBuffer(11) = 2
                Me.Option18.Enabled = False
                Me.Option17.Enabled = False
                Me.FilterOption.Checked = True
            Case 2 To 500
                Me.Option18.Enabled = True
                Me.Option17.Enabled = True
                Me.Option17.Checked = True
        End Select

        ' Together with the checks below, Option18 stays usable only for 50 to 500 and Option17
        ' only for 2 to 500. FilterOption is always re-enabled.
        If AppUtilities.TimestampBuffer(3) < 50 Then
            Me.Option18.Enabled = False
        End If
        If AppUtilities.TimestampBuffer(3) > 500 Then
            Me.Option17.Enabled = False
        End If
        Me.FilterOption.Enabled = True
        If AppUtilities.TimestampBuffer(3) > 500 Then
            Me.Option17.Enabled = False
        End If
        ' Above 15000, DropOutOption and Option11 are locked. Above 5000, Option05 is forced.
        If AppUtilities.TimestampBuffer(1) > 15000 Then
            Me.DropOutOption.Enabled = False
            Me.Option11.Enabled = False
        End If
        If AppUtilities.TimestampBuffer(1) > 5000 Then
            Me.Option05.Checked = True
        End If
        'long time process >>> so warn the user
        If AppUtilities.TimestampBuffer(1) > 30000 Then
            Me.Caption40.Visible = True
            Me.ThirdSizeOption.Checked = True
            Me.Caption23.ForeColor = System.Drawing.ColorTranslator.FromOle(&HC0)
            Me.Caption23.Text = Me.Caption23.Text + ""
        End If
        If AppUtilities.TimestampBuffer(1) > 30000 Then
            Me.Option11.Enabled = False
            Me.ThirdSizeOption.Enabled = False
        End If

        ' A user who is not logged in and is in mode 1 gets Action04 shown. AdjustLayout is then
        ' called with the form as sender so the layout accounts for it.
        If (Not AppUtilities.IsLoggedIn) And AppUtilities.ActiveIndex = 1 Then
            Me.Action04.Visible = True
            Me.Action04.Enabled = True
            AdjustLayout(Me, New System.EventArgs)
        End If

        ' Syncing forces ThirdSizeOption and disables both Action05 and Action06. This runs after
        ' the TimestampBuffer(3) check, so it overrides the Action05 enabling above.
        If AppUtilities.IsSyncing = True Then
            Me.ThirdSizeOption.Checked = True
            Me.Action06.Enabled = False
            Me.Action05.Enabled = False
        End If

        ' Mode 4 disables both Option01 and Option02, which hides Preview.
        If Me.Option02.Enabled = False And Me.Option01.Enabled = False Then
            Me.Preview.Visible = False
        End If

        AppUtilities.ApplyTheme(Me)

        ' Assigned after ApplyTheme, so this is the last BackColor this method gives Caption40.
        Me.Caption40.BackColor = System.Drawing.Color.Transparent

        ' UCase makes the comparison case-insensitive, so the "TAB-FRQ_NET-Carasik" name set by
        ' code 8 matches. That profile always ends with Action05 and Action06 disabled.
        If UCase(AppUtilities.ActiveProfile) = "TAB-FRQ_NET-CARASIK" Then
            Me.Action06.Enabled = False
            Me.Action05.Enabled = False
        End If

    End Sub

End Class

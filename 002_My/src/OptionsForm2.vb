''' <summary> Dialog box: WORDS: LISTS OF FORMS </summary>
Friend NotInheritable Class OptionsForm2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the count that CountRows returns through AppUtilities.FileSizeBytes in Load, and is
    ''' used only to build the SecondGroupLabel caption.
    ''' </summary>
    Dim wordCount As Integer

    ''' <summary> Button: Cancel </summary>
    Private Sub CancelButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton.Click
        ' LastErrorCode 3 differs from the 1 or 2 that OkButton_Click writes, so the value left in
        ' it shows which button closed the form; EndIndex is zeroed on both paths.
        AppUtilities.IsLocked = False
        AppUtilities.LastErrorCode = 3
        AppUtilities.EndIndex = 0
        Me.Hide() : Me.Close()
    End Sub

    ''' <summary> Combobox for minimum number of occurrences </summary>
    Private Sub CountComboBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CountComboBox.SelectedIndexChanged
        If CountComboBox.Text = String.Empty Then Exit Sub
    End Sub

    ''' <summary> Dialog Box: Words: Start  </summary>
    Private Sub OptionsForm2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim footnoteText, messageText, detailText As String
        Dim counter As Short
        Dim screenWidth, screenHeight As Integer
        Dim scaler As FormScaler

        If AppUtilities.Labels(1) <> bx.cfb(378) Then
            GroupCaptionLabel.Text = bx.cfb(379) & UCase(AppUtilities.DomainName) & bx.cfb(380)
        Else
            GroupCaptionLabel.Text = UCase(AppUtilities.Messages(979)) & bx.cfb(381) & AppUtilities.Labels(3) & bx.cfb(380)
        End If

        ' Load reads LastErrorCode as an input, enabling PrimaryRadio only when the value left in
        ' it is 4, then resets it to 0 so the code stays clear until OK (1 or 2) or Cancel (3)
        ' writes it.
        If AppUtilities.LastErrorCode = 4 Then
            PrimaryRadio.Enabled = True
        Else
            PrimaryRadio.Enabled = False
        End If
        AppUtilities.LastErrorCode = 0
        ' IsPaused chooses between two layouts throughout this handler; the same flag also picks
        ' the help topic in HelpButton_Click.
        If AppUtilities.IsPaused = True Then
            Me.Text = bx.cfb(338)
        Else
            Me.Text = AppUtilities.Messages(1410)
        End If

        FirstGroup.Text = String.Empty
        SecondGroup.Text = String.Empty
        NoteGroup.Text = String.Empty

        NoteLabel.Text = bx.cfb(339) & AppUtilities.Labels(6) & bx.cfb(382) & AppUtilities.Messages(1380)
        Tooltips.SetToolTip(HelpButton, AppUtilities.Messages(185))
        Tooltips.SetToolTip(OkButton, AppUtilities.Messages(443))
        Tooltips.SetToolTip(CancelButton, AppUtilities.Messages(439))

        ModeLabel.Text = AppUtilities.Messages(979)
        ModeGroup.Text = AppUtilities.Messages(318)
        MessageGroup.Text = AppUtilities.Messages(1378)
        YesLabel.Text = UCase(AppUtilities.Messages(953))
        NoLabel.Text = UCase(AppUtilities.Messages(744))
        CountCaptionLabel.Text = LCase(AppUtilities.Messages(1412))

        ' OptionTwoRadio stays checked even when the paused layout hides all five option buttons,
        ' so in that mode OkButton_Click always writes 2 into TimestampBuffer(16).
        OptionTwoRadio.Checked = True


        If AppUtilities.IsPaused = False Then
            DetailLabelTwo.Text = UCase(AppUtilities.Messages(322))
            DetailLabelThree.Text = AppUtilities.Messages(1382)
            DetailLabelOne.Text = AppUtilities.Messages(1379)
        Else
            ' The detail labels are widened to 380 and left-aligned because the column labels and
            ' option buttons beside them are hidden in this layout.
            DetailLabelTwo.Width = 380
            DetailLabelThree.Width = 380 : DetailLabelOne.Width = 380
            DetailLabelTwo.Text = bx.cfb(383)
            DetailLabelThree.Text = bx.cfb(384)
            DetailLabelOne.Text = bx.cfb(385)
            DetailLabelTwo.TextAlign = ContentAlignment.MiddleLeft
            DetailLabelThree.TextAlign = ContentAlignment.MiddleLeft
            DetailLabelOne.TextAlign = ContentAlignment.MiddleLeft
            PrimaryRadio.Enabled = False : OptionThreeRadio.Enabled = False : OptionFourRadio.Enabled = False
            OptionFiveRadio.Enabled = False : FootnoteNoRadio.Enabled = False : FootnoteYesRadio.Enabled = False
            ColumnLabelOne.Visible = False : OptionOneRadio.Visible = False : OptionTwoRadio.Visible = False
            OptionThreeRadio.Visible = False : OptionFourRadio.Visible = False : OptionFiveRadio.Visible = False
            ColumnLabelTwo.Visible = False : ColumnLabelThree.Visible = False : ColumnLabelFour.Visible = False
            ColumnLabelFive.Visible = False : ColumnLabelSix.Visible = False
        End If
        ' Starting from empty strings means a FileTypeCode outside 1 to 4 leaves the footnote,
        ' message and detail labels blank.
        footnoteText = String.Empty : messageText = String.Empty : detailText = String.Empty
        Select Case AppUtilities.FileTypeCode
            Case 1 : footnoteText = bx.cfb(386) : messageText = bx.cfb(387) : detailText = bx.cfb(388)
            Case 2 : footnoteText = bx.cfb(389) : messageText = bx.cfb(390) : detailText = bx.cfb(391)
            Case 3 : footnoteText = bx.cfb(392) : messageText = bx.cfb(393) : detailText = bx.cfb(394)
            Case 4 : footnoteText = bx.cfb(395) : messageText = bx.cfb(396) : detailText = bx.cfb(397)
        End Select
        If AppUtilities.IsPaused = True Then
            FootnoteLabel.Visible = False : YesLabel.Visible = False : FootnoteNoRadio.Visible = False
            NoLabel.Visible = False : FootnoteYesRadio.Visible = False : CountCaptionLabel.Visible = False
            Select Case AppUtilities.FileTypeCode
                Case 1 : messageText = bx.cfb(387) : detailText = ""
                Case 2 : messageText = bx.cfb(390) : detailText = ""
                Case 3 : messageText = bx.cfb(393) : detailText = ""
                Case 4 : messageText = bx.cfb(396) : detailText = ""
            End Select
            ' Whatever the inner Select set, messageText ends as the same string for every file
            ' type in paused mode, and detailText is empty only when FileTypeCode is 1.
            messageText = bx.cfb(398)
            If AppUtilities.FileTypeCode = 1 Then
                detailText = String.Empty
            Else
                detailText = bx.cfb(399)
            End If
        End If

        '##########   CONTA PAROLE   ######################
        AppUtilities.CommandText = bx.cfb(400)
        ' FileSizeBytes doubles as the receiver for the CountRows result, so it is zeroed before
        ' the call and again after copying into wordCount, leaving 0 for the next query that uses
        ' it.
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        wordCount = AppUtilities.FileSizeBytes : AppUtilities.FileSizeBytes = 0
        ' Str puts a leading space before a non-negative number, for example Str(1234) gives "
        ' 1234".
        SecondGroupLabel.Text = bx.cfb(339) & Str(wordCount) & bx.cfb(382) & AppUtilities.Messages(313)


        FootnoteLabel.Text = footnoteText : MessageDetailLabel.Text = detailText
        MessageLabel.Text = messageText

        CountGroup.Text = bx.cfb(401) & AppUtilities.Messages(1427)
        Cursor.Current = System.Windows.Forms.Cursors.Default

        ' Cleared first so the list holds only the values added below.
        CountComboBox.Items.Clear()
        If AppUtilities.IsPaused = False Then
            ' The normal layout offers 48 thresholds, 3 through 50, with 10 preselected.
            For counter = 3 To 50
                CountComboBox.Items.Add(Str(counter))
            Next
            CountComboBox.Text = Str(10)
        Else
            ' The paused layout offers only 20, 25 and 30, chosen by the scalar query: a result of
            ' 500 selects 20, 800 selects 25, and 1200 selects 30. Str(20) yields " 20", which
            ' matches the item text added here.
            CountComboBox.Items.Add(Str(20))
            CountComboBox.Items.Add(Str(25))
            CountComboBox.Items.Add(Str(30))
            AppUtilities.CommandText = bx.cfb(402)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            If AppUtilities.FileSizeBytes <= 500 Then
                CountComboBox.Text = Str(20)
            ElseIf AppUtilities.FileSizeBytes > 500 And AppUtilities.FileSizeBytes <= 1000 Then
                CountComboBox.Text = Str(25)
            ElseIf AppUtilities.FileSizeBytes > 1000 Then
                CountComboBox.Text = Str(30)
            End If
        End If
        screenWidth = Screen.PrimaryScreen.Bounds.Width
        screenHeight = Screen.PrimaryScreen.Bounds.Height
        ' FormScaler.FitToScreen takes the height before the width.
        scaler = New FormScaler : scaler.FitToScreen(Me, screenHeight, screenWidth)
        AppUtilities.ApplyTheme(Me)
    End Sub

    ''' <summary> Option buttons: checked state </summary>
    Private Sub ModeRadio_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PrimaryRadio.CheckedChanged, SecondaryRadio.CheckedChanged

        Dim isChecked As Boolean = eventSender.checked

    End Sub

    ''' <summary> Button: Start </summary>
    Private Sub OkButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OkButton.Click
        Dim rowTable As DataTable
        Dim rowCount As Integer
        Dim weighting, typeText As String

        ' The later test on weighting is true exactly when SecondaryRadio is checked, so only that
        ' mode runs the size guard.
        If SecondaryRadio.Checked = True Then
            weighting = bx.cfb(403)
        Else
            weighting = AppUtilities.Messages(979)
        End If

        If weighting = bx.cfb(403) Then
            ' The guard reads the first cell of the first returned row, so the query must return
            ' at least one row. A count above 5,000,000 shows a message naming the file type and
            ' the limit, then exits with the form still open, before any option or result code is
            ' written.
            AppUtilities.CommandText = bx.cfb(405)
            rowTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            rowCount = rowTable.Rows(0).Item(0)
            If rowCount > 5000000 Then
                typeText = String.Empty
                Select Case AppUtilities.FileTypeCode
                    Case 1 : typeText = bx.cfb(407)
                    Case 2 : typeText = bx.cfb(408)
                    Case 3 : typeText = bx.cfb(409)
                    Case 4 : typeText = bx.cfb(410)
                End Select
                MsgBox(AppUtilities.Messages(852) & bx.cfb(411) & typeText & bx.cfb(412) & Str(rowCount) & bx.cfb(413) & Str(5000000L) & bx.cfb(415))
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
        End If

        ' Each checked option writes its number, 1 to 5, into TimestampBuffer(16); if none is
        ' checked, the slot keeps its earlier value.
        If OptionOneRadio.Checked = True Then
            AppUtilities.TimestampBuffer(16) = 1
        End If

        If OptionTwoRadio.Checked = True Then
            AppUtilities.TimestampBuffer(16) = 2
        End If
        If OptionThreeRadio.Checked = True Then
            AppUtilities.TimestampBuffer(16) = 3
        End If

        If OptionFourRadio.Checked = True Then
            AppUtilities.TimestampBuffer(16) = 4
        End If

        If OptionFiveRadio.Checked = True Then
            AppUtilities.TimestampBuffer(16) = 5
        End If

        AppUtilities.EndIndex = 0

        ' Val reads leading numeric text, so " 10" gives 10, while empty or non-numeric text gives
        ' 0.
        AppUtilities.RetryCount = Val(CountComboBox.Text)

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The result code is 1 for SecondaryRadio and 2 otherwise, and it pairs with the 3 that
        ' Cancel writes.
        If SecondaryRadio.Checked = True Then
            AppUtilities.LastErrorCode = 1
        Else
            AppUtilities.LastErrorCode = 2
        End If

        ' LineCount is set to 9999 only when No is chosen; otherwise it is left untouched rather
        ' than reset.
        If FootnoteNoRadio.Checked = True Then
            AppUtilities.LineCount = 9999
        End If
        Me.Hide() : Me.Close()
    End Sub

    ''' <summary> Button: Help </summary>
    Private Sub HelpButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles HelpButton.Click
        Dim topic As String
        topic = String.Empty

        ' The help topic follows the same IsPaused split that Load uses for its layout.
        If AppUtilities.IsPaused = True Then
            topic = bx.cfb(341)
        Else
            topic = bx.cfb(340)
        End If
        AppUtilities.ShowHelpTopic(topic, Me)
    End Sub
End Class

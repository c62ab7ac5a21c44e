' Shows a numbered set of prompts, warnings and captions on this form, each in one of four text
' variants picked by AppUtilities.FileTypeCode. RunStep dispatches on the message id. It builds
' each text by joining EnvironmentProbe.GetText lookups with entries from AppUtilities.Messages or
' with the current text of other controls. The result is either shown in a MsgBox or written into
' a label, a button or the first column header of ResultsGrid. Several ids read control text that
' other ids write, so the order in which callers request ids decides what appears, and each Yes/No
' answer is kept in _dialogResult until the next Yes/No id overwrites it.
Partial Friend NotInheritable Class MainForm12
    Inherits Form

    ''' <summary>
    ''' Visualizza messaggi di errore, ed elabora risposte; utilizza ampiamente le variabili FileTypeCode di tipo Byte = tipo linguaggio
    ''' </summary>
    ''' <param name="messageId"></param>
    ''' <remarks></remarks>

#Disable Warning BC42105 ' Il valore restituito da una funzione non è utilizzabile perché la funzione non restituisce un valore
#Disable Warning BC42105 ' Il valore restituito da una funzione non è utilizzabile perché la funzione non restituisce un valore
    ''' <summary>
    ''' Each messageId selects one prompt, warning or caption, and FileTypeCode picks which of four
    ''' texts is used. messageId is only read, never assigned, although it is passed ByRef. An id
    ''' outside 1 to 31 shows nothing here but still reaches the tab refresh at the end.
    ''' The Yes/No prompts (cases 2, 6, 9, 10, 11 and 12) leave their MsgBox result in _dialogResult
    ''' for the caller to read right after this call: 6 for Yes, 7 for No. Every other case, and any
    ''' FileTypeCode outside 1 to 4, leaves the previous answer in place.
    ''' </summary>
    Private Sub RunStep(ByRef messageId As Short)

        ' Outer dispatch on the id. No inner Select on FileTypeCode has a Case Else, so a code of
        ' 0 or 5 turns the whole branch into a no-op, even for ids whose four variants are
        ' identical.
        Select Case messageId

            ' Id 1 rebuilds Label9 from scratch as prefix, Messages(1517), suffix. Only the prefix
            ' differs by variant, and the suffix lookup -353544699 is shared with id 18.
            Case 1
                Select Case AppUtilities.FileTypeCode

                    Case 1
                        Label9.Text = EnvironmentProbe.GetText(-353544604) & AppUtilities.Messages(1517) & EnvironmentProbe.GetText(-353544699)
                    Case 2
                        Label9.Text = EnvironmentProbe.GetText(-353544682) & AppUtilities.Messages(1517) & EnvironmentProbe.GetText(-353544699)
                    Case 3
                        Label9.Text = EnvironmentProbe.GetText(-353544649) & AppUtilities.Messages(1517) & EnvironmentProbe.GetText(-353544699)
                    Case 4
                        Label9.Text = EnvironmentProbe.GetText(-353543715) & AppUtilities.Messages(1517) & EnvironmentProbe.GetText(-353544699)
                End Select

            ' Id 2 passes no title argument, so the box shows MsgBox's default title, unlike ids
            ' 6, 9 and 11, which pass a shared title lookup.
            Case 2
                ' vbQuestion + vbYesNo is 32 + 4 = 36, a question icon with Yes and No buttons.
                ' The answer is only stored here, never acted on.
                Select Case AppUtilities.FileTypeCode : Case 1 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353543681), vbQuestion + vbYesNo) : Case 2 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353543868), vbQuestion + vbYesNo) : Case 3 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353543815), vbQuestion + vbYesNo) : Case 4 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353543999), vbQuestion + vbYesNo) : End Select

            ' Id 3 names AppUtilities.DomainName upper-cased between two texts. The closing lookup
            ' -354096298 is common to all four variants, so only the opening text is
            ' language-specific.
            Case 3
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        MsgBox(EnvironmentProbe.GetText(-353544064) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetText(-354096298))
                    Case 2
                        MsgBox(EnvironmentProbe.GetText(-353544128) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetText(-354096298))
                    Case 3
                        MsgBox(EnvironmentProbe.GetText(-353544183) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetText(-354096298))
                    Case 4
                        MsgBox(EnvironmentProbe.GetText(-353543214) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetText(-354096298))
                End Select

            ' Id 4 quotes ComboBox4.Text upper-cased and then DetailLabel.Text unchanged. Unlike
            ' id 3, the middle text also varies per variant, so a new variant needs both of its
            ' lookups changed together.
            Case 4
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        MsgBox(EnvironmentProbe.GetText(-353543257) & UCase(ComboBox4.Text) & EnvironmentProbe.GetText(-353543359) & DetailLabel.Text)
                    Case 2
                        MsgBox(EnvironmentProbe.GetText(-353543329) & UCase(ComboBox4.Text) & EnvironmentProbe.GetText(-353543416) & DetailLabel.Text)
                    Case 3
                        MsgBox(EnvironmentProbe.GetText(-353543391) & UCase(ComboBox4.Text) & EnvironmentProbe.GetText(-353543479) & DetailLabel.Text)
                    Case 4
                        MsgBox(EnvironmentProbe.GetText(-353543455) & UCase(ComboBox4.Text) & EnvironmentProbe.GetText(-353543537) & DetailLabel.Text)
                End Select

            ' Id 5 and likewise ids 7, 13, 15 and 31 show one fixed text per variant and store no
            ' answer.
            Case 5
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        MsgBox(EnvironmentProbe.GetText(-353543507))
                    Case 2
                        MsgBox(EnvironmentProbe.GetText(-353543596))
                    Case 3
                        MsgBox(EnvironmentProbe.GetText(-353543560))
                    Case 4
                        MsgBox(EnvironmentProbe.GetText(-353543635))
                End Select

            ' Id 6 asks about the current ComboBox4 entry as typed, not upper-cased as in id 4.
            ' The suffix and the title lookup -354033533 are identical in all four variants.
            Case 6
                Select Case AppUtilities.FileTypeCode : Case 1 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353542691) & ComboBox4.Text & EnvironmentProbe.GetText(-354086093), vbQuestion + vbYesNo, EnvironmentProbe.GetText(-354033533)) : Case 2 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353542779) & ComboBox4.Text & EnvironmentProbe.GetText(-354086093), vbQuestion + vbYesNo, EnvironmentProbe.GetText(-354033533)) : Case 3 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353542748) & ComboBox4.Text & EnvironmentProbe.GetText(-354086093), vbQuestion + vbYesNo, EnvironmentProbe.GetText(-354033533)) : Case 4 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353542846) & ComboBox4.Text & EnvironmentProbe.GetText(-354086093), vbQuestion + vbYesNo, EnvironmentProbe.GetText(-354033533)) : End Select

            Case 7
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        MsgBox(EnvironmentProbe.GetText(-353542801))
                    Case 2
                        MsgBox(EnvironmentProbe.GetText(-353542877))
                    Case 3
                        MsgBox(EnvironmentProbe.GetText(-353542943))
                    Case 4
                        MsgBox(EnvironmentProbe.GetText(-353543006))
                End Select

            ' Id 8 picks between a short and a long message from the number at the end of
            ' Label7.Text.
            Case 8
                Dim tailText As String
                Dim tailNumber As Integer
                ' Takes the last two characters; if Label7.Text is shorter than two, Right returns
                ' the whole string. For a label ending "12" this gives "12", for one ending " 2"
                ' it gives " 2".
                tailText = Microsoft.VisualBasic.Strings.Right(Label7.Text, 2)
                ' Trim drops the space left by a one-digit tail, so " 2" becomes "2" before
                ' conversion.
                tailText = Trim(tailText)
                ' CInt throws InvalidCastException when the tail is not numeric, such as an empty
                ' Label7 or text ending in letters. Nothing in this routine catches it, so the
                ' OnTabSelectionChanged call at the end is not reached either.
                tailNumber = CInt(tailText)
                ' Tails "2", "0" or "-1" give the short text. A tail of "12" gives 12, which is 3
                ' or more, so the long text below is used.
                If tailNumber < 3 Then
                    Select Case AppUtilities.FileTypeCode
                        Case 1
                            MsgBox(EnvironmentProbe.GetText(-353543080) & Label7.Text & EnvironmentProbe.GetText(-354083468))
                        Case 2
                            MsgBox(EnvironmentProbe.GetText(-353543132) & Label7.Text & EnvironmentProbe.GetText(-354083468))
                        Case 3
                            MsgBox(EnvironmentProbe.GetText(-353542169) & Label7.Text & EnvironmentProbe.GetText(-354083468))
                        Case 4
                            MsgBox(EnvironmentProbe.GetText(-353542231) & Label7.Text & EnvironmentProbe.GetText(-354083468))
                    End Select
                Else
                    ' The long form also names Button15 and Button14 by their current captions. Id
                    ' 25 sets Button14's caption, so running id 25 first makes this message show
                    ' the localized caption.
                    Select Case AppUtilities.FileTypeCode
                        Case 1
                            ' The opening lookup per variant matches the short form above. The
                            ' text after Label7 differs per variant, while the joiner -353513788
                            ' and the closing -354041183 are shared, the latter also with id 24.
                            MsgBox(EnvironmentProbe.GetText(-353543080) & Label7.Text & EnvironmentProbe.GetText(-353542283) & Button15.Text & EnvironmentProbe.GetText(-353513788) & Button14.Text & EnvironmentProbe.GetText(-354041183))
                        Case 2
                            MsgBox(EnvironmentProbe.GetText(-353543132) & Label7.Text & EnvironmentProbe.GetText(-353542464) & Button15.Text & EnvironmentProbe.GetText(-353513788) & Button14.Text & EnvironmentProbe.GetText(-354041183))
                        Case 3
                            MsgBox(EnvironmentProbe.GetText(-353542169) & Label7.Text & EnvironmentProbe.GetText(-353542486) & Button15.Text & EnvironmentProbe.GetText(-353513788) & Button14.Text & EnvironmentProbe.GetText(-354041183))
                        Case 4
                            MsgBox(EnvironmentProbe.GetText(-353542231) & Label7.Text & EnvironmentProbe.GetText(-353542635) & Button15.Text & EnvironmentProbe.GetText(-353513788) & Button14.Text & EnvironmentProbe.GetText(-354041183))
                    End Select
                End If

            ' Id 9 is a titled Yes/No question with a fixed body, using the same title lookup as
            ' ids 6 and 11.
            Case 9
                Select Case AppUtilities.FileTypeCode : Case 1 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353549842), vbQuestion + vbYesNo, EnvironmentProbe.GetText(-354033533)) : Case 2 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353549941), vbQuestion + vbYesNo, EnvironmentProbe.GetText(-354033533)) : Case 3 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353549909), vbQuestion + vbYesNo, EnvironmentProbe.GetText(-354033533)) : Case 4 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353549997), vbQuestion + vbYesNo, EnvironmentProbe.GetText(-354033533)) : End Select

            ' Id 10 is an untitled Yes/No question, built like id 2.
            Case 10
                Select Case AppUtilities.FileTypeCode : Case 1 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353549958), vbQuestion + vbYesNo) : Case 2 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353550038), vbQuestion + vbYesNo) : Case 3 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353550119), vbQuestion + vbYesNo) : Case 4 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353550185), vbQuestion + vbYesNo) : End Select

            ' Id 11 is another titled Yes/No question. A caller must read _dialogResult before
            ' requesting any other Yes/No id, because each one overwrites it.
            Case 11
                Select Case AppUtilities.FileTypeCode : Case 1 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353550258), vbQuestion + vbYesNo, EnvironmentProbe.GetText(-354033533)) : Case 2 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353550326), vbQuestion + vbYesNo, EnvironmentProbe.GetText(-354033533)) : Case 3 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353549364), vbQuestion + vbYesNo, EnvironmentProbe.GetText(-354033533)) : Case 4 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353549419), vbQuestion + vbYesNo, EnvironmentProbe.GetText(-354033533)) : End Select

            ' Id 12 appends Messages(1210) to the per-variant question and passes no title.
            Case 12
                Select Case AppUtilities.FileTypeCode : Case 1 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353549469) & AppUtilities.Messages(1210), vbQuestion + vbYesNo) : Case 2 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353549522) & AppUtilities.Messages(1210), vbQuestion + vbYesNo) : Case 3 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353549586) & AppUtilities.Messages(1210), vbQuestion + vbYesNo) : Case 4 : _dialogResult = MsgBox(EnvironmentProbe.GetText(-353549643) & AppUtilities.Messages(1210), vbQuestion + vbYesNo) : End Select

            Case 13
                Select Case AppUtilities.FileTypeCode : Case 1 : MsgBox(EnvironmentProbe.GetText(-353549699)) : Case 2 : MsgBox(EnvironmentProbe.GetText(-353549787)) : Case 3 : MsgBox(EnvironmentProbe.GetText(-353548851)) : Case 4 : MsgBox(EnvironmentProbe.GetText(-353548812)) : End Select

            ' Ids 14 and 16 both end with Messages(686) appended unchanged, but each has its own
            ' set of four opening texts.
            Case 14
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        MsgBox(EnvironmentProbe.GetText(-353548902) & AppUtilities.Messages(686))
                    Case 2
                        MsgBox(EnvironmentProbe.GetText(-353548956) & AppUtilities.Messages(686))
                    Case 3
                        MsgBox(EnvironmentProbe.GetText(-353549031) & AppUtilities.Messages(686))
                    Case 4
                        MsgBox(EnvironmentProbe.GetText(-353549081) & AppUtilities.Messages(686))
                End Select

            Case 15
                Select Case AppUtilities.FileTypeCode : Case 1 : MsgBox(EnvironmentProbe.GetText(-353549151)) : Case 2 : MsgBox(EnvironmentProbe.GetText(-353549220)) : Case 3 : MsgBox(EnvironmentProbe.GetText(-353549291)) : Case 4 : MsgBox(EnvironmentProbe.GetText(-353548350)) : End Select

            ' Same shape as id 14 with different opening lookups, so the two ids can be told apart
            ' only by that opening text.
            Case 16
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        MsgBox(EnvironmentProbe.GetText(-353548296) & AppUtilities.Messages(686))
                    Case 2
                        MsgBox(EnvironmentProbe.GetText(-353548478) & AppUtilities.Messages(686))
                    Case 3
                        MsgBox(EnvironmentProbe.GetText(-353548534) & AppUtilities.Messages(686))
                    Case 4
                        MsgBox(EnvironmentProbe.GetText(-353548584) & AppUtilities.Messages(686))
                End Select

            ' Id 17 replaces Label10's text outright, discarding whatever it showed before.
            Case 17
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        Label10.Text = EnvironmentProbe.GetText(-353548633)
                    Case 2
                        Label10.Text = EnvironmentProbe.GetText(-353548700)
                    Case 3
                        Label10.Text = EnvironmentProbe.GetText(-353548770)
                    Case 4
                        Label10.Text = EnvironmentProbe.GetText(-353547812)
                End Select

            ' Id 18 writes Label9 the same way as id 1 but with other opening texts; whichever of
            ' ids 1 and 18 runs last decides the label.
            Case 18
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        Label9.Text = EnvironmentProbe.GetText(-353547884) & AppUtilities.Messages(1517) & EnvironmentProbe.GetText(-353544699)
                    Case 2
                        Label9.Text = EnvironmentProbe.GetText(-353547846) & AppUtilities.Messages(1517) & EnvironmentProbe.GetText(-353544699)
                    Case 3
                        Label9.Text = EnvironmentProbe.GetText(-353547915) & AppUtilities.Messages(1517) & EnvironmentProbe.GetText(-353544699)
                    Case 4
                        Label9.Text = EnvironmentProbe.GetText(-353548000) & AppUtilities.Messages(1517) & EnvironmentProbe.GetText(-353544699)
                End Select

            ' Id 19 copies Button25's current caption into the first column header. All four
            ' variants do the same, so FileTypeCode only decides whether it happens. ResultsGrid
            ' needs at least one column, or Columns(0) throws ArgumentOutOfRangeException.
            Case 19
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        ResultsGrid.Columns(0).HeaderCell.Value = Button25.Text
                    Case 2
                        ResultsGrid.Columns(0).HeaderCell.Value = Button25.Text
                    Case 3
                        ResultsGrid.Columns(0).HeaderCell.Value = Button25.Text
                    Case 4
                        ResultsGrid.Columns(0).HeaderCell.Value = Button25.Text
                End Select

            ' Id 20 puts a per-variant lookup into the same header cell that ids 19 and 30 write,
            ' so the last of these three to run wins.
            Case 20
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        ResultsGrid.Columns(0).HeaderCell.Value = EnvironmentProbe.GetText(-353548073)
                    Case 2
                        ResultsGrid.Columns(0).HeaderCell.Value = EnvironmentProbe.GetText(-353548049)
                    Case 3
                        ResultsGrid.Columns(0).HeaderCell.Value = EnvironmentProbe.GetText(-353548148)
                    Case 4
                        ResultsGrid.Columns(0).HeaderCell.Value = EnvironmentProbe.GetText(-353548127)
                End Select

            ' Id 21 sets Button25's caption, which id 19 copies. Running 21 before 19 therefore
            ' makes the grid header follow the localized caption; the reverse order copies the old
            ' one.
            Case 21
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        Button25.Text = EnvironmentProbe.GetText(-353548219)
                    Case 2
                        Button25.Text = EnvironmentProbe.GetText(-353548202)
                    Case 3
                        Button25.Text = EnvironmentProbe.GetText(-353548189)
                    Case 4
                        Button25.Text = EnvironmentProbe.GetText(-353548162)
                End Select

            ' Ids 22, 23, 26 and 28 pass the looked-up text through UCase, so these captions
            ' appear upper-cased whatever case the stored text has.
            Case 22
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        Button11.Text = UCase(EnvironmentProbe.GetText(-353548274))
                    Case 2
                        Button11.Text = UCase(EnvironmentProbe.GetText(-353548253))
                    Case 3
                        Button11.Text = UCase(EnvironmentProbe.GetText(-353547328))
                    Case 4
                        Button11.Text = UCase(EnvironmentProbe.GetText(-353547292))
                End Select

            ' Id 23 sets Label1, replacing its previous text.
            Case 23
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        Label1.Text = UCase(EnvironmentProbe.GetText(-353547270))
                    Case 2
                        Label1.Text = UCase(EnvironmentProbe.GetText(-353547373))
                    Case 3
                        Label1.Text = UCase(EnvironmentProbe.GetText(-353547340))
                    Case 4
                        Label1.Text = UCase(EnvironmentProbe.GetText(-353547443))
                End Select

            ' Id 24 wraps Messages(714), upper-cased, between a per-variant opening and the
            ' closing lookup that id 8's long form also uses.
            Case 24
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        MsgBox(EnvironmentProbe.GetText(-353547418) & UCase(AppUtilities.Messages(714)) & EnvironmentProbe.GetText(-354041183))
                    Case 2
                        MsgBox(EnvironmentProbe.GetText(-353547582) & UCase(AppUtilities.Messages(714)) & EnvironmentProbe.GetText(-354041183))
                    Case 3
                        MsgBox(EnvironmentProbe.GetText(-353547594) & UCase(AppUtilities.Messages(714)) & EnvironmentProbe.GetText(-354041183))
                    Case 4
                        MsgBox(EnvironmentProbe.GetText(-353547731) & UCase(AppUtilities.Messages(714)) & EnvironmentProbe.GetText(-354041183))
                End Select

            ' Id 25 sets Button14's caption, which id 8's long message reads later.
            Case 25
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        Button14.Text = EnvironmentProbe.GetText(-353546841)
                    Case 2
                        Button14.Text = EnvironmentProbe.GetText(-353546940)
                    Case 3
                        Button14.Text = EnvironmentProbe.GetText(-353546919)
                    Case 4
                        Button14.Text = EnvironmentProbe.GetText(-353546893)
                End Select

            ' Id 26 sets Button12's caption, upper-cased.
            Case 26
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        Button12.Text = UCase(EnvironmentProbe.GetText(-353546992))
                    Case 2
                        Button12.Text = UCase(EnvironmentProbe.GetText(-353546956))
                    Case 3
                        Button12.Text = UCase(EnvironmentProbe.GetText(-353547062))
                    Case 4
                        Button12.Text = UCase(EnvironmentProbe.GetText(-353547032))
                End Select

            ' Id 27 is the only id that can build on a control's existing text instead of
            ' replacing it.
            Case 27
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        ' Variants 1, 2 and 4 add to whatever Label8 already shows, so running id
                        ' 27 twice adds the text twice.
                        Label8.Text = Label8.Text & EnvironmentProbe.GetText(-353547124)
                    Case 2
                        Label8.Text = Label8.Text & EnvironmentProbe.GetText(-353547101)
                    Case 3
                        ' Variant 3 overwrites Label8 instead. Repeated calls leave a single copy,
                        ' and any earlier Label8 text is lost.
                        Label8.Text = EnvironmentProbe.GetText(-353547197)
                    Case 4
                        Label8.Text = Label8.Text & EnvironmentProbe.GetText(-353547260)
                End Select

            ' Ids 28 and 29 both set Button10: id 28 upper-cased, id 29 as looked up. The last of
            ' the two to run decides the caption.
            Case 28
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        Button10.Text = UCase(EnvironmentProbe.GetText(-353547227))
                    Case 2
                        Button10.Text = UCase(EnvironmentProbe.GetText(-353547206))
                    Case 3
                        Button10.Text = UCase(EnvironmentProbe.GetText(-353546273))
                    Case 4
                        Button10.Text = UCase(EnvironmentProbe.GetText(-353546242))
                End Select

            Case 29
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        Button10.Text = EnvironmentProbe.GetText(-353546340)
                    Case 2
                        Button10.Text = EnvironmentProbe.GetText(-353546314)
                    Case 3
                        Button10.Text = EnvironmentProbe.GetText(-353546418)
                    Case 4
                        Button10.Text = EnvironmentProbe.GetText(-353546400)
                End Select

            ' Id 30 copies ColumnTitleLabel's text into the first header. As with id 19, the
            ' variant only decides whether the copy happens.
            Case 30
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        ResultsGrid.Columns(0).HeaderCell.Value = ColumnTitleLabel.Text
                    Case 2
                        ResultsGrid.Columns(0).HeaderCell.Value = ColumnTitleLabel.Text
                    Case 3
                        ResultsGrid.Columns(0).HeaderCell.Value = ColumnTitleLabel.Text
                    Case 4
                        ResultsGrid.Columns(0).HeaderCell.Value = ColumnTitleLabel.Text
                End Select

            ' Id 31 shows one fixed notice per variant and leaves _dialogResult untouched.
            Case 31
                Select Case AppUtilities.FileTypeCode
                    Case 1
                        MsgBox(EnvironmentProbe.GetText(-353546369))
                    Case 2
                        MsgBox(EnvironmentProbe.GetText(-353546536))
                    Case 3
                        MsgBox(EnvironmentProbe.GetText(-353546677))
                    Case 4
                        MsgBox(EnvironmentProbe.GetText(-353553970))
                End Select

        End Select

        ' This call also runs when the inner Select matched no variant, passing MainTabControl and
        ' an empty EventArgs as though its selection had changed. Only a LastErrorCode of exactly
        ' 986 skips it. For MsgBox ids it runs only after the user closes the modal box.
        If AppUtilities.LastErrorCode <> 986 Then OnTabSelectionChanged(MainTabControl, New System.EventArgs)

    End Sub

End Class

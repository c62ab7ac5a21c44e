Imports System.IO

Partial Module AppUtilities

    ''' <summary>
    ''' Assign name of report & selection of columns of the report
    ''' </summary>
    Public Sub BuildTemplate(ByRef reportType As String, ByRef description As String, ByRef selectedWord As String)

        ' This report type is checked first and ignores FileTypeCode, LevelIndex and every flag.
        ' It gets the same four-part text in every mode.
        If reportType = EnvironmentProbe.dgh(-353958100) Then
            ' On this path the first assignment replaces whatever the caller passed in
            ' description, and the next three lines each append one more part with &. The incoming
            ' value is therefore thrown away, and the ByRef parameter returns only these four
            ' parts.
            description = EnvironmentProbe.dgh(-353608418)
            description = description & EnvironmentProbe.dgh(-353608633)
            description = description & EnvironmentProbe.dgh(-353607734)
            description = description & EnvironmentProbe.dgh(-353607811)

        ElseIf IsCollapsed And reportType = EnvironmentProbe.dgh(-354041737) Then
            ' Only file types 1 to 4 set description here. Any other value leaves description as
            ' the caller passed it in.
            Select Case FileTypeCode
                ' This Select runs only when IsCollapsed is True and reportType matches. And
                ' evaluates both operands, so dgh is called for the comparison even when
                ' IsCollapsed is False. In that case the same report type is handled further down,
                ' under its FileTypeCode case in the Else branch. For file type 1 the last part
                ' (key -353615497) is the same one that ends the uncollapsed version and level 3
                ' of the LevelIndex report.
                Case 1
                    description = EnvironmentProbe.dgh(-353607982)
                    description = description & EnvironmentProbe.dgh(-353608083)
                    description = description & EnvironmentProbe.dgh(-353615384)
                    description = description & EnvironmentProbe.dgh(-353615497)
                ' For file type 2 the last part (key -353615225) also ends the uncollapsed version
                ' of this report and level 3 of the LevelIndex report under file type 2. The first
                ' three parts belong to this collapsed text alone.
                Case 2
                    description = EnvironmentProbe.dgh(-353615730)
                    description = description & EnvironmentProbe.dgh(-353615831)
                    description = description & EnvironmentProbe.dgh(-353615016)
                    description = description & EnvironmentProbe.dgh(-353615225)
                ' For file type 3 the last part (key -353614821) is shared with the uncollapsed
                ' version only. Level 3 of the file type 3 LevelIndex report ends with a part of
                ' its own instead.
                Case 3
                    description = EnvironmentProbe.dgh(-353615320)
                    description = description & EnvironmentProbe.dgh(-353614519)
                    description = description & EnvironmentProbe.dgh(-353614716)
                    description = description & EnvironmentProbe.dgh(-353614821)
                ' For file type 4 the last part (key -353613451) is shared with the uncollapsed
                ' version and with level 3 of the LevelIndex report. The pattern is the same as
                ' for file types 1 and 2.
                Case 4
                    description = EnvironmentProbe.dgh(-353614076)
                    description = description & EnvironmentProbe.dgh(-353614183)
                    description = description & EnvironmentProbe.dgh(-353613366)
                    description = description & EnvironmentProbe.dgh(-353613451)
            End Select

        Else
            ' Only file types 1 to 4 are handled. An unmatched file type, level or report type
            ' leaves description unchanged, so the caller gets back whatever it passed in.
            Select Case FileTypeCode
                ' Each of file types 1 to 4 tests the same ten report keys in the same order, and
                ' the first match wins. The key checked in the first If is not among them. The
                ' collapsed key reaches this chain only when IsCollapsed is False. LevelIndex,
                ' ExportFormat, IsAdvanced and IsCompressed are each read by one report only, so
                ' they have no effect on the other reports.
                Case 1
                    ' Every comparison calls dgh again for its key. A report type near the end of
                    ' the chain therefore costs up to ten calls here, plus the two in the outer
                    ' If, before it matches or falls through.
                    If reportType = EnvironmentProbe.dgh(-354052731) Then
                        ' Only levels 1 to 5 set text. For this file type, levels 1, 3 and 4 share
                        ' their first three parts and differ only in the last one. Level 2 starts
                        ' with its own part and moves the shared second part down to third place.
                        Select Case LevelIndex
                            ' Worked example: LevelIndex 1 gives the parts with keys -353613668,
                            ' -353612861, -353613046 and -353613197, joined in that order.
                            ' LevelIndex 3 keeps the first three and swaps only the last, for the
                            ' part that also ends the collapsed file type 1 text.
                            Case 1
                                description = EnvironmentProbe.dgh(-353613668)
                                description = description & EnvironmentProbe.dgh(-353612861)
                                description = description & EnvironmentProbe.dgh(-353613046)
                                description = description & EnvironmentProbe.dgh(-353613197)
                            Case 2
                                description = EnvironmentProbe.dgh(-353612460)
                                description = description & EnvironmentProbe.dgh(-353612581)
                                description = description & EnvironmentProbe.dgh(-353612861)
                                description = description & EnvironmentProbe.dgh(-353612780)
                            Case 3
                                description = EnvironmentProbe.dgh(-353613668)
                                description = description & EnvironmentProbe.dgh(-353612861)
                                description = description & EnvironmentProbe.dgh(-353613046)
                                description = description & EnvironmentProbe.dgh(-353615497)
                            Case 4
                                description = EnvironmentProbe.dgh(-353613668)
                                description = description & EnvironmentProbe.dgh(-353612861)
                                description = description & EnvironmentProbe.dgh(-353613046)
                                description = description & EnvironmentProbe.dgh(-353611965)
                            ' Level 5 keeps the first two parts of level 1 and replaces both the
                            ' third and the last. It is the only level under file type 1 whose
                            ' third part appears nowhere else.
                            Case 5
                                description = EnvironmentProbe.dgh(-353613668)
                                description = description & EnvironmentProbe.dgh(-353612861)
                                description = description & EnvironmentProbe.dgh(-353612124)
                                description = description & EnvironmentProbe.dgh(-353619495)
                        End Select

                    ElseIf reportType = EnvironmentProbe.dgh(-353957686) Then
                        ' Only format 2 uses selectedWord. It is upper-cased and added right after
                        ' the second part, so the word sits in the middle of the text.
                        Select Case ExportFormat
                            ' Format 1 and the Case Else branch end with the same two parts (keys
                            ' -353618994 and -353619093) and differ only in their first two. The
                            ' uncollapsed report below reuses these two parts as its second and
                            ' third.
                            Case 1
                                description = EnvironmentProbe.dgh(-353619704)
                                description = description & EnvironmentProbe.dgh(-353619801)
                                description = description & EnvironmentProbe.dgh(-353618994)
                                description = description & EnvironmentProbe.dgh(-353619093)
                            ' Worked example: if selectedWord is "abc", the text becomes the first
                            ' part, then the second part, then "ABC", then the last two parts. The
                            ' word is the only text in this method that comes from the caller
                            ' rather than from dgh.
                            Case 2
                                description = EnvironmentProbe.dgh(-353619360)
                                ' UCase follows the current culture's casing rules when
                                ' upper-casing the selected word.
                                description = description & EnvironmentProbe.dgh(-353619413) & UCase(selectedWord)
                                description = description & EnvironmentProbe.dgh(-353618580)
                                description = description & EnvironmentProbe.dgh(-353618841)
                            ' Here Case Else covers every ExportFormat other than 1 and 2,
                            ' including 0 and negative values. Under file type 1 this report
                            ' therefore always replaces description, whatever the format.
                            Case Else
                                description = EnvironmentProbe.dgh(-354119777)
                                description = description & EnvironmentProbe.dgh(-353618102)
                                description = description & EnvironmentProbe.dgh(-353618994)
                                description = description & EnvironmentProbe.dgh(-353619093)
                        End Select

                    ElseIf reportType = EnvironmentProbe.dgh(-354041737) Then
                        ' This is the uncollapsed version of the report keyed -354041737. Its
                        ' middle two parts come from the export report above, and its last part
                        ' matches the collapsed file type 1 text. Only the first part belongs to
                        ' this text alone.
                        description = EnvironmentProbe.dgh(-353618084)
                        description = description & EnvironmentProbe.dgh(-353618994)
                        description = description & EnvironmentProbe.dgh(-353619093)
                        description = description & EnvironmentProbe.dgh(-353615497)

                    ElseIf reportType = EnvironmentProbe.dgh(-354029601) Then
                        ' IsCollapsed only changes the opening part of this report. The three
                        ' parts after it are the same in both cases.
                        If Not IsCollapsed Then
                            description = EnvironmentProbe.dgh(-353618183)
                        Else
                            description = EnvironmentProbe.dgh(-353618422)
                        End If
                        ' These three parts are appended whichever opening was chosen. The If
                        ' above only decides which part replaces description first, so on both
                        ' paths the caller's value is discarded before the appends.
                        description = description & EnvironmentProbe.dgh(-353617535)
                        description = description & EnvironmentProbe.dgh(-353617724)
                        description = description & EnvironmentProbe.dgh(-353617745)

                    ElseIf reportType = EnvironmentProbe.dgh(-354356236) Then
                        ' No flag or index is read for this report. LevelIndex, ExportFormat and
                        ' all the Boolean flags leave its four parts unchanged under file type 1.
                        description = EnvironmentProbe.dgh(-353616934)
                        description = description & EnvironmentProbe.dgh(-353617209)
                        description = description & EnvironmentProbe.dgh(-353616440)
                        description = description & EnvironmentProbe.dgh(-353616689)

                    ElseIf reportType = EnvironmentProbe.dgh(-353529901) Then
                        ' This report also reads no flag. Its last part (key -353616283) is reused
                        ' as the closing part of the compressed version of the report tested two
                        ' branches further down.
                        description = EnvironmentProbe.dgh(-353616862)
                        description = description & EnvironmentProbe.dgh(-353615957)
                        description = description & EnvironmentProbe.dgh(-353616150)
                        description = description & EnvironmentProbe.dgh(-353616283)

                    ElseIf reportType = EnvironmentProbe.dgh(-353943659) Then
                        ' IsAdvanced swaps all four parts of this report, so the two versions
                        ' share no text.
                        If IsAdvanced Then
                            description = EnvironmentProbe.dgh(-353616326)
                            description = description & EnvironmentProbe.dgh(-353623765)
                            description = description & EnvironmentProbe.dgh(-353623982)
                            description = description & EnvironmentProbe.dgh(-353623085)
                        Else
                            ' The non-advanced text shares none of its four parts with the
                            ' advanced one. Unlike file types 2 to 4, under file type 1 it also
                            ' does not supply the last part of the uncompressed report below.
                            description = EnvironmentProbe.dgh(-353623192)
                            description = description & EnvironmentProbe.dgh(-353623397)
                            description = description & EnvironmentProbe.dgh(-353623496)
                            description = description & EnvironmentProbe.dgh(-353622717)
                        End If

                    ElseIf reportType = EnvironmentProbe.dgh(-353538986) Then
                        ' Unlike the IsCollapsed report, all four parts change with IsCompressed.
                        ' Only the compressed text reuses a part from elsewhere: its last part
                        ' comes from the flag-free report two branches above.
                        If Not IsCompressed Then
                            description = EnvironmentProbe.dgh(-353622790)
                            description = description & EnvironmentProbe.dgh(-353622919)
                            description = description & EnvironmentProbe.dgh(-353622118)
                            description = description & EnvironmentProbe.dgh(-353622305)
                        Else
                            description = EnvironmentProbe.dgh(-353622506)
                            description = description & EnvironmentProbe.dgh(-353621685)
                            description = description & EnvironmentProbe.dgh(-353621886)
                            description = description & EnvironmentProbe.dgh(-353616283)
                        End If

                    ElseIf reportType = EnvironmentProbe.dgh(-354238518) Then
                        ' Another report with no flag. Its four keys appear only here within file
                        ' type 1.
                        description = EnvironmentProbe.dgh(-353621913)
                        description = description & EnvironmentProbe.dgh(-353621162)
                        description = description & EnvironmentProbe.dgh(-353621399)
                        description = description & EnvironmentProbe.dgh(-353620730)

                    ElseIf reportType = EnvironmentProbe.dgh(-354275860) Then
                        ' This is the last key in the chain. A reportType that fails this test too
                        ' leaves the file type 1 case with description unchanged.
                        description = EnvironmentProbe.dgh(-353620899)
                        description = description & EnvironmentProbe.dgh(-353619982)
                        description = description & EnvironmentProbe.dgh(-353620163)
                        description = description & EnvironmentProbe.dgh(-353620392)

                    End If

                ' File type 2 repeats the ten-key chain with its own parts. Most of its text
                ' structure mirrors file type 1, so a change to one file type's layout usually has
                ' a matching place here.
                Case 2
                    If reportType = EnvironmentProbe.dgh(-354052731) Then
                        ' As with file type 1, levels 1, 3 and 4 share their first three parts and
                        ' differ only in the last. Level 2 moves the shared second part to third
                        ' place.
                        Select Case LevelIndex
                            ' Level 3 under file type 2 ends with key -353615225. This is the same
                            ' last part that ends the collapsed and uncollapsed versions of the
                            ' -354041737 report for this file type.
                            Case 1
                                description = EnvironmentProbe.dgh(-353627767)
                                description = description & EnvironmentProbe.dgh(-353627923)
                                description = description & EnvironmentProbe.dgh(-353627190)
                                description = description & EnvironmentProbe.dgh(-353627519)
                            Case 2
                                description = EnvironmentProbe.dgh(-353626632)
                                description = description & EnvironmentProbe.dgh(-353626835)
                                description = description & EnvironmentProbe.dgh(-353627923)
                                description = description & EnvironmentProbe.dgh(-353627133)
                            Case 3
                                description = EnvironmentProbe.dgh(-353627767)
                                description = description & EnvironmentProbe.dgh(-353627923)
                                description = description & EnvironmentProbe.dgh(-353627190)
                                description = description & EnvironmentProbe.dgh(-353615225)
                            Case 4
                                description = EnvironmentProbe.dgh(-353627767)
                                description = description & EnvironmentProbe.dgh(-353627923)
                                description = description & EnvironmentProbe.dgh(-353627190)
                                description = description & EnvironmentProbe.dgh(-353626356)
                            ' Level 5 again keeps the first two parts shared by levels 1, 3 and 4
                            ' and replaces the third and fourth.
                            Case 5
                                description = EnvironmentProbe.dgh(-353627767)
                                description = description & EnvironmentProbe.dgh(-353627923)
                                description = description & EnvironmentProbe.dgh(-353626613)
                                description = description & EnvironmentProbe.dgh(-353625732)
                        End Select

                    ElseIf reportType = EnvironmentProbe.dgh(-353957686) Then
                        Select Case ExportFormat
                            ' Format 1 ends with the parts keyed -353625441 and -353624672. The
                            ' first of these is reused as the second part of the uncollapsed
                            ' report below.
                            Case 1
                                description = EnvironmentProbe.dgh(-353625993)
                                description = description & EnvironmentProbe.dgh(-353625244)
                                description = description & EnvironmentProbe.dgh(-353625441)
                                description = description & EnvironmentProbe.dgh(-353624672)
                            ' As under file type 1, the upper-cased word is placed right after the
                            ' second part, so the caller's text sits between two fixed halves.
                            Case 2
                                description = EnvironmentProbe.dgh(-353624899)
                                description = description & EnvironmentProbe.dgh(-353625066) & UCase(selectedWord)
                                description = description & EnvironmentProbe.dgh(-353624201)
                                description = description & EnvironmentProbe.dgh(-353624490)
                            Case Else
                                description = description & EnvironmentProbe.dgh(-353625441)
                                description = description & EnvironmentProbe.dgh(-353624672)
                        End Select

                    ElseIf reportType = EnvironmentProbe.dgh(-354041737) Then
                        ' The second part comes from export format 1 and the last part from the
                        ' collapsed file type 2 text. The first and third parts are found only
                        ' here.
                        description = EnvironmentProbe.dgh(-353631894)
                        description = description & EnvironmentProbe.dgh(-353625441)
                        description = description & EnvironmentProbe.dgh(-353632123)
                        description = description & EnvironmentProbe.dgh(-353615225)

                    ElseIf reportType = EnvironmentProbe.dgh(-354029601) Then
                        If Not IsCollapsed Then
                            description = EnvironmentProbe.dgh(-353631335)
                        Else
                            description = EnvironmentProbe.dgh(-353631552)
                        End If
                        ' The shared tail is appended after either opening. IsCollapsed therefore
                        ' changes just one of the four parts in this report under file type 2.
                        description = description & EnvironmentProbe.dgh(-353631677)
                        description = description & EnvironmentProbe.dgh(-353630812)
                        description = description & EnvironmentProbe.dgh(-353630939)

                    ElseIf reportType = EnvironmentProbe.dgh(-354356236) Then
                        ' No flag is read. The four parts are fixed for file type 2.
                        description = EnvironmentProbe.dgh(-353631190)
                        description = description & EnvironmentProbe.dgh(-353630453)
                        description = description & EnvironmentProbe.dgh(-353630696)
                        description = description & EnvironmentProbe.dgh(-353629891)

                    ElseIf reportType = EnvironmentProbe.dgh(-353529901) Then
                        ' The closing part here (key -353628686) is reused as the last part of the
                        ' compressed text under file type 2.
                        description = EnvironmentProbe.dgh(-353629241)
                        description = description & EnvironmentProbe.dgh(-353629330)
                        description = description & EnvironmentProbe.dgh(-353629585)
                        description = description & EnvironmentProbe.dgh(-353628686)

                    ElseIf reportType = EnvironmentProbe.dgh(-353943659) Then
                        If IsAdvanced Then
                            description = EnvironmentProbe.dgh(-353628927)
                            description = description & EnvironmentProbe.dgh(-353629059)
                            description = description & EnvironmentProbe.dgh(-353628320)
                            description = description & EnvironmentProbe.dgh(-353628537)
                        Else
                            ' The non-advanced text ends with key -353373217. The uncompressed
                            ' report below ends with that same part, so the two reports share
                            ' their closing text.
                            description = EnvironmentProbe.dgh(-353373714)
                            description = description & EnvironmentProbe.dgh(-353373927)
                            description = description & EnvironmentProbe.dgh(-353374138)
                            description = description & EnvironmentProbe.dgh(-353373217)
                        End If

                    ElseIf reportType = EnvironmentProbe.dgh(-353538986) Then
                        ' Under file type 2 each version of this report borrows its closing part.
                        ' The uncompressed one borrows from the non-advanced text and the
                        ' compressed one from the flag-free report keyed -353529901. Their first
                        ' three parts are their own.
                        If Not IsCompressed Then
                            description = EnvironmentProbe.dgh(-353373476)
                            description = description & EnvironmentProbe.dgh(-353373569)
                            description = description & EnvironmentProbe.dgh(-353372834)
                            description = description & EnvironmentProbe.dgh(-353373217)
                        Else
                            description = EnvironmentProbe.dgh(-353372998)
                            description = description & EnvironmentProbe.dgh(-353372261)
                            description = description & EnvironmentProbe.dgh(-353372420)
                            description = description & EnvironmentProbe.dgh(-353628686)
                        End If

                    ElseIf reportType = EnvironmentProbe.dgh(-354238518) Then
                        ' Flag-free report with four parts of its own under file type 2.
                        description = EnvironmentProbe.dgh(-353372581)
                        description = description & EnvironmentProbe.dgh(-353371825)
                        description = description & EnvironmentProbe.dgh(-353371974)
                        description = description & EnvironmentProbe.dgh(-353371391)

                    ElseIf reportType = EnvironmentProbe.dgh(-354275860) Then
                        ' This is the last key for file type 2. No match leaves description as the
                        ' caller passed it.
                        description = EnvironmentProbe.dgh(-353371614)
                        description = description & EnvironmentProbe.dgh(-353370797)
                        description = description & EnvironmentProbe.dgh(-353370964)
                        description = description & EnvironmentProbe.dgh(-353370131)
                    End If

                ' File type 3 follows the same ten-key chain. Its LevelIndex report groups its
                ' levels differently from file types 1, 2 and 4, as the comment below describes.
                Case 3
                    If reportType = EnvironmentProbe.dgh(-354052731) Then
                        ' Levels 1 and 4 share their first three parts here. Levels 3 and 5
                        ' replace the third part, and level 2 starts with its own part.
                        Select Case LevelIndex
                            ' Level 1 parts: keys -353370412, -353370606, -353378021 and
                            ' -353377332. Level 4 keeps the first three and changes only the last.
                            Case 1
                                description = EnvironmentProbe.dgh(-353370412)
                                description = description & EnvironmentProbe.dgh(-353370606)
                                description = description & EnvironmentProbe.dgh(-353378021)
                                description = description & EnvironmentProbe.dgh(-353377332)
                            Case 2
                                description = EnvironmentProbe.dgh(-353377595)
                                description = description & EnvironmentProbe.dgh(-353370606)
                                description = description & EnvironmentProbe.dgh(-353377780)
                                description = description & EnvironmentProbe.dgh(-353377013)
                            ' Level 3 changes both the third and the last part. Unlike the other
                            ' file types, its ending is not shared with the collapsed text for
                            ' file type 3.
                            Case 3
                                description = EnvironmentProbe.dgh(-353370412)
                                description = description & EnvironmentProbe.dgh(-353370606)
                                description = description & EnvironmentProbe.dgh(-353377266)
                                description = description & EnvironmentProbe.dgh(-353376475)
                            Case 4
                                description = EnvironmentProbe.dgh(-353370412)
                                description = description & EnvironmentProbe.dgh(-353370606)
                                description = description & EnvironmentProbe.dgh(-353378021)
                                description = description & EnvironmentProbe.dgh(-353376668)
                            ' Level 5 has its own third and fourth parts. Only the two opening
                            ' parts are shared with levels 1, 3 and 4.
                            Case 5
                                description = EnvironmentProbe.dgh(-353370412)
                                description = description & EnvironmentProbe.dgh(-353370606)
                                description = description & EnvironmentProbe.dgh(-353375907)
                                description = description & EnvironmentProbe.dgh(-353376190)
                        End Select

                    ElseIf reportType = EnvironmentProbe.dgh(-353957686) Then
                        Select Case ExportFormat
                            ' Format 1 ends with keys -353374765 and -353374968. The uncollapsed
                            ' report below reuses both as its second and third parts.
                            Case 1
                                description = EnvironmentProbe.dgh(-353375309)
                                description = description & EnvironmentProbe.dgh(-353375604)
                                description = description & EnvironmentProbe.dgh(-353374765)
                                description = description & EnvironmentProbe.dgh(-353374968)
                            ' Format 2 places the upper-cased selectedWord after the second part,
                            ' as under the other file types.
                            Case 2
                                description = EnvironmentProbe.dgh(-353375195)
                                description = description & EnvironmentProbe.dgh(-353374216) & UCase(selectedWord)
                                description = description & EnvironmentProbe.dgh(-353374489)
                                description = description & EnvironmentProbe.dgh(-353381929)
                            Case Else
                                description = description & EnvironmentProbe.dgh(-353374765)
                                description = description & EnvironmentProbe.dgh(-353374968)
                        End Select

                    ElseIf reportType = EnvironmentProbe.dgh(-354041737) Then
                        ' Only the first part belongs to this text alone. The middle two come from
                        ' export format 1, and the last one matches the collapsed file type 3
                        ' text.
                        description = EnvironmentProbe.dgh(-353382176)
                        description = description & EnvironmentProbe.dgh(-353374765)
                        description = description & EnvironmentProbe.dgh(-353374968)
                        description = description & EnvironmentProbe.dgh(-353614821)

                    ElseIf reportType = EnvironmentProbe.dgh(-354029601) Then
                        If Not IsCollapsed Then
                            description = EnvironmentProbe.dgh(-353382273)
                        Else
                            description = EnvironmentProbe.dgh(-353381480)
                        End If
                        ' These three parts follow either opening, so IsCollapsed changes only the
                        ' first part here.
                        description = description & EnvironmentProbe.dgh(-353381505)
                        description = description & EnvironmentProbe.dgh(-353381772)
                        description = description & EnvironmentProbe.dgh(-353380877)

                    ElseIf reportType = EnvironmentProbe.dgh(-354356236) Then
                        ' Flag-free report under file type 3.
                        description = EnvironmentProbe.dgh(-353381248)
                        description = description & EnvironmentProbe.dgh(-353380369)
                        description = description & EnvironmentProbe.dgh(-353380726)
                        description = description & EnvironmentProbe.dgh(-353379919)

                    ElseIf reportType = EnvironmentProbe.dgh(-353529901) Then
                        ' The last part (key -353379806) is also the closing part of the
                        ' compressed text under file type 3.
                        description = EnvironmentProbe.dgh(-353380346)
                        description = description & EnvironmentProbe.dgh(-353379417)
                        description = description & EnvironmentProbe.dgh(-353379705)
                        description = description & EnvironmentProbe.dgh(-353379806)

                    ElseIf reportType = EnvironmentProbe.dgh(-353943659) Then
                        If IsAdvanced Then
                            description = EnvironmentProbe.dgh(-353378909)
                            description = description & EnvironmentProbe.dgh(-353379164)
                            description = description & EnvironmentProbe.dgh(-353378311)
                            description = description & EnvironmentProbe.dgh(-353378526)
                        Else
                            ' The non-advanced closing part (key -353386436) is reused by the
                            ' uncompressed text just below.
                            description = EnvironmentProbe.dgh(-353378789)
                            description = description & EnvironmentProbe.dgh(-353386152)
                            description = description & EnvironmentProbe.dgh(-353386357)
                            description = description & EnvironmentProbe.dgh(-353386436)
                        End If

                    ElseIf reportType = EnvironmentProbe.dgh(-353538986) Then
                        ' Like file type 2, each version here borrows only its closing part. The
                        ' uncompressed one borrows from the non-advanced report and the compressed
                        ' one from the flag-free report keyed -353529901.
                        If Not IsCompressed Then
                            description = EnvironmentProbe.dgh(-353385683)
                            description = description & EnvironmentProbe.dgh(-353385912)
                            description = description & EnvironmentProbe.dgh(-353385070)
                            description = description & EnvironmentProbe.dgh(-353386436)
                        Else
                            description = EnvironmentProbe.dgh(-353385320)
                            description = description & EnvironmentProbe.dgh(-353384449)
                            description = description & EnvironmentProbe.dgh(-353384672)
                            description = description & EnvironmentProbe.dgh(-353379806)
                        End If

                    ElseIf reportType = EnvironmentProbe.dgh(-354238518) Then
                        ' Flag-free report with four parts of its own.
                        description = EnvironmentProbe.dgh(-353384815)
                        description = description & EnvironmentProbe.dgh(-353384118)
                        description = description & EnvironmentProbe.dgh(-353384257)
                        description = description & EnvironmentProbe.dgh(-353383601)

                    ElseIf reportType = EnvironmentProbe.dgh(-354275860) Then
                        ' Last key for file type 3. No match leaves description unchanged.
                        description = EnvironmentProbe.dgh(-353383930)
                        description = description & EnvironmentProbe.dgh(-353382991)
                        description = description & EnvironmentProbe.dgh(-353383286)
                        description = description & EnvironmentProbe.dgh(-353383375)
                    End If

                ' File type 4 uses the same ten-key chain. Its LevelIndex layout is closest to
                ' file type 1, except for level 4.
                Case 4
                    If reportType = EnvironmentProbe.dgh(-354052731) Then
                        ' Levels 1 and 3 share their first three parts here. Level 4 has the same
                        ' first two parts as level 1, and level 2 moves the shared second part to
                        ' third place.
                        Select Case LevelIndex
                            ' Level 1 parts: keys -353382648, -353382811, -353390243 and
                            ' -353390588. Level 3 differs only in the last part, which matches the
                            ' collapsed file type 4 text.
                            Case 1
                                description = EnvironmentProbe.dgh(-353382648)
                                description = description & EnvironmentProbe.dgh(-353382811)
                                description = description & EnvironmentProbe.dgh(-353390243)
                                description = description & EnvironmentProbe.dgh(-353390588)
                            Case 2
                                description = EnvironmentProbe.dgh(-353389819)
                                description = description & EnvironmentProbe.dgh(-353389988)
                                description = description & EnvironmentProbe.dgh(-353382811)
                                description = description & EnvironmentProbe.dgh(-353389132)
                            Case 3
                                description = EnvironmentProbe.dgh(-353382648)
                                description = description & EnvironmentProbe.dgh(-353382811)
                                description = description & EnvironmentProbe.dgh(-353390243)
                                description = description & EnvironmentProbe.dgh(-353613451)
                            ' Level 4's third part (key -353389132) is the same part that ends
                            ' level 2. The fourth part is found only here.
                            Case 4
                                description = EnvironmentProbe.dgh(-353382648)
                                description = description & EnvironmentProbe.dgh(-353382811)
                                description = description & EnvironmentProbe.dgh(-353389132)
                                description = description & EnvironmentProbe.dgh(-353389415)
                            ' Level 5 keeps the two shared opening parts and supplies its own
                            ' third and fourth.
                            Case 5
                                description = EnvironmentProbe.dgh(-353382648)
                                description = description & EnvironmentProbe.dgh(-353382811)
                                description = description & EnvironmentProbe.dgh(-353388656)
                                description = description & EnvironmentProbe.dgh(-353388821)
                        End Select

                    ElseIf reportType = EnvironmentProbe.dgh(-353957686) Then
                        Select Case ExportFormat
                            ' Format 1 ends with keys -353388454 and -353387687. The uncollapsed
                            ' report below repeats them in second and third place.
                            Case 1
                                description = EnvironmentProbe.dgh(-353388088)
                                description = description & EnvironmentProbe.dgh(-353388255)
                                description = description & EnvironmentProbe.dgh(-353388454)
                                description = description & EnvironmentProbe.dgh(-353387687)
                            ' The upper-cased selectedWord again follows the second part.
                            Case 2
                                description = EnvironmentProbe.dgh(-353387936)
                                description = description & EnvironmentProbe.dgh(-353387969) & UCase(selectedWord)
                                description = description & EnvironmentProbe.dgh(-353387222)
                                description = description & EnvironmentProbe.dgh(-353387494)
                            Case Else
                                description = description & EnvironmentProbe.dgh(-353388454)
                                description = description & EnvironmentProbe.dgh(-353387687)
                        End Select

                    ElseIf reportType = EnvironmentProbe.dgh(-354041737) Then
                        ' Middle parts come from export format 1 and the last from the collapsed
                        ' file type 4 text. Only the opening part is new.
                        description = EnvironmentProbe.dgh(-353386710)
                        description = description & EnvironmentProbe.dgh(-353388454)
                        description = description & EnvironmentProbe.dgh(-353387687)
                        description = description & EnvironmentProbe.dgh(-353613451)

                    ElseIf reportType = EnvironmentProbe.dgh(-354029601) Then
                        If Not IsCollapsed Then
                            description = EnvironmentProbe.dgh(-353386919)
                        Else
                            description = EnvironmentProbe.dgh(-353394292)
                        End If
                        ' The shared tail is appended after either opening chosen by IsCollapsed.
                        description = description & EnvironmentProbe.dgh(-353394427)
                        description = description & EnvironmentProbe.dgh(-353394584)
                        description = description & EnvironmentProbe.dgh(-353393673)

                    ElseIf reportType = EnvironmentProbe.dgh(-354356236) Then
                        ' Flag-free report under file type 4.
                        description = EnvironmentProbe.dgh(-353393982)
                        description = description & EnvironmentProbe.dgh(-353394141)
                        description = description & EnvironmentProbe.dgh(-353393448)
                        description = description & EnvironmentProbe.dgh(-353392745)

                    ElseIf reportType = EnvironmentProbe.dgh(-353529901) Then
                        ' Its last part (key -353392495) also closes the compressed text below.
                        description = EnvironmentProbe.dgh(-353392996)
                        description = description & EnvironmentProbe.dgh(-353393099)
                        description = description & EnvironmentProbe.dgh(-353392356)
                        description = description & EnvironmentProbe.dgh(-353392495)

                    ElseIf reportType = EnvironmentProbe.dgh(-353943659) Then
                        If IsAdvanced Then
                            description = EnvironmentProbe.dgh(-353392632)
                            description = description & EnvironmentProbe.dgh(-353391871)
                            description = description & EnvironmentProbe.dgh(-353392040)
                            description = description & EnvironmentProbe.dgh(-353391107)
                        Else
                            ' The non-advanced closing part (key -353390857) is reused by the
                            ' uncompressed text below.
                            description = EnvironmentProbe.dgh(-353391424)
                            description = description & EnvironmentProbe.dgh(-353391603)
                            description = description & EnvironmentProbe.dgh(-353390772)
                            description = description & EnvironmentProbe.dgh(-353390857)
                        End If

                    ElseIf reportType = EnvironmentProbe.dgh(-353538986) Then
                        ' Each version borrows its closing part, from the non-advanced text or
                        ' from the flag-free report keyed -353529901, as in file types 2 and 3.
                        If Not IsCompressed Then
                            description = EnvironmentProbe.dgh(-353398296)
                            description = description & EnvironmentProbe.dgh(-353398521)
                            description = description & EnvironmentProbe.dgh(-353398696)
                            description = description & EnvironmentProbe.dgh(-353390857)
                        Else
                            description = EnvironmentProbe.dgh(-353397929)
                            description = description & EnvironmentProbe.dgh(-353398202)
                            description = description & EnvironmentProbe.dgh(-353397357)
                            description = description & EnvironmentProbe.dgh(-353392495)
                        End If

                    ElseIf reportType = EnvironmentProbe.dgh(-354238518) Then
                        ' Flag-free report with four parts of its own under file type 4.
                        description = EnvironmentProbe.dgh(-353397500)
                        description = description & EnvironmentProbe.dgh(-353397753)
                        description = description & EnvironmentProbe.dgh(-353396881)
                        description = description & EnvironmentProbe.dgh(-353397214)

                    ElseIf reportType = EnvironmentProbe.dgh(-354275860) Then
                        ' Last key in the chain. Nothing matches after this, so an unknown
                        ' reportType returns description as the caller gave it.
                        description = EnvironmentProbe.dgh(-353396449)
                        description = description & EnvironmentProbe.dgh(-353396648)
                        description = description & EnvironmentProbe.dgh(-353395797)
                        description = description & EnvironmentProbe.dgh(-353395986)
                    End If

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Creare the output table
    ''' </summary>
    Public Sub SaveTableAsFile(ByRef table As DataTable, ByRef reportName As String)

        ' The suggested file name is the trimmed report name plus a fixed ending. Surrounding
        ' spaces in reportName are removed so they do not appear in the file name.
        Dim defaultName As String = Trim(reportName) & EnvironmentProbe.dgh(-353609046)
        ' DataFolderPath is module state read here, not set. The dialog opens there with the
        ' trimmed report name suggested, and the user may change both folder and name. The dialog
        ' result alone decides where the file is written.
        Dim dlg = New SaveFileDialog With {
            .FileName = defaultName,
            .Filter = EnvironmentProbe.dgh(-353609151),
            .Title = EnvironmentProbe.dgh(-354143321),
            .InitialDirectory = DataFolderPath
        }
        ' Or evaluates both sides, so FileName is read even after a cancel. That is harmless
        ' because reading it has no side effects. Either a non-OK result or an empty name ends the
        ' method without writing anything.
        If dlg.ShowDialog <> Windows.Forms.DialogResult.OK Or
           dlg.FileName = String.Empty Then
            ' On cancel the cursor is set back to the default, the same reset done after a
            ' successful write, and the method returns before any text is built.
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' temp collects the whole report in one string, in this order: fixed opening parts, the
        ' data folder text, the header, the rows and the footer. It is then written with a single
        ' WriteLine call.
        Dim temp As String = Nothing
        ' GetFolderPath returns the all-users application data folder with no trailing separator.
        ' The fixed part added here is what joins the rest of the path to it.
        Dim appDataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + EnvironmentProbe.dgh(-353899561)
        ' The first four fixed opening parts. They come before the data folder text and depend on
        ' no input.
        temp = EnvironmentProbe.dgh(-354140919)
        temp = temp & EnvironmentProbe.dgh(-353899531)
        temp = temp & EnvironmentProbe.dgh(-353609126)
        temp = temp & EnvironmentProbe.dgh(-354140889)
        ' The shared application data folder, plus a fixed ending, is placed into the report text
        ' between two fixed parts. Because of this the report content depends on the machine's
        ' folder layout.
        temp = temp & EnvironmentProbe.dgh(-354140986) + appDataFolder + EnvironmentProbe.dgh(-354140964)
        ' Four more fixed parts close the opening section before the header is added.
        temp = temp & EnvironmentProbe.dgh(-353899036)
        temp = temp & EnvironmentProbe.dgh(-353395225)
        temp = temp & EnvironmentProbe.dgh(-353395324)
        temp = temp & EnvironmentProbe.dgh(-353899954)

        ' The header text comes from the resource accessor rather than from dgh, so changing it
        ' means editing resources, not this method.
        Dim header As String = Resources2.ResourceString54()
        ' The resource header sits between two copies of the same separator part, the one that
        ' also ends every row and comes before the footer.
        temp = temp & EnvironmentProbe.dgh(-354026867) & header & EnvironmentProbe.dgh(-354026867)

        ' This line starts ExportBuffer over, so text left from an earlier call is never written
        ' into this report.
        ExportBuffer = EnvironmentProbe.dgh(-353395366)
        ' i is declared outside the loop so its value survives the loop for the last-row step.
        ' Example with 3 rows: the loop writes rows 0 and 1 and exits with i = 2. With 1 row the
        ' bound is -1, the loop body never runs and i stays 0. With 0 rows nothing is written and
        ' the If below is skipped.
        Dim i As Integer
        ' This covers every row except the last. Each row is written as a fixed part, the trimmed
        ' first column, another fixed part, Str of the second column, a row-ending part and the
        ' separator.
        For i = 0 To table.Rows.Count - 2
            ' Str puts a leading space before a non-negative number and always uses a period as
            ' the decimal separator, whatever the culture. For example, Str(42) gives " 42".
            ' Item(1) must hold a number Str can format, and Trim turns Item(0) into text.
            ExportBuffer = ExportBuffer + EnvironmentProbe.dgh(-353395338) + Trim(table.Rows(i).Item(0)) + EnvironmentProbe.dgh(-353395452) + Str(table.Rows(i).Item(1)) + EnvironmentProbe.dgh(-354144158) + EnvironmentProbe.dgh(-354026867)
        Next
        ' The last row is written apart from the others because it ends with a different closing
        ' part than the rows above it. It relies on i holding Rows.Count - 1 after the loop, so
        ' nothing may change i between the two lines.
        If table.Rows.Count > 0 Then
            ' This has the same layout as the loop body except for the part before the separator.
            ' Only this row uses key -353608313 where the other rows use -354144158.
            ExportBuffer = ExportBuffer + EnvironmentProbe.dgh(-353395338) + Trim(table.Rows(i).Item(0)) + EnvironmentProbe.dgh(-353395452) + Str(table.Rows(i).Item(1)) + EnvironmentProbe.dgh(-353608313) + EnvironmentProbe.dgh(-354026867)
        End If
        ' Rows go after the header and before the footer. Keep this order, because the header, row
        ' and footer parts are built to follow one another.
        temp = temp & ExportBuffer

        ' ExportBuffer is shared module state. It only holds the row text while the report is
        ' being built and is left empty once the text is copied into temp.
        ExportBuffer = String.Empty

        ' The footer comes from the resource accessor and, after one more separator, ends the
        ' report text.
        Dim footer As String = Resources2.ResourceString25()
        ' The footer comes from resources and follows the rows after one more separator. It is the
        ' last text written to the file.
        temp = temp & EnvironmentProbe.dgh(-354026867) & footer

        ' Only deleting, writing and opening the file are guarded here. Exceptions from the dialog
        ' or from building the text above are not caught and reach the caller.
        Try
            ' filename and dlg.FileName hold the same path. The delete uses the local copy, while
            ' the writer and Process.Start read the dialog again.
            Dim filename As String = dlg.FileName
            ' The writer below opens in append mode. Whatever this call leaves at the path stays
            ' in front of the new report, so the file holds only this report only when nothing
            ' remains at that path after this call.
            DeleteFileIfExists(filename)
            ' StreamWriter with append set to True creates the file if it does not exist. It
            ' writes UTF-8 without a byte order mark by default.
            Using outfile As New StreamWriter(dlg.FileName, True)
                ' WriteLine writes temp and then one line terminator. Any line breaks inside the
                ' report come from the fixed parts, the header or the footer.
                outfile.WriteLine(temp)
                ' The writer is closed before Process.Start so the whole report is on disk before
                ' another program opens it. The Dispose at End Using then has nothing left to do.
                outfile.Close()
                ' The cursor is reset before the external program is started, so it is back to
                ' normal even while that program loads.
                Cursor.Current = Cursors.Default
                ' This opens the saved file with the program Windows associates with its
                ' extension. Any failure here lands in the same Catch as a write failure, so the
                ' user sees one message either way.
                Process.Start(dlg.FileName) ' Open the report file
            End Using
        Catch ex As Exception : MessageBox.Show(ex.Message)
        Finally
        End Try

    End Sub

End Module

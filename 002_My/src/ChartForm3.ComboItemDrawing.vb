' Owner-draws the rows of four combo boxes on the form: FormatBox and SortBox only when
' AppUtilities.LevelIndex is 3, and MeasureComboBox and FontBox only when it is 5. Each handler
' matches the row's text against captions built from Messages, de, ButtonCaptions and a few form
' members to pick a swatch color. It then paints the background, a colored square at the left, the
' bold label beside it, and the focus rectangle. The handlers share no state; FontBox's handler
' also depends on _galleryLoaded, and when the level does not match a handler draws nothing for
' the row.
Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paints one FormatBox row; negative indexes, such as -1 when the box has no current item, are
    ''' rejected before any lookup into Items.
    ''' </summary>
    Private Sub DrawCategoryItem(sender As Object, e As DrawItemEventArgs) Handles FormatBox.DrawItem
        'DESCRIZIONE: For Semantic Analyzer (Ward's cluster)
        If e.Index < 0 Then Exit Sub
        If AppUtilities.LevelIndex = 3 Then

            Dim Txt As String = CType(FormatBox.Items(e.Index), String)
            Dim HEADER As String
            Dim clr As Color = Nothing
            Dim FF As FontFamily
            Dim FontSiz As Single
            HEADER = FormatBox.Items(e.Index).ToString

            ' The first two headers are compared with uppercased Messages entries, but
            ' ButtonCaptions(15), de(450) and de(346) are compared without UCase, so the item text
            ' must match their casing exactly.
            If HEADER = UCase(AppUtilities.Messages(796)) Then '===> TMP
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(AppUtilities.Messages(890)) Then '===> TOPICS
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = ButtonCaptions(15) Then '===> TERMS POOL
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = de(450) Then '===> GRAPHS
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = de(346) Then '===> TERM-CONTEXT TABLE
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            Else '===> FROM ITA TO ENG etc
                ' Every branch sets size 8 and the generic sans-serif family, so the color is the
                ' only thing that varies; OrangeRed marks the five known headers and
                ' CornflowerBlue everything else.
                FontSiz = 8 : clr = Color.CornflowerBlue : FF = FontFamily.GenericSansSerif

            End If

            e.DrawBackground()
            ' The swatch is as wide as the row is tall and 4 px shorter, and sits at x = 2
            ' regardless of e.Bounds.X; for a row with Top 30 and Height 15 this gives
            ' Rectangle(2, 32, 15, 11).
            Dim R As New Rectangle(2, e.Bounds.Top + 2, e.Bounds.Height, e.Bounds.Height - 4)

            ' The brush and font are created for each row and disposed right after use, so
            ' repainting many rows holds no GDI objects between calls.
            Dim B As New SolidBrush(clr)
            e.Graphics.FillRectangle(B, R)
            B.Dispose()
            Dim F As New Font(FF, FontSiz, FontStyle.Bold)

            ' The label begins 5 px past the swatch width: with Bounds.X 0 and Height 15 the text
            ' starts at x = 20, while its layout rectangle keeps the full row width.
            e.Graphics.DrawString(Txt, F, Brushes.Black, New RectangleF(e.Bounds.X + R.Width + 5, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
            F.Dispose()
            ' DrawFocusRectangle only draws when the row's state includes focus, and doing it last
            ' keeps it over the swatch and text.
            e.DrawFocusRectangle()

        End If

    End Sub

    ''' <summary>
    ''' Paints MeasureComboBox rows, following the same steps as the FormatBox handler but at level
    ''' 5.
    ''' </summary>
    Private Sub DrawGroupItem(sender As Object, e As DrawItemEventArgs) Handles MeasureComboBox.DrawItem
        '------------------------------------------------------------------------------------------------------------------------
        'DESCRIZIONE: For Event Analyses
        If e.Index < 0 Then Exit Sub
        If AppUtilities.LevelIndex = 5 Then

            Dim Txt As String = CType(MeasureComboBox.Items(e.Index), String)
            Dim HEADER As String
            Dim clr As Color = Nothing
            Dim FF As FontFamily
            Dim FontSiz As Single
            HEADER = MeasureComboBox.Items(e.Index).ToString

            ' The left and right context headers are Messages(595) joined with de(595) or de(596),
            ' and the whole string is uppercased before comparing.
            If HEADER = UCase(AppUtilities.Messages(595) & de(595)) Then ' ===> LEFT CONTEXT
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(AppUtilities.Messages(595) & de(596)) Then ' ===> RIGT CONTEXT
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(AppUtilities.Messages(1309)) Then ' ===> EVENT SENTENCES
                ' Event sentences get the only green swatch; the next test trims Messages(21)
                ' before uppercasing, so spaces around that message do not block a match, though
                ' the item text itself is not trimmed.
                FontSiz = 8 : clr = Color.Green : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(Trim(UCase(AppUtilities.Messages(21)))) Then ' ===> EVENT VARIABLES
                FontSiz = 8 : clr = Color.CornflowerBlue : FF = FontFamily.GenericSansSerif

            Else ' ===> FROM ITA TO ENG etc
                ' Event variables and unmatched rows both end up CornflowerBlue, so only the first
                ' three headers stand out in this box.
                FontSiz = 8 : clr = Color.CornflowerBlue : FF = FontFamily.GenericSansSerif

            End If

            e.DrawBackground()
            Dim R As New Rectangle(2, e.Bounds.Top + 2, e.Bounds.Height, e.Bounds.Height - 4)

            Dim B As New SolidBrush(clr)
            e.Graphics.FillRectangle(B, R)
            B.Dispose()
            Dim F As New Font(FF, FontSiz, FontStyle.Bold)

            e.Graphics.DrawString(Txt, F, Brushes.Black, New RectangleF(e.Bounds.X + R.Width + 5, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
            F.Dispose()
            e.DrawFocusRectangle()

        End If

    End Sub

    ''' <summary>
    ''' At level 5 the FontBox rows are skipped until _galleryLoaded is true; at other levels the
    ''' level check below stops drawing anyway, so the flag only matters at level 5.
    ''' </summary>
    Private Sub DrawLockedItem(sender As Object, e As DrawItemEventArgs) Handles FontBox.DrawItem
        '-------------------------------------------------------------------------------------------------------------------------------
        'DESCRIZIONE: For Semantic Analyzer (Progressive)
        If AppUtilities.LevelIndex = 5 And Not _galleryLoaded Then Exit Sub
        If e.Index < 0 Then Exit Sub
        If AppUtilities.LevelIndex = 5 Then

            Dim Txt As String = CType(FontBox.Items(e.Index), String)
            Dim HEADER As String
            Dim clr As Color = Nothing
            Dim FF As FontFamily
            Dim FontSiz As Single
            HEADER = FontBox.Items(e.Index).ToString

            ' Only the SOURCES and TARGETS headers get OrangeRed; ActionCaption, the TC table
            ' caption built from Messages(672), de(120) and Messages(1427), and DOCUMENTS all
            ' share CornflowerBlue with unmatched text.
            If HEADER = UCase(AppUtilities.Messages(1009) & de(1009)) Then ' ===> SOURCES
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(AppUtilities.Messages(315)) Then ' ===> TARGETS
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(AppUtilities.Messages(1013)) Then ' ===> THOUGHTS
                FontSiz = 8 : clr = Color.CornflowerBlue : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(de(955)) Then ' ===> EDGES
                FontSiz = 8 : clr = Color.CornflowerBlue : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(ActionCaption) Then
                FontSiz = 8 : clr = Color.CornflowerBlue : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(AppUtilities.Messages(672) & de(120) & AppUtilities.Messages(1427)) Then ' ===> TC TABLE
                FontSiz = 8 : clr = Color.CornflowerBlue : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(AppUtilities.Messages(1654)) Then ' ===> DOCUMENTS
                FontSiz = 8 : clr = Color.CornflowerBlue : FF = FontFamily.GenericSansSerif

            Else ' ===> FROM ITA TO ENG etc
                FontSiz = 8 : clr = Color.CornflowerBlue : FF = FontFamily.GenericSansSerif

            End If

            e.DrawBackground()
            Dim R As New Rectangle(2, e.Bounds.Top + 2, e.Bounds.Height, e.Bounds.Height - 4)

            Dim B As New SolidBrush(clr)
            e.Graphics.FillRectangle(B, R)
            B.Dispose()
            Dim F As New Font(FF, FontSiz, FontStyle.Bold)

            e.Graphics.DrawString(Txt, F, Brushes.Black, New RectangleF(e.Bounds.X + R.Width + 5, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
            F.Dispose()
            e.DrawFocusRectangle()

        End If

    End Sub

    ''' <summary>
    ''' Paints SortBox rows at level 3, with one extra rule that can grey out the map entry.
    ''' </summary>
    Private Sub DrawHighlightedItem(sender As Object, e As DrawItemEventArgs) Handles SortBox.DrawItem
        '----------------------------------------------------------------------------------------------------------------------------------
        'DESCRIZIONE: For Semantic Analyses and Semantic Networks
        If e.Index < 0 Then Exit Sub
        If AppUtilities.LevelIndex = 3 Then

            Dim Txt As String = CType(SortBox.Items(e.Index), String)
            Dim HEADER As String
            Dim clr As Color = Nothing
            Dim FF As FontFamily
            Dim FontSiz As Single
            HEADER = SortBox.Items(e.Index).ToString

            ' Seven headers, including the form's FirstOption and SecondOption strings, get
            ' OrangeRed.
            If HEADER = UCase(ButtonCaptions(1)) Then '===> EXEMPLA
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(ButtonCaptions(2)) Then '===> TERM-CONTEXT_TABLE
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(FirstOption) Then
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(ButtonCaptions(13)) Then
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(SecondOption) Then
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(ButtonCaptions(9)) Then '===> MAP (Semantic Networks)
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            ElseIf HEADER = UCase(ButtonCaptions(16)) Then '===> EVENTS (EVENT ANALYSES)
                FontSiz = 8 : clr = Color.OrangeRed : FF = FontFamily.GenericSansSerif

            Else '===> FROM ITA TO ENG etc
                FontSiz = 8 : clr = Color.CornflowerBlue : FF = FontFamily.GenericSansSerif

            End If

            ' This override must run after the color chain: if the table named de(254) is missing
            ' according to AppUtilities.TableExists, the ButtonCaptions(9) row turns gray instead
            ' of the OrangeRed it was just given.
            If Not AppUtilities.TableExists(de(254)) Then
                If SortBox.Items(e.Index).ToString = UCase(ButtonCaptions(9)) Then
                    FontSiz = 8 : clr = Color.Gray : FF = FontFamily.GenericSansSerif

                End If
            End If

            ' From here the drawing matches the other handlers, using whichever color survived the
            ' checks above.
            e.DrawBackground()
            Dim R As New Rectangle(2, e.Bounds.Top + 2, e.Bounds.Height, e.Bounds.Height - 4)

            Dim B As New SolidBrush(clr)
            e.Graphics.FillRectangle(B, R)
            B.Dispose()
            Dim F As New Font(FF, FontSiz, FontStyle.Bold)

            e.Graphics.DrawString(Txt, F, Brushes.Black, New RectangleF(e.Bounds.X + R.Width + 5, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
            F.Dispose()
            e.DrawFocusRectangle()

        End If

    End Sub

End Class

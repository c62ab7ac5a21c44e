' Handles three actions on a form that holds three ProEssentials charts. A button click opens the
' popup menu of the chart that is visible. ComputePercentages reads category codes through
' AppUtilities and fills label and percentage arrays for categories 1 to AppUtilities.FileIndex.
' Two report methods ask for a file name, write query rows as an HTML table, open that file, and
' reset AppUtilities.LastErrorCode to 0. Each query passes through the shared
' AppUtilities.CommandText, which every method overwrites before it calls FillDataTable.
Imports System.IO

Partial Public NotInheritable Class ChartForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first visible chart, checked in the order TitledChart, PepcoChart, CustomMenuChart,
    ''' gets a menu. If none is visible, nothing happens.
    ''' </summary>
    Private Sub ShowChartPopupMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThirdButton.Click

        If TitledChart.Visible = True Then
            ' Each branch focuses its chart and turns popup and customization on before it opens
            ' the menu at position (1, 1).
            TitledChart.Focus()
            TitledChart.PeUserInterface.Allow.Popup = True              ' PopupAllow
            TitledChart.PeUserInterface.Allow.Customization = True      ' Since we have customized items, turn back on
            TitledChart.PeFunction.Dialog.PopupMenu(1, 1)               ' Pop Up the menu

        ElseIf PepcoChart.Visible = True Then
            PepcoChart.Focus()
            PepcoChart.PeUserInterface.Allow.Popup = True              ' PopupAllow
            PepcoChart.PeUserInterface.Allow.Customization = True      ' Since we have customized items, turn back on
            PepcoChart.PeFunction.Dialog.PopupMenu(1, 1)               ' Pop Up the menu

        ElseIf CustomMenuChart.Visible = True Then
            CustomMenuChart.Focus()
            CustomMenuChart.PeUserInterface.Allow.Popup = True              ' PopupAllow
            CustomMenuChart.PeUserInterface.Allow.Customization = True      ' Since we have customized items, turn back on
            CustomMenuChart.PeFunction.Dialog.PopupMenu(1, 1)               ' Pop Up the menu
        End If

    End Sub

    ''' <summary>
    ''' Writes vt and tt at indices 1 to FileIndex only, so callers need arrays of at least
    ''' FileIndex + 1 elements. Index 0 is left untouched, and num returns the count.
    ''' </summary>
    Public Sub ComputePercentages(ByRef vt() As Single, ByRef tt() As String, ByRef num As Integer)

        Dim i, k, z As Integer
        Dim numT As Integer
        Dim rsm As DataTable

        ' Sized FileIndex + 1 so it can be indexed 1 to FileIndex. Slot 0 is not used.
        Dim perc(AppUtilities.FileIndex) As Double
        Dim AF As Single
        Dim legK As Boolean
        Dim trialState As Short

        ' The same StateNames(5) test later picks column L and the legend query, so the three
        ' choices always match one mode.
        If AppUtilities.StateNames(5) = EnvironmentProbe.dgh(-354347460) Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354401240)
        Else
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354037662)
        End If
        rsm = AppUtilities.FillDataTable(AppUtilities.CommandText)
        numT = rsm.Rows.Count

        ' percentuali di frequenza 

        AppUtilities.CheckTrialState(trialState)
        ' L is the column compared with category numbers: 1 in the first mode and 2 otherwise.
        Dim L As Short = 0
        If AppUtilities.StateNames(5) = EnvironmentProbe.dgh(-354347460) Then
            L = 1
        Else
            L = 2
        End If

        For i = 1 To AppUtilities.FileIndex
            k = 0
            For z = 1 To numT
                ' Val(Trim(Str(i))) turns i back into a number, so the cell is compared with it
                ' numerically. For example, i = 3 matches a cell holding 3.
                If rsm.Rows(z - 1)(L) = Val(Trim(Str(i))) Then k += 1
            Next
            ' For example, 3 of 12 rows in category 2 gives perc(2) = 25. With no rows every
            ' category gets 0.
            perc(i) = If(numT = 0, 0, (k / numT) * 100)
        Next

        'legenda frequenze
        Dim codF() As String
        Dim I4 As Integer
        Dim rs1 As DataTable

        ' Legend codes load only when CheckTrialState set trialState to 1. Otherwise codF stays
        ' unallocated, but legK is then always False, so codF is never read.
        If trialState = 1 Then

            If AppUtilities.StateNames(5) = EnvironmentProbe.dgh(-354347460) Then
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354390717)
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354388513)
            End If

            rs1 = AppUtilities.FillDataTable(AppUtilities.CommandText)

            ' Gives one slot per legend row plus one. Row I4, column 1 goes to codF(I4).
            ReDim codF(rs1.Rows.Count)
            For I4 = 0 To rs1.Rows.Count - 1
                codF(I4) = rs1.Rows(I4)(1)
            Next
        End If

        Dim l1 As Integer
        For l1 = 1 To AppUtilities.FileIndex                        'numero elementi da caricare nel grafico

            ' Both charts are hidden inside the loop, so they end hidden whenever FileIndex is at
            ' least 1. With FileIndex 0 they keep their state.
            TitledChart.Visible = False
            PepcoChart.Visible = False
            ' Str puts a leading space before positive numbers, so category 3 gets the fixed text
            ' followed by " 3".
            tt(l1) = EnvironmentProbe.dgh(-353933069) & Str(l1)

            ' A label becomes legend code codF(l1 - 1) only when trialState is 1 and the label
            ' starts with "+++++". Category l1 maps to legend row l1 - 1.
            legK = trialState = 1 And Microsoft.VisualBasic.Left(tt(l1), 5) = "+++++"

            If legK = True Then tt(l1) = codF(l1 - 1)

            ' The Double percentage is narrowed to Single for vt.
            AF = CSng(perc(l1))
            vt(l1) = AF

        Next

        ' After the loop, l1 is FileIndex + 1, so num equals FileIndex. For example, FileIndex 4
        ' gives num 4, and 0 gives 0.
        num = l1 - 1

    End Sub

    ''' <summary>
    ''' Runs on a title hot-spot click of TitledChart. It exports only when table SORG exists and
    ''' LastErrorCode is 888; otherwise it does nothing.
    ''' </summary>
    Private Sub ExportSignificanceReport(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.TitleHotSpotEventArgs) Handles TitledChart.PeTitleHotSpot

        Dim myFileDialog As SaveFileDialog

        Dim rsm As DataTable
        Dim i As Integer


        Dim flag As Short = 0
        Dim aggiunto As Boolean
        aggiunto = AppUtilities.TableExists("SORG")

        If aggiunto = True Then flag = 1

        ' LastErrorCode is set to 0 after a finished export, so a later click exports again only
        ' once the code is back at 888. A cancelled dialog leaves it at 888.
        If AppUtilities.LastErrorCode = 888 And flag = 1 Then

            Dim DBmin As String

            ' The upper-cased message is the default file name and also appears in the page
            ' heading.
            DBmin = UCase(AppUtilities.Messages(1474))

            myFileDialog = New SaveFileDialog
            myFileDialog.FileName = DBmin
            myFileDialog.Filter = "HTML Files (*.html)|*.html"
            myFileDialog.Title = "HTML Files (*.html)"


            ' Cancelling or leaving the name empty exits before any file is written.
            If myFileDialog.ShowDialog <> Windows.Forms.DialogResult.OK Or myFileDialog.FileName = String.Empty Then Exit Sub

            ' The file is opened for overwrite, so choosing an existing file replaces its old
            ' content.
            Using oFile As New StreamWriter(myFileDialog.FileName, False)
                With oFile
                    .WriteLine("<html>")
                    .WriteLine("<head><p style=""text-align:center""><strong>ASSOCIATION MEASUREMENT DATA" & UCase(AppUtilities.Messages(1474)) & "<strong></strong></strong></p></head>")
                    .WriteLine("<table align=""center"">")

                    ' Columns 0 and 1 are joined as text, column 2 is shown as a number, and
                    ' columns 3 and 4 are shown with two decimals.
                    AppUtilities.CommandText = "select * from attivA"
                    rsm = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Dim numDB As Integer = rsm.Rows.Count

                    .WriteLine("<tr>")
                    .WriteLine("<table align=""center"">")
                    .WriteLine("</tr>")
                    .WriteLine("<td align=left><font face=""Courier New"" style=""font-size: 8pt""> </font><th></font><th></font><th></font>" _
                               & "<th>COD</font><th><TEXTFORMSMALL>  Occ. terms</font><th><TEXTFORMSMALL>  Occ. interv.</font></th></th></th><textformatsmall>   Z Score</font><th>MI</font></th>")
                    .WriteLine("</tr>")

                    For i = 0 To numDB - 1

                        ' Column 3 picks the row colour. Above 1.96 gets one shade, below -1.96
                        ' another, and anything else, including exactly 1.96, stays plain. For
                        ' example, 2.5 is shaded and -0.4 is plain.
                        Dim dx As Object = rsm.Rows(i).Item(3)

                        If dx > 1.96 Then
                            .WriteLine("<tr style=""background-color: #ECEBCF"">")
                        ElseIf dx < -1.96 Then
                            .WriteLine("<tr style=""background-color: #D7F0F5"">")
                        Else
                            .WriteLine("<tr>")
                        End If
                        ' Val turns non-numeric text in column 2 into 0, and Str adds a leading
                        ' space.
                        .WriteLine("<td align=""left""><font face=""Courier New"" style=""font-size: 8pt"">  " _
                                   & Trim(rsm.Rows(i).Item(0)) _
                                   & EnvironmentProbe.dgh(-353502422) _
                                   & Trim(rsm.Rows(i).Item(1)) & "</font></td> " _
                                   & "</font><td><font face=""Courier New"" style=""font-size: 8pt"">" _
                                   & Str((Val(Trim(rsm.Rows(i).Item(2))))) & "</font></td> " _
                                   & "</font><td><font face=""Courier New"" style=""font-size: 8pt"">   " _
                                   & Format(rsm.Rows(i).Item(3), "0.00") _
                                   & "</font></td><td><font face=""Courier New"" style=""font-size: 8pt"">   " _
                                   & Format(rsm.Rows(i).Item(4), "0.00") _
                                   & "</font></td>")
                        .WriteLine("</tr>")

                    Next i

                    .WriteLine("</tr>")
                    .WriteLine(EnvironmentProbe.dgh(-354113641))
                    .WriteLine("</tr>")
                    .WriteLine(EnvironmentProbe.dgh(-354113641))
                    .WriteLine("</html>")
                    ' The wait cursor appears only after writing is done and is restored after the
                    ' file is opened.
                    Cursor.Current = Cursors.WaitCursor
                End With
            End Using
            ' Opens the saved file with the program associated with .html files.
            Process.Start(myFileDialog.FileName)
            Cursor.Current = Cursors.Default
            AppUtilities.LastErrorCode = 0
        End If

    End Sub

    ''' <summary>
    ''' Unlike ExportSignificanceReport, it checks no table or error code before exporting. Its
    ''' query depends on InputLength and ColumnCount.
    ''' </summary>
    Private Sub ExportSummaryReport(ByVal sender As Object, ByVal e As Gigasoft.ProEssentials.EventArg.TitleHotSpotEventArgs)

        Dim myFileDialog As SaveFileDialog
        Dim DBmin As String
        Dim rsm As DataTable
        Dim i As Integer

        ' Messages(785) supplies the default file name, while the heading still uses
        ' Messages(1474).
        DBmin = UCase(AppUtilities.Messages(785))

        myFileDialog = New SaveFileDialog

        myFileDialog.FileName = DBmin
        myFileDialog.Filter = "HTML Files (*.html)|*.html"
        myFileDialog.Title = "HTML Files (*.html)"

        If myFileDialog.ShowDialog <> Windows.Forms.DialogResult.OK Or myFileDialog.FileName = String.Empty Then Exit Sub

        Using oFile As New StreamWriter(myFileDialog.FileName, False)
            With oFile
                .WriteLine("<html>")
                .WriteLine("<head><p style=""text-align:center""><strong>ASSOCIATION MEASUREMENT DATA" & UCase(AppUtilities.Messages(1474)) & "<strong></strong></strong></p></head>")
                .WriteLine("<table align=""center"">")

                ' There are four query texts. With InputLength 5, Labels(2) and Labels(3) are
                ' spliced into the query, and Labels(2) appears three times when ColumnCount is
                ' 10. Otherwise fixed texts are used.
                If AppUtilities.InputLength = 5 Then
                    If Not AppUtilities.ColumnCount = 10 Then
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354285989) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353965080) & AppUtilities.Labels(3) _
                        & EnvironmentProbe.dgh(-354285156)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-353504286) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353504436) & AppUtilities.Labels(2) _
                        & EnvironmentProbe.dgh(-354318159) & AppUtilities.Labels(2) & EnvironmentProbe.dgh(-353965080) & AppUtilities.Labels(3) _
                        & EnvironmentProbe.dgh(-353504550)
                    End If
                Else
                    If Not AppUtilities.ColumnCount = 10 Then
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354285391)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354285506)
                    End If
                End If

                rsm = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim numDB As Integer = rsm.Rows.Count

                .WriteLine("<tr>")
                .WriteLine("<table align=""center"">")
                .WriteLine("</tr>")
                .WriteLine("<td align=left><font face=""Courier New"" style=""font-size: 8pt"">Specific co-occurrence</font><th>MI</font></th>")
                .WriteLine("</tr>")

                For i = 0 To numDB - 1

                    ' Each row writes column 0 and the numeric value of column 1. For example,
                    ' "4.50" becomes " 4.5" through Val and Str.
                    .WriteLine("<td align=""left""><font face=""Courier New"" style=""font-size: 8pt"">  " & Trim(rsm.Rows(i).Item(0)) _
                               & EnvironmentProbe.dgh(-353502422) _
                               & Str((Val(Trim(rsm.Rows(i).Item(1))))) _
                               & "</font><tr>")
                    .WriteLine("</tr>")

                Next i

                .WriteLine("</tr>")
                .WriteLine(EnvironmentProbe.dgh(-354113641))
                .WriteLine("</tr>")
                .WriteLine(EnvironmentProbe.dgh(-354113641))
                .WriteLine("</html>")
                Cursor.Current = Cursors.WaitCursor
            End With
        End Using
        Process.Start(myFileDialog.FileName)

        Cursor.Current = Cursors.Default
        ' This also clears a pending 888, so a later ExportSignificanceReport click does not
        ' export until the code is set again.
        AppUtilities.LastErrorCode = 0
    End Sub
End Class

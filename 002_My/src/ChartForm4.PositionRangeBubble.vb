' Calculate checks the two index boxes, fetches the rows in the chosen range and loads them into
' shared AppUtilities arrays for a bubble chart. It then runs further commands, reads one more
' column of values and sets the template and label text. Next it shows BubbleChartForm as a modal
' dialog. Once that dialog closes, it resets the shared state. The chart form reads its data only
' through AppUtilities, so the arrays must be filled before ShowDialog and are cleared only after
' it returns.
Partial Friend NotInheritable Class ChartForm4
    Inherits System.Windows.Forms.Form

    Public Sub Calculate()

        Dim Selection As Short
        Dim Numerosita As DataTable
        Dim N As Integer
        Dim cmp As Short
        Dim Scale, primo, ultimo As Short
        Dim Vectors_values As DataTable

        '''''ACQUISIZIONE OSSERVAZIONI


        '''Numerosita'
        Selection = 0
        ' The row count is taken only when not recording. While recording, Selection stays 0 and
        ' the range check further down is skipped as well.
        If AppUtilities.IsRecording = False Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354052336)
            AppUtilities.CountRows(AppUtilities.CommandText, Selection)

            If Selection < 3 Then
                MsgBox(EnvironmentProbe.DecodeString(-354052290))
                Exit Sub
            End If

        End If



        ' The first index must be strictly lower than the second. For example, "5" and "5" is
        ' rejected.
        If Val(Trim(TextBox1.Text)) >= Val(Trim(TextBox2.Text)) Then
            MsgBox(EnvironmentProbe.DecodeString(-354052382))
            Exit Sub
        End If


        ' TextBox2 is compared with ZoomLevel as text, before any rounding is applied.
        If TextBox2.Text = AppUtilities.ZoomLevel Then
            MsgBox(EnvironmentProbe.DecodeString(-354052469) + Str(AppUtilities.ZoomLevel))
            Exit Sub
        End If

        _maxIndex = Selection

        If Not AppUtilities.IsRecording Then
            ' Both indices must lie between 1 and _maxIndex. For example, with 10 rows, a first
            ' index of "0" or a second of "11" is rejected and focus moves back to that box.
            If Val(Trim(TextBox1.Text)) < 1 Or Val(Trim(TextBox1.Text)) > _maxIndex Then
                MsgBox(AppUtilities.Messages(835))
                TextBox1.Focus()
                FileSystem.FileClose(2)
                Exit Sub

            ElseIf Val(Trim(TextBox2.Text)) < 1 Or Val(Trim(TextBox2.Text)) > _maxIndex Then
                MsgBox(AppUtilities.Messages(919))
                TextBox2.Focus()
                FileSystem.FileClose(2)
                Exit Sub

            End If

        End If

        ' Assigning the rounded Double to Short uses banker's rounding, so "2.5" becomes 2 and
        ' "3.5" becomes 4. Scale, in contrast, takes the unrounded second value: "7" gives 8.
        primo = Math.Round(Val(Trim(TextBox1.Text)))
        ultimo = Math.Round(Val(Trim(TextBox2.Text)))

        Scale = 1 + Val(Trim(TextBox2.Text))


        ' Either command form embeds primo, ultimo and Scale. IsLocked only selects between the
        ' two forms.
        If AppUtilities.IsLocked Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354052426) + Trim(Str(primo)) + EnvironmentProbe.DecodeString(-354039223) + Trim(Str(ultimo)) + EnvironmentProbe.DecodeString(-354039223) + Trim(Str(Scale)) + EnvironmentProbe.DecodeString(-354052507)
        Else
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354051639) + Trim(Str(primo)) + EnvironmentProbe.DecodeString(-354037834) + Trim(Str(ultimo)) + EnvironmentProbe.DecodeString(-354037834) + Trim(Str(Scale)) + EnvironmentProbe.DecodeString(-354051706)
        End If

        Numerosita = AppUtilities.FillDataTable(AppUtilities.CommandText)


        ReDim AppUtilities.CategoryNames(Numerosita.Rows.Count - 1)


        N = Numerosita.Rows.Count

        ' These arrays are used from index 1 up to N, with slot 0 left unused. MaximumValues is
        ' sized N-1 because it is filled from index 0 by the later query.
        ReDim AppUtilities.MeanValues(N)
        ReDim AppUtilities.DeviationValues(N)
        ReDim AppUtilities.ReportHeaders(N)
        ReDim AppUtilities.MinimumValues(N)
        ReDim AppUtilities.MaximumValues(N - 1)

        For _rowIndex = 1 To Numerosita.Rows.Count

            AppUtilities.MeanValues(_rowIndex) = Numerosita.Rows(_rowIndex - 1)(1)
            AppUtilities.DeviationValues(_rowIndex) = Numerosita.Rows(_rowIndex - 1)(2)
            AppUtilities.MinimumValues(_rowIndex) = Numerosita.Rows(_rowIndex - 1)(3)
            AppUtilities.ReportHeaders(_rowIndex) = Numerosita.Rows(_rowIndex - 1)(0)


            ' Zeros are replaced with 0.001, so no stored mean, deviation or minimum ends up
            ' exactly zero.
            If AppUtilities.MeanValues(_rowIndex) = 0 Then AppUtilities.MeanValues(_rowIndex) = 0.001
            If AppUtilities.DeviationValues(_rowIndex) = 0 Then AppUtilities.DeviationValues(_rowIndex) = 0.001
            If AppUtilities.MinimumValues(_rowIndex) = 0 Then AppUtilities.MinimumValues(_rowIndex) = 0.001
        Next

        ' After the For loop ends, _rowIndex holds Count+1, so _rowIndex-1 equals the row count.
        ' For example, 4 rows give 5, then 4. The line below sets this value unconditionally
        ' anyway.
        If AppUtilities.IsReadOnly = False Then _pointCount2 = _rowIndex - 1
        cmp = 1

        _pointCount2 = _rowIndex - 1

        ' The user is only warned when there are more than 150 points. The calculation still
        ' continues.
        If _pointCount2 > 150 Then MsgBox(AppUtilities.Messages(1745) + EnvironmentProbe.DecodeString(-354048942) + Str(_pointCount2) + EnvironmentProbe.DecodeString(-354051725))

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354044975))

        ' The value of TopMargin decides which command is executed before the second query runs.
        If AppUtilities.TopMargin = 4 Then
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354044957)


        Else
            AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354045156)
        End If

        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)


        AppUtilities.CommandText = EnvironmentProbe.DecodeString(-354051828)
        Vectors_values = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' Column 1 of each row fills MaximumValues, starting at index 0.
        For _rowIndex = 0 To Vectors_values.Rows.Count - 1

            AppUtilities.MaximumValues(_rowIndex) = Vectors_values.Rows(_rowIndex)(1)

        Next

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.DecodeString(-354044975))

        AppUtilities.TopMargin = AppUtilities.TopMargin


        If AppUtilities.TopMargin = 13 Then
            AppUtilities.ExportTemplate = AppUtilities.Messages(1151) + EnvironmentProbe.DecodeString(-354051913)
        Else
            AppUtilities.ExportTemplate = AppUtilities.Messages(1151) + EnvironmentProbe.DecodeString(-354052025) + AppUtilities.Labels(11)
        End If

        ' This replaces the export text chosen above with Messages(672) when TopMargin is 10 or
        ' Labels(11) matches any of the listed values.
        If AppUtilities.TopMargin = 10 Or AppUtilities.Labels(11) = EnvironmentProbe.DecodeString(-354052023) Or AppUtilities.Labels(11) = EnvironmentProbe.DecodeString(-354026898) Or AppUtilities.Labels(11) = EnvironmentProbe.DecodeString(-354052006) Then AppUtilities.ExportTemplate = AppUtilities.Messages(1151) + EnvironmentProbe.DecodeString(-354052025) + AppUtilities.Messages(672)


        AppUtilities.ImportTemplate = EnvironmentProbe.DecodeString(-354039756) + Str(primo) + EnvironmentProbe.DecodeString(-354038844) + Str(ultimo) + EnvironmentProbe.DecodeString(-354048911) + Str(Scale)

        AppUtilities.Labels(20) = EnvironmentProbe.DecodeString(-354030486)

        ' These flags and templates must be set before the dialog opens, since the chart form
        ' reads them from AppUtilities.
        AppUtilities.ProcessedCount = 1
        AppUtilities.IsTemplateLoaded = True

        Sc.Visible = True
        Sc.Refresh()

        ' ShowDialog blocks until the chart is closed, and Using then disposes the form.
        Using Graph1 As New BubbleChartForm()
            Graph1.ShowDialog()
        End Using

        Sc.Visible = True
        Sc.Refresh()

        ' Each array is shrunk to a single element and the templates, counters and label are
        ' cleared, so the next Calculate call or other form starts without stale data.
        ReDim AppUtilities.ReportHeaders(0)
        ReDim AppUtilities.MeanValues(0)
        ReDim AppUtilities.DeviationValues(0)
        ReDim AppUtilities.MinimumValues(0)
        ReDim AppUtilities.MaximumValues(0)
        ReDim AppUtilities.CategoryNames(0)
        AppUtilities.ProcessedCount = 0
        AppUtilities.ExportTemplate = Nothing
        AppUtilities.ImportTemplate = Nothing
        AppUtilities.LastErrorCode = 0

        AppUtilities.Labels(20) = String.Empty

    End Sub

End Class

Partial Module ReportExporter2

    ''' <summary>
    ''' Clears IsLocked when the project has no word table or an empty one, so the caller does not
    ''' go on with the analysis.
    ''' </summary>
    Public Sub CheckProjectReady()
        Dim wordTable As String = "Words"
        If Not AppUtilities.TableExists(wordTable) Then
            AppUtilities.IsLocked = False
            Exit Sub
        End If
        AppUtilities.CommandText = "SELECT COUNT(*) FROM Words"
        AppUtilities.TotalBytes = 0
        AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
        If AppUtilities.TotalBytes < 1 Then AppUtilities.IsLocked = False
    End Sub

    ''' <summary>
    ''' As CheckProjectReady, and also clears IsLocked when no project is open.
    ''' </summary>
    Public Sub CheckReady()
        If AppUtilities.DomainName = String.Empty Then
            AppUtilities.IsLocked = False
            Exit Sub
        End If
        CheckProjectReady()
    End Sub

    ''' <summary>
    ''' Counts the word table for the lexicon view: InputLength gets the number of word
    ''' occurrences, OutputLength the number of distinct words and ColumnCount the columns of the
    ''' table.
    ''' </summary>
    Public Sub PrepareLexicon()
        Dim wordTable As String = "Words"
        If Not AppUtilities.TableExists(wordTable) Then Exit Sub
        AppUtilities.CommandText = "SELECT * FROM Words"
        Dim words As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
        Dim distinct As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each row As DataRow In words.Rows
            distinct.Add(row(0).ToString)
        Next
        AppUtilities.InputLength = words.Rows.Count
        AppUtilities.OutputLength = distinct.Count
        AppUtilities.ColumnCount = CShort(words.Columns.Count)
    End Sub

End Module

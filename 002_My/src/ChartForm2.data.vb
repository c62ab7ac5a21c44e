' Runs a fixed, ordered series of text commands through AppUtilities. Each text is fetched from
' EnvironmentProbe.dgh by an integer key and handed to RunConditionalUpdate one at a time. A
' leading group runs only while AppUtilities.IsDirty is False, and one entry comes from the form's
' _filePaths array instead of dgh. Midway, a query result is read into a DataTable, and its column
' count decides whether two extra commands run through ExecuteNonQuery.
Partial Class ChartForm2
    Inherits System.Windows.Forms.Form

#Region "Private variables"

#End Region

    ''' <summary>
    ''' Takes no input and returns nothing; its whole effect lies in the AppUtilities calls, which
    ''' run strictly in source order, each only after the call above it has returned.
    ''' </summary>
    Private Sub LoadTexts()

        ' Holds the table only long enough to read its column count; no row data is used.
        Dim dt As DataTable

        ' SS, and later T and cmc, each hold one fetched text at a time and are overwritten before
        ' the next call, so no text carries over between calls.
        Dim SS As String

        ' When IsDirty is True these five calls are skipped and execution resumes at the
        ' _filePaths call; nothing in this method sets IsDirty.
        If AppUtilities.IsDirty = False Then
            SS = EnvironmentProbe.dgh(-354131755)
            AppUtilities.RunConditionalUpdate(SS)
            SS = EnvironmentProbe.dgh(-354131740)
            AppUtilities.RunConditionalUpdate(SS)
            SS = EnvironmentProbe.dgh(-354037537)
            AppUtilities.RunConditionalUpdate(SS)
            SS = EnvironmentProbe.dgh(-354124227)
            AppUtilities.RunConditionalUpdate(SS)
            SS = EnvironmentProbe.dgh(-354131716)
            AppUtilities.RunConditionalUpdate(SS)
        End If

        ' Index 1 is the array's second element, and this text goes to RunConditionalUpdate
        ' directly, without a dgh lookup.
        AppUtilities.RunConditionalUpdate(_filePaths(1))

        Dim T As String = EnvironmentProbe.dgh(-354070391)
        AppUtilities.RunConditionalUpdate(T)
        T = EnvironmentProbe.dgh(-354041672)
        AppUtilities.RunConditionalUpdate(T)
        T = EnvironmentProbe.dgh(-354417543)
        AppUtilities.RunConditionalUpdate(T)
        T = EnvironmentProbe.dgh(-354366233)
        AppUtilities.RunConditionalUpdate(T)
        T = EnvironmentProbe.dgh(-354025721)
        AppUtilities.RunConditionalUpdate(T)

        T = EnvironmentProbe.dgh(-354040357)
        AppUtilities.RunConditionalUpdate(T)
        T = EnvironmentProbe.dgh(-354364930)
        AppUtilities.RunConditionalUpdate(T)
        T = EnvironmentProbe.dgh(-354364424)
        AppUtilities.RunConditionalUpdate(T)
        T = EnvironmentProbe.dgh(-354365378)
        AppUtilities.RunConditionalUpdate(T)
        T = EnvironmentProbe.dgh(-354364449)
        AppUtilities.RunConditionalUpdate(T)
        T = EnvironmentProbe.dgh(-354366075)
        AppUtilities.RunConditionalUpdate(T)
        T = EnvironmentProbe.dgh(-354040336)
        AppUtilities.RunConditionalUpdate(T)
        T = EnvironmentProbe.dgh(-354417655)
        AppUtilities.RunConditionalUpdate(T)
        T = EnvironmentProbe.dgh(-354025732)
        AppUtilities.RunConditionalUpdate(T)

        ' CommandText is a member of AppUtilities rather than a local, so it keeps whichever text
        ' was assigned to it last after this method ends.
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354417626)

        dt = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' Only an exact count of 7 runs the two commands below; with 6 or 8 columns, for example,
        ' both are skipped and execution goes straight to the cmc group.
        If dt.Columns.Count = 7 Then
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354416678)
            ' These two texts go through ExecuteNonQuery instead of RunConditionalUpdate, and any
            ' value it returns is discarded.
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354416740)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        ' From here on every call runs unconditionally, whatever IsDirty or the column count were.
        Dim cmc = EnvironmentProbe.dgh(-354028110)
        AppUtilities.RunConditionalUpdate(cmc)
        cmc = EnvironmentProbe.dgh(-354041315)
        AppUtilities.RunConditionalUpdate(cmc)
        cmc = EnvironmentProbe.dgh(-354041298)
        AppUtilities.RunConditionalUpdate(cmc)
        cmc = EnvironmentProbe.dgh(-353978272)
        AppUtilities.RunConditionalUpdate(cmc)
        cmc = EnvironmentProbe.dgh(-353957599)
        AppUtilities.RunConditionalUpdate(cmc)

        cmc = EnvironmentProbe.dgh(-354033216)
        AppUtilities.RunConditionalUpdate(cmc)

        SS = EnvironmentProbe.dgh(-354041154)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354041272)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354041244)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354028685)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354384724)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354028174)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354027885)
        AppUtilities.RunConditionalUpdate(SS)

        SS = EnvironmentProbe.dgh(-354376091)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354415600)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354415574)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354376071)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354375583)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354069576)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354376164)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354414642)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354414630)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354376137)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354375674)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354346819)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354414613)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354068512)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354028360)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-353965472)
        AppUtilities.RunConditionalUpdate(SS)

        ' With no Try block anywhere in the method, an exception from any call ends it early and
        ' reaches the caller, and later calls in the sequence do not run.
        SS = EnvironmentProbe.dgh(-354345688)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354345792)
        AppUtilities.RunConditionalUpdate(SS)
        SS = EnvironmentProbe.dgh(-354345766)
        AppUtilities.RunConditionalUpdate(SS)

    End Sub

End Class

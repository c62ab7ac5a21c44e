' Builds and fills the application's SQL Server database in one routine, InstallDatabase, which
' takes its SQL text from EnvironmentProbe.DecodeText keys and runs it through AppUtilities
' helpers. Control moves from top to bottom, and no stage loops back. TimestampBuffer(5), OffsetX,
' TimestampBuffer(1), TimestampBuffer(8), IsConnectedToNetwork and IsResizing decide which
' statement groups run. Stages share state through AppUtilities fields: Precision marks the stage,
' FileSizeBytes is reused for several counts, and ItemCount is derived near the end and written
' into a statement. IsCancelled, together with the local alreadyBuilt, steers the word and stem
' stage, and many tables are passed to RunConditionalUpdate before and after the statements that
' use them.
Imports System.Data.SqlClient
Imports System.IO

Partial Module DatabaseInstaller

    ''' <summary>
    ''' Runs the whole database setup as a fixed series of stages, chosen by edition (OffsetX) and
    ''' by mode (TimestampBuffer(5), 1 or 2). Most statement groups sit in their own Try, so a
    ''' failure there is shown in a message box and the next group still runs. The steps outside a
    ''' Try pass any exception to the caller and end the routine there: a first connection open
    ''' that the user cancels, the network block that builds the word groups, the question dialog,
    ''' the stem build, the counts, the threshold, the cleanup and the size log.
    ''' </summary>
    Public Sub InstallDatabase()
        Dim databasePath As String
        Dim gapIndex As Integer
        Dim setupMode As Short
        ' ExecuteCommandWithSuffix is called with DomainName here, before any stage runs. It is
        ' called once more as the very last step, but only on the branch where the row count
        ' passes. When the count check fails or the threshold scan exits early, only this first
        ' call has been made.
        AppUtilities.ExecuteCommandWithSuffix(AppUtilities.DomainName)
        Dim sql As String
        Dim tableName As String
        Dim i As Integer
        Dim outputPath As String
        Dim dataPath As String
        Dim filePath As String
        Dim sourceTable As DataTable
        ' The connection starts without a connection string, and only the mode-1 branch below
        ' gives it one. The later block that opens it again also requires mode 1, so the
        ' connection is never opened while it still has no connection string.
        Dim connection As New SqlConnection()
        ' dataPath begins as CommonDataPath and is set again, before its first use, by the network
        ' check that follows the mode-1 branch. outputPath stays fixed for the whole routine. It
        ' is embedded in many statements and, at the end, read through a FileInfo to get its size.
        dataPath = AppUtilities.CommonDataPath
        outputPath = AppUtilities.OutputPath2
        Dim groupTable As DataTable
        Dim newRow As DataRow
        Dim firstRow As DataRow
        Dim countTable As DataTable
        Dim stemTable As DataTable
        ' lastIndex is a Long, but it goes through CInt wherever it sizes or bounds the word and
        ' stem arrays.
        Dim lastIndex As Long
        Dim words() As String
        Dim stemRow As DataRow
        Dim rowCount As Integer
        Dim previousKey As String
        Dim stems() As String
        Dim openForm As Form
        Dim startIndex As Integer
        Dim percentage As Integer
        ' alreadyBuilt becomes True only when the cancelled branch finds that the stem table
        ' already exists. The mode-2 step that follows that branch checks this flag and is skipped
        ' when it is set.
        Dim alreadyBuilt As Boolean = False
        Dim command As SqlCommand
        Dim wordTable As DataTable
        Dim totalCount As Integer
        Dim stepCount As Integer
        Dim connectionPrefix As String
        Dim connectionSource As String
        Dim answer As Short
        Dim adapter As SqlDataAdapter
        Dim outputFile As FileInfo
        Dim fileLength As Long
        Dim pathToDelete As String

        ' VB And evaluates both sides, so Labels(20) is read even when LevelIndex is not 10.
        ' EnsureDataLoaded runs only when the level is 10 and the label holds some text.
        If AppUtilities.LevelIndex = 10 And AppUtilities.Labels(20) <> "" Then
            EnsureDataLoaded()
        End If

        ' Mode 1 does the first-time preparation in order. It settles databasePath and runs the
        ' existence check and command for that name. It then opens the connection with retry and
        ' runs edition-specific setup against a file under the common application data folder.
        If AppUtilities.TimestampBuffer(5) = 1 Then
            ArchiveOldFiles(databasePath)
            ' The same pair of fixed texts is swapped in databasePath here and in filePath below,
            ' so both paths get the same substitution. Replace changes every occurrence, not only
            ' the first.
            If databasePath.Contains(EnvironmentProbe.DecodeText(-354312027)) Then
                databasePath = databasePath.Replace(EnvironmentProbe.DecodeText(-354312027), EnvironmentProbe.DecodeText(-354312017))
            End If
            ' databaseName holds the adjusted path. HasRowsAfterExecute runs a fixed query with
            ' it, and ExecuteDatabaseCommand is called for the same name only when that query
            ' returns rows.
            Dim databaseName As String = databasePath
            If AppUtilities.HasRowsAfterExecute(EnvironmentProbe.DecodeText(-353473824), databaseName) Then
                AppUtilities.ExecuteDatabaseCommand(databaseName)
            End If
            ' The connection string is built as the prefix, then databasePath wrapped in two fixed
            ' texts, then a fixed tail. It uses the path as it stands after the substitution
            ' above.
            connectionPrefix = EnvironmentProbe.DecodeText(-354312016)
            connectionSource = EnvironmentProbe.DecodeText(-354318494) & databasePath & EnvironmentProbe.DecodeText(-354084397)
            connection = New SqlConnection(connectionPrefix & connectionSource & EnvironmentProbe.DecodeText(-353470850))
            ' Open is retried until the state is Open or the user cancels. A failed attempt is
            ' closed first, so the next pass starts from a closed connection.
            Do
                Try
                    If connection.State <> ConnectionState.Open Then
                        connection.Open()
                    End If
                Catch ex As Exception
                    connection.Close()
                    If MsgBox(ex.Message, MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical) <> MsgBoxResult.Retry Then
                        Throw
                    End If
                End Try
            Loop Until connection.State = ConnectionState.Open

            ' filePath starts under CommonApplicationData with a fixed relative part. Each edition
            ' case below appends its own fixed ending before the path goes into a statement, so
            ' OffsetX decides which file the later file steps act on.
            filePath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.DecodeText(-354031667)
            If filePath.Contains(EnvironmentProbe.DecodeText(-354312027)) Then
                filePath = filePath.Replace(EnvironmentProbe.DecodeText(-354312027), EnvironmentProbe.DecodeText(-354312017))
            End If

            ' Editions 1 to 6 build their statement from the same leading text and differ only in
            ' the middle and closing texts. Edition 8 uses its own leading text and embeds
            ' outputPath twice. Values with no case, such as 7, run no statement here and leave
            ' filePath with only its common part.
            Select Case AppUtilities.OffsetX
                Case 1
                    filePath &= EnvironmentProbe.DecodeText(-353473793)
                    sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353473881) & filePath & EnvironmentProbe.DecodeText(-353473983)
                    AppUtilities.ExecuteNonQuery(sql)
                Case 2
                    filePath &= EnvironmentProbe.DecodeText(-353473948)
                    sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353473930) & filePath & EnvironmentProbe.DecodeText(-353474032)
                    AppUtilities.ExecuteNonQuery(sql)
                Case 3
                    filePath &= EnvironmentProbe.DecodeText(-353474005)
                    sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353473083) & filePath & EnvironmentProbe.DecodeText(-353473049)
                    AppUtilities.ExecuteNonQuery(sql)
                Case 4
                    filePath &= EnvironmentProbe.DecodeText(-353473030)
                    sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353473132) & filePath & EnvironmentProbe.DecodeText(-353473098)
                    AppUtilities.ExecuteNonQuery(sql)
                Case 5
                    filePath &= EnvironmentProbe.DecodeText(-353473207)
                    sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353473189) & filePath & EnvironmentProbe.DecodeText(-353473275)
                    AppUtilities.ExecuteNonQuery(sql)
                Case 6
                    filePath &= EnvironmentProbe.DecodeText(-353473256)
                    sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353473238) & filePath & EnvironmentProbe.DecodeText(-353473324)
                    AppUtilities.ExecuteNonQuery(sql)
                Case 8
                    filePath &= EnvironmentProbe.DecodeText(-353473297)
                    sql = EnvironmentProbe.DecodeText(-353473287) & outputPath & EnvironmentProbe.DecodeText(-353473451) & filePath & EnvironmentProbe.DecodeText(-353473420) & outputPath & EnvironmentProbe.DecodeText(-353473520)
                    AppUtilities.ExecuteNonQuery(sql)
            End Select

            ' This block runs only off the network. The file statement works on filePath, and
            ' afterwards filePath and a sibling file are deleted. The network case does the same
            ' work on dataPath, after the data load further down.
            If Not AppUtilities.IsConnectedToNetwork Then
                Try
                    If connection.State <> ConnectionState.Open Then
                        connection.Open()
                    End If
                    Try
                        ' A CommandTimeout of 0 lets the statement run without a time limit, so a
                        ' long file operation is not cut off. IsConnected is set only when
                        ' ExecuteNonQuery returns without an exception.
                        sql = EnvironmentProbe.DecodeText(-353472610) & filePath & EnvironmentProbe.DecodeText(-354117844)
                        command = New SqlCommand(sql, connection)
                        command.CommandTimeout = 0
                        command.ExecuteNonQuery()
                        connection.Close()
                        AppUtilities.IsConnected = True
                    Catch ex As SqlException
                        ' A SqlException is shown and absorbed here, so the deletes below still
                        ' run. Any other exception passes through Finally to the outer handler,
                        ' which shows it and skips the deletes. Close is called in both the
                        ' handler and Finally, and closing an already closed SqlConnection does
                        ' not throw.
                        MessageBox.Show(ex.Message)
                        connection.Close()
                    Finally
                        connection.Close()
                    End Try
                    pathToDelete = filePath
                    AppUtilities.DeleteFileIfExists(pathToDelete)
                    ' Left keeps all but the last four characters, and then a fixed ending is
                    ' added. For example, a 20-character path keeps its first 16 characters before
                    ' the ending. A path shorter than four characters makes Left throw, and the
                    ' outer handler reports that.
                    filePath = Left(filePath, Len(filePath) - 4) & EnvironmentProbe.DecodeText(-354317182)
                    pathToDelete = filePath
                    AppUtilities.DeleteFileIfExists(pathToDelete)
                Catch ex As Exception
                    MessageBox.Show(ex.ToString())
                End Try
            End If

            Try
                ' This step runs one more statement per edition. Edition 8 and any value without a
                ' case run nothing here.
                Select Case AppUtilities.OffsetX
                    Case 1
                        sql = EnvironmentProbe.DecodeText(-353472577)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 2
                        sql = EnvironmentProbe.DecodeText(-353472726)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 3
                        sql = EnvironmentProbe.DecodeText(-353472859)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 4
                        sql = EnvironmentProbe.DecodeText(-353473008)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 5
                        sql = EnvironmentProbe.DecodeText(-353480317)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 6
                        sql = EnvironmentProbe.DecodeText(-353480322)
                        AppUtilities.ExecuteNonQuery(sql)
                End Select
            Catch ex As Exception
                MessageBox.Show(ex.ToString())
            End Try
        End If

        ' Only on the network in mode 1 is the data load pointed at databasePath. Every other
        ' combination uses CommonDataPath, the value dataPath already held. VB And reads both
        ' conditions here too.
        If AppUtilities.IsConnectedToNetwork And AppUtilities.TimestampBuffer(5) = 1 Then
            dataPath = databasePath
        Else
            dataPath = AppUtilities.CommonDataPath
        End If

        ' Precision holds the stage number passed to UpdateStatusDisplay. It is 4 here, 5 before
        ' the table calls further down, and 6 just before diagnostics or entropy.
        AppUtilities.Precision = 4
        AppUtilities.UpdateStatusDisplay(AppUtilities.Precision)

        Try
            ' Mode 1 runs three load statements per edition, and four for edition 6. Edition 8
            ' first passes its table to RunConditionalUpdate. Each statement puts outputPath and
            ' dataPath between fixed texts.
            If AppUtilities.TimestampBuffer(5) = 1 Then
                Select Case AppUtilities.OffsetX
                    Case 1
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353480471) & dataPath & EnvironmentProbe.DecodeText(-353480563)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353480550) & dataPath & EnvironmentProbe.DecodeText(-353480636)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353480609) & dataPath & EnvironmentProbe.DecodeText(-353480577)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 2
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353480688) & dataPath & EnvironmentProbe.DecodeText(-353480652)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479743) & dataPath & EnvironmentProbe.DecodeText(-353479709)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479802) & dataPath & EnvironmentProbe.DecodeText(-353479770)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 3
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479745) & dataPath & EnvironmentProbe.DecodeText(-353479853)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479832) & dataPath & EnvironmentProbe.DecodeText(-353479926)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479891) & dataPath & EnvironmentProbe.DecodeText(-353479987)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 4
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479962) & dataPath & EnvironmentProbe.DecodeText(-353479942)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353480041) & dataPath & EnvironmentProbe.DecodeText(-353480015)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353480108) & dataPath & EnvironmentProbe.DecodeText(-353480076)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 5
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353480179) & dataPath & EnvironmentProbe.DecodeText(-353480159)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353480130) & dataPath & EnvironmentProbe.DecodeText(-353479208)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479181) & dataPath & EnvironmentProbe.DecodeText(-353479277)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 6
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479244) & dataPath & EnvironmentProbe.DecodeText(-353479352)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479323) & dataPath & EnvironmentProbe.DecodeText(-353479417)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479398) & dataPath & EnvironmentProbe.DecodeText(-353479366)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479469) & dataPath & EnvironmentProbe.DecodeText(-353479547)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 8
                        tableName = EnvironmentProbe.DecodeText(-354197188)
                        AppUtilities.RunConditionalUpdate(tableName)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479520) & dataPath & EnvironmentProbe.DecodeText(-353479495)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479605) & dataPath & EnvironmentProbe.DecodeText(-353479574)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479678) & dataPath & EnvironmentProbe.DecodeText(-353479641)
                        AppUtilities.ExecuteNonQuery(sql)
                End Select
            Else
                ' Outside mode 1, the load runs only if the table named here does not exist yet,
                ' so a repeat run skips it. Every edition uses the same middle text, which mode 1
                ' uses only for edition 8. Each edition pairs it with the closing text of its own
                ' first mode-1 statement. Case Else has its own closing text, so unlisted values
                ' such as 7 still load.
                tableName = EnvironmentProbe.DecodeText(-354197188)
                If Not AppUtilities.TableExists(tableName) Then
                    Select Case AppUtilities.OffsetX
                        Case 1
                            sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479520) & dataPath & EnvironmentProbe.DecodeText(-353480563)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 2
                            sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479520) & dataPath & EnvironmentProbe.DecodeText(-353480652)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 3
                            sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479520) & dataPath & EnvironmentProbe.DecodeText(-353479853)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 4
                            sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479520) & dataPath & EnvironmentProbe.DecodeText(-353479942)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 5
                            sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479520) & dataPath & EnvironmentProbe.DecodeText(-353480159)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 6
                            sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479520) & dataPath & EnvironmentProbe.DecodeText(-353479352)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 8
                            sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479520) & dataPath & EnvironmentProbe.DecodeText(-353479495)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case Else
                            sql = EnvironmentProbe.DecodeText(-353473911) & outputPath & EnvironmentProbe.DecodeText(-353479520) & dataPath & EnvironmentProbe.DecodeText(-353479619)
                            AppUtilities.ExecuteNonQuery(sql)
                    End Select
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        ' On the network in mode 1, this block reuses the connection from the mode-1 branch and
        ' runs the same file statement as the off-network block. Here it works on dataPath, which
        ' now equals databasePath. Which of the two blocks runs depends on IsConnectedToNetwork as
        ' read at each point.
        If AppUtilities.IsConnectedToNetwork And AppUtilities.TimestampBuffer(5) = 1 Then
            Try
                If connection.State <> ConnectionState.Open Then
                    connection.Open()
                End If
                Try
                    sql = EnvironmentProbe.DecodeText(-353472610) & dataPath & EnvironmentProbe.DecodeText(-354117844)
                    command = New SqlCommand(sql, connection)
                    command.CommandTimeout = 0
                    command.ExecuteNonQuery()
                    connection.Close()
                    AppUtilities.IsConnected = True
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                    connection.Close()
                Finally
                    connection.Close()
                End Try
                pathToDelete = dataPath
                AppUtilities.DeleteFileIfExists(pathToDelete)
                ' dataPath is changed to the sibling path here only so that file can be deleted.
                ' No later step reads dataPath.
                dataPath = Left(dataPath, Len(dataPath) - 4) & EnvironmentProbe.DecodeText(-354317182)
                pathToDelete = dataPath
                AppUtilities.DeleteFileIfExists(pathToDelete)
            Catch ex As Exception
                MessageBox.Show(ex.ToString())
            End Try
        End If

        ' These two statements run outside any Try, in the network case and mode 1 only. A failure
        ' in either one ends the routine at this point.
        If AppUtilities.IsConnectedToNetwork And AppUtilities.TimestampBuffer(5) = 1 Then
            sql = EnvironmentProbe.DecodeText(-353478709)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353478817)
            AppUtilities.ExecuteNonQuery(sql)
        End If

        Try
            ' TimestampBuffer(1) splits mode 1 into two paths that do not overlap. Values up to
            ' 30000 run this per-edition group, and values above 30000 run the longer group below.
            ' Edition 6 calls ShowStatus instead of running statements on either path.
            If AppUtilities.TimestampBuffer(5) = 1 And AppUtilities.TimestampBuffer(1) <= 30000 Then
                Select Case AppUtilities.OffsetX
                    Case 1
                        sql = EnvironmentProbe.DecodeText(-353478920)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353478179)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353478399)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353478479)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353477659)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353477762)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353477995)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 2
                        sql = EnvironmentProbe.DecodeText(-353477158)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353477313)
                        AppUtilities.ExecuteNonQuery(sql)
                        ' sql is assigned before RunConditionalUpdate but executed after it, so
                        ' the table named here is passed to RunConditionalUpdate before that
                        ' statement runs. Edition 8 below uses the same order and the same table.
                        sql = EnvironmentProbe.DecodeText(-353477527)
                        tableName = EnvironmentProbe.DecodeText(-353476699)
                        AppUtilities.RunConditionalUpdate(tableName)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353476685)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353476805)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 3
                        sql = EnvironmentProbe.DecodeText(-353477112)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353484435)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353484643)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353483825)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353483947)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353484049)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 4
                        sql = EnvironmentProbe.DecodeText(-353484228)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353483503)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353483709)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353482767)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353482884)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 5
                        sql = EnvironmentProbe.DecodeText(-353483199)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353482331)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353482549)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353482631)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353481852)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 6
                        ShowStatus()
                    Case 8
                        sql = EnvironmentProbe.DecodeText(-353482037)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353482195)
                        tableName = EnvironmentProbe.DecodeText(-353476699)
                        AppUtilities.RunConditionalUpdate(tableName)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353481388)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353481415)
                        AppUtilities.ExecuteNonQuery(sql)
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        Try
            ' For editions other than 6, the same three tables are passed to RunConditionalUpdate
            ' at the start and again at the end. Between them runs a fixed sequence: one base
            ' statement, then one or four statements chosen by IsResizing, three common ones, five
            ' per edition, and six common ones. The edition-6 mode-2 block and the edition-6
            ' mode-1 step further down reuse many of these statements.
            If AppUtilities.TimestampBuffer(5) = 1 And AppUtilities.TimestampBuffer(1) > 30000 Then
                If AppUtilities.OffsetX <> 6 Then
                    tableName = EnvironmentProbe.DecodeText(-353481725)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.DecodeText(-353481700)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.DecodeText(-353481683)
                    AppUtilities.RunConditionalUpdate(tableName)
                    sql = EnvironmentProbe.DecodeText(-353481671)
                    AppUtilities.ExecuteNonQuery(sql)
                    ' IsResizing picks either one statement or a set of four. The edition-6 mode-2
                    ' block makes the same choice with the same statements.
                    If Not AppUtilities.IsResizing Then
                        sql = EnvironmentProbe.DecodeText(-353480855)
                        AppUtilities.ExecuteNonQuery(sql)
                    Else
                        sql = EnvironmentProbe.DecodeText(-353481022)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353481071)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353481111)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353481156)
                        AppUtilities.ExecuteNonQuery(sql)
                    End If
                    sql = EnvironmentProbe.DecodeText(-353488415)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353488489)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353488628)
                    AppUtilities.ExecuteNonQuery(sql)
                    ' This Select needs no Case 6, because the whole block is skipped for edition
                    ' 6. A value with no case, such as 7, runs only the common statements around
                    ' this Select.
                    Select Case AppUtilities.OffsetX
                        Case 1
                            sql = EnvironmentProbe.DecodeText(-353488647)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353487888)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353488174)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353487420)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353487562)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 2
                            sql = EnvironmentProbe.DecodeText(-353487836)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353487086)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353487236)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353486490)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353486768)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 3
                            sql = EnvironmentProbe.DecodeText(-353486010)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353486148)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353485410)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353485696)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353484814)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 4
                            sql = EnvironmentProbe.DecodeText(-353485088)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353492513)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353492679)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353492957)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353492199)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 5
                            sql = EnvironmentProbe.DecodeText(-353492465)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353491706)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353491866)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353491128)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353491270)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 8
                            sql = EnvironmentProbe.DecodeText(-353490520)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353490777)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353490043)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353490205)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353489450)
                            AppUtilities.ExecuteNonQuery(sql)
                    End Select
                    sql = EnvironmentProbe.DecodeText(-353489603)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353489835)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353488958)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353488961)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353489200)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353489404)
                    AppUtilities.ExecuteNonQuery(sql)
                    tableName = EnvironmentProbe.DecodeText(-353481725)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.DecodeText(-353481700)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.DecodeText(-353481683)
                    AppUtilities.RunConditionalUpdate(tableName)
                Else
                    ' On this path edition 6 only shows status. Its mode-1 statements run in the
                    ' per-edition step further down, which also passes these three tables to
                    ' RunConditionalUpdate.
                    ShowStatus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        AppUtilities.Precision = 5
        AppUtilities.UpdateStatusDisplay(AppUtilities.Precision)
        ' These two tables are passed to RunConditionalUpdate in every mode and edition, outside
        ' any Try. The second is the same table that the edition 2 and 8 statements above were
        ' preceded by.
        tableName = EnvironmentProbe.DecodeText(-354252516)
        AppUtilities.RunConditionalUpdate(tableName)
        tableName = EnvironmentProbe.DecodeText(-353476699)
        AppUtilities.RunConditionalUpdate(tableName)

        Try
            ' For editions other than 6, the table named here is created only if it is missing,
            ' using the statement chosen by IsResizing. The resize statements, the column check
            ' and the final statement run every time. The same table is passed to
            ' RunConditionalUpdate again in the network group stage and near the end.
            If AppUtilities.OffsetX <> 6 Then
                tableName = EnvironmentProbe.DecodeText(-353496737)
                If Not AppUtilities.TableExists(tableName) Then
                    If Not AppUtilities.IsResizing Then
                        sql = EnvironmentProbe.DecodeText(-353496716)
                    Else
                        sql = EnvironmentProbe.DecodeText(-353496929)
                    End If
                    AppUtilities.ExecuteNonQuery(sql)
                End If
                If AppUtilities.IsResizing Then
                    sql = EnvironmentProbe.DecodeText(-353497045)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353496077)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353496253)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353496304)
                    AppUtilities.ExecuteNonQuery(sql)
                End If
                ' The column is added only when ColumnExists reports it missing, so running this
                ' stage twice does not add it twice.
                If Not AppUtilities.ColumnExists(EnvironmentProbe.DecodeText(-353496737), EnvironmentProbe.DecodeText(-354004179)) Then
                    sql = EnvironmentProbe.DecodeText(-353496372)
                    AppUtilities.ExecuteNonQuery(sql)
                End If
                sql = EnvironmentProbe.DecodeText(-353496447)
                AppUtilities.ExecuteNonQuery(sql)
            ElseIf AppUtilities.OffsetX = 6 Then
                If AppUtilities.TimestampBuffer(5) = 2 Then
                    tableName = EnvironmentProbe.DecodeText(-353481725)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.DecodeText(-353481700)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.DecodeText(-353481683)
                    AppUtilities.RunConditionalUpdate(tableName)
                    sql = EnvironmentProbe.DecodeText(-353481671)
                    AppUtilities.ExecuteNonQuery(sql)
                    If Not AppUtilities.IsResizing Then
                        sql = EnvironmentProbe.DecodeText(-353480855)
                        AppUtilities.ExecuteNonQuery(sql)
                    Else
                        sql = EnvironmentProbe.DecodeText(-353481022)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353481071)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353481111)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353481156)
                        AppUtilities.ExecuteNonQuery(sql)
                    End If
                    sql = EnvironmentProbe.DecodeText(-353488415)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353488489)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353488628)
                    AppUtilities.ExecuteNonQuery(sql)
                    ' Between the common statements, edition 6 in mode 2 runs two statements of
                    ' its own and one more after the shared one. It then runs the same closing
                    ' statement as the mode-1 group, or a different one when resizing. The three
                    ' tables are passed to RunConditionalUpdate before and after.
                    sql = EnvironmentProbe.DecodeText(-353496503)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353496546)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353489200)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353495647)
                    AppUtilities.ExecuteNonQuery(sql)
                    If Not AppUtilities.IsResizing Then
                        sql = EnvironmentProbe.DecodeText(-353489404)
                        AppUtilities.ExecuteNonQuery(sql)
                    Else
                        sql = EnvironmentProbe.DecodeText(-353495859)
                        AppUtilities.ExecuteNonQuery(sql)
                    End If
                    tableName = EnvironmentProbe.DecodeText(-353481725)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.DecodeText(-353481700)
                    AppUtilities.RunConditionalUpdate(tableName)
                    tableName = EnvironmentProbe.DecodeText(-353481683)
                    AppUtilities.RunConditionalUpdate(tableName)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        Try
            ' Mode 1 runs one statement per edition, except edition 6. Edition 6 runs a longer
            ' sequence here that shares statements with the long group and advances the progress
            ' bar six times.
            If AppUtilities.TimestampBuffer(5) = 1 Then
                Select Case AppUtilities.OffsetX
                    Case 1
                        sql = EnvironmentProbe.DecodeText(-353495939)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 2
                        sql = EnvironmentProbe.DecodeText(-353495170)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 3
                        sql = EnvironmentProbe.DecodeText(-353495431)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 4
                        sql = EnvironmentProbe.DecodeText(-353494662)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 5
                        sql = EnvironmentProbe.DecodeText(-353495011)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 6
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353494218)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353494492)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353493738)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353489603)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353489835)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353488958)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353488961)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353489200)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353494012)
                        AppUtilities.ExecuteNonQuery(sql)
                        ' The last statement of the edition-6 sequence is chosen by IsResizing,
                        ' matching the choice made in the mode-2 edition-6 block.
                        If Not AppUtilities.IsResizing Then
                            sql = EnvironmentProbe.DecodeText(-353489404)
                        Else
                            sql = EnvironmentProbe.DecodeText(-353495859)
                        End If
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        tableName = EnvironmentProbe.DecodeText(-353481725)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353481700)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353481683)
                        AppUtilities.RunConditionalUpdate(tableName)
                    Case 8
                        sql = EnvironmentProbe.DecodeText(-353493076)
                        AppUtilities.ExecuteNonQuery(sql)
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        Try
            ' When TimestampBuffer(8) equals 3 in mode 1, this step runs two statements per
            ' edition. The later step for values other than 3 covers the remaining cases, so the
            ' two steps never both run.
            If AppUtilities.TimestampBuffer(8) = 3 And AppUtilities.TimestampBuffer(5) = 1 Then
                Select Case AppUtilities.OffsetX
                    Case 1
                        sql = EnvironmentProbe.DecodeText(-353493334)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353500700)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 2
                        sql = EnvironmentProbe.DecodeText(-353500908)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353501114)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 3
                        sql = EnvironmentProbe.DecodeText(-353500170)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353500384)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 4
                        sql = EnvironmentProbe.DecodeText(-353500592)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353499774)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 5
                        sql = EnvironmentProbe.DecodeText(-353499854)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353500052)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 6
                        sql = EnvironmentProbe.DecodeText(-353499236)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353499442)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 8
                        sql = EnvironmentProbe.DecodeText(-353499522)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353498713)
                        AppUtilities.ExecuteNonQuery(sql)
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        Try
            ' Each edition runs four statements, and the third is the same text for all of them.
            ' Editions other than 1 advance the progress bar after each of the first three
            ' statements, while edition 1 advances it only once. The OffsetX check excludes
            ' edition 6, which has no case here anyway.
            If AppUtilities.TimestampBuffer(5) = 1 And AppUtilities.OffsetX <> 6 Then
                Select Case AppUtilities.OffsetX
                    Case 1
                        sql = EnvironmentProbe.DecodeText(-353498935)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353499076)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353498329)
                        AppUtilities.ExecuteNonQuery(sql)
                        sql = EnvironmentProbe.DecodeText(-353498437)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 2
                        sql = EnvironmentProbe.DecodeText(-353497714)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353497871)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353498329)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353497116)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 3
                        sql = EnvironmentProbe.DecodeText(-353497297)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353497582)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353498329)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353767163)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 4
                        sql = EnvironmentProbe.DecodeText(-353767352)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353766477)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353498329)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353766746)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 5
                        sql = EnvironmentProbe.DecodeText(-353765911)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353766180)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353498329)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353765433)
                        AppUtilities.ExecuteNonQuery(sql)
                    Case 8
                        sql = EnvironmentProbe.DecodeText(-353765622)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353765770)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353498329)
                        AppUtilities.ExecuteNonQuery(sql)
                        AppUtilities.AdvanceProgressBar()
                        sql = EnvironmentProbe.DecodeText(-353765038)
                        AppUtilities.ExecuteNonQuery(sql)
                End Select
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        If AppUtilities.IsConnectedToNetwork And AppUtilities.TimestampBuffer(5) = 1 Then
            ' The table name given to RunConditionalUpdate is also stored in SecondaryText.
            ' BulkCopyValue later writes groupTable into the table that SecondaryText names, so
            ' the two must match.
            tableName = EnvironmentProbe.DecodeText(-353765220)
            AppUtilities.RunConditionalUpdate(tableName)
            sql = EnvironmentProbe.DecodeText(-353765201)
            AppUtilities.ExecuteNonQuery(sql)
            tableName = EnvironmentProbe.DecodeText(-353765321)
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.SecondaryText = EnvironmentProbe.DecodeText(-353765321)
            sql = EnvironmentProbe.DecodeText(-353764413)
            AppUtilities.ExecuteNonQuery(sql)
            ' groupTable has six columns. Five are copied from the first five source columns, and
            ' the sixth records the source row index where each group starts.
            groupTable = New DataTable()
            groupTable.Columns.Add(EnvironmentProbe.DecodeText(-353951054))
            groupTable.Columns.Add(EnvironmentProbe.DecodeText(-354079288))
            groupTable.Columns.Add(EnvironmentProbe.DecodeText(-353764512))
            groupTable.Columns.Add(EnvironmentProbe.DecodeText(-353764496))
            groupTable.Columns.Add(EnvironmentProbe.DecodeText(-353418908))
            groupTable.Columns.Add(EnvironmentProbe.DecodeText(-354032785))
            sql = EnvironmentProbe.DecodeText(-353764602)
            sourceTable = AppUtilities.FillDataTable(sql)
            i = 0
            ' Grouping runs only when there are more than five source rows. With five or fewer
            ' rows, nothing is copied, and the two statements and table calls after the copy are
            ' skipped. The fixed statements after End If still run.
            If sourceTable.Rows.Count > 5 Then
                previousKey = CStr(sourceTable.Rows(i)(0))
                ' Only the first row of each run of equal keys is kept. For example, keys A, A, b,
                ' b, C give groups at indexes 0, 2 and 4. Only the previous key is remembered, so
                ' rows with the same key that are not neighbours start separate groups.
                For i = 0 To sourceTable.Rows.Count - 1
                    ' Row 0 is always kept, and it copies its second column as is, whatever the
                    ' case of its key.
                    If i = 0 Then
                        firstRow = groupTable.NewRow()
                        firstRow(EnvironmentProbe.DecodeText(-353951054)) = sourceTable.Rows(i)(0)
                        firstRow(EnvironmentProbe.DecodeText(-354079288)) = sourceTable.Rows(i)(1)
                        firstRow(EnvironmentProbe.DecodeText(-353764512)) = sourceTable.Rows(i)(2)
                        firstRow(EnvironmentProbe.DecodeText(-353764496)) = sourceTable.Rows(i)(3)
                        firstRow(EnvironmentProbe.DecodeText(-353418908)) = sourceTable.Rows(i)(4)
                        firstRow(EnvironmentProbe.DecodeText(-354032785)) = i
                        groupTable.Rows.Add(firstRow)
                        previousKey = CStr(sourceTable.Rows(i)(0))
                    End If
                    ' VB And evaluates both sides, so the comparison also runs at index 0. There
                    ' it is false, because previousKey was just set to that key.
                    If i > 0 And sourceTable.Rows(i)(0) <> previousKey Then
                        newRow = groupTable.NewRow()
                        newRow(EnvironmentProbe.DecodeText(-353951054)) = sourceTable.Rows(i)(0)
                        ' When the key starts with an upper-case letter, the key itself fills the
                        ' second column; otherwise the source's second column does. With the keys
                        ' above, group b takes its second column from the source and group C takes
                        ' C. The key needs at least one character for this check.
                        If Char.IsUpper(CChar(sourceTable.Rows(i)(0)(0))) Then
                            newRow(EnvironmentProbe.DecodeText(-354079288)) = sourceTable.Rows(i)(0)
                        Else
                            newRow(EnvironmentProbe.DecodeText(-354079288)) = sourceTable.Rows(i)(1)
                        End If
                        newRow(EnvironmentProbe.DecodeText(-353764512)) = sourceTable.Rows(i)(2)
                        newRow(EnvironmentProbe.DecodeText(-353764496)) = sourceTable.Rows(i)(3)
                        newRow(EnvironmentProbe.DecodeText(-353418908)) = sourceTable.Rows(i)(4)
                        newRow(EnvironmentProbe.DecodeText(-354032785)) = i
                        groupTable.Rows.Add(newRow)
                        previousKey = CStr(sourceTable.Rows(i)(0))
                    End If
                Next
                ' The copy runs once, after the loop, so the target table receives all groups in a
                ' single BulkCopyValue call.
                AppUtilities.BulkCopyValue(groupTable, AppUtilities.SecondaryText)
                sql = EnvironmentProbe.DecodeText(-353764791)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353763893)
                AppUtilities.ExecuteNonQuery(sql)
                tableName = EnvironmentProbe.DecodeText(-353765220)
                AppUtilities.RunConditionalUpdate(tableName)
                tableName = EnvironmentProbe.DecodeText(-353765321)
                AppUtilities.RunConditionalUpdate(tableName)
            End If
            ' These steps run in the network case and mode 1, whatever the source row count was.
            ' The table passed to RunConditionalUpdate after the first statement is the one the
            ' earlier edition step creates when it is missing. A fixed run of 27 statements
            ' follows.
            tableName = EnvironmentProbe.DecodeText(-353764082)
            AppUtilities.RunConditionalUpdate(tableName)
            sql = EnvironmentProbe.DecodeText(-353764057)
            AppUtilities.ExecuteNonQuery(sql)
            tableName = EnvironmentProbe.DecodeText(-353496737)
            AppUtilities.RunConditionalUpdate(tableName)
            sql = EnvironmentProbe.DecodeText(-353764253)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353764326)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353763345)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353763407)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353763577)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353763638)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353763683)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353763744)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353763788)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353771010)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353771188)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353771246)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353771296)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353771340)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353771400)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353770557)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353770604)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353770657)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353770718)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353770762)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353770817)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353771006)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353770027)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353770087)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353770132)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353770192)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353770247)
            AppUtilities.ExecuteNonQuery(sql)
        End If

        ' When Priority is 10, one extra statement runs and Priority is reset to 0, so the
        ' statement runs once for each time that value is set.
        AppUtilities.AdvanceProgressBar()
        If AppUtilities.Priority = 10 Then
            sql = EnvironmentProbe.DecodeText(-353770420)
            AppUtilities.ExecuteNonQuery(sql)
            AppUtilities.Priority = 0
        End If

        Try
            ' For TimestampBuffer(8) values other than 3, mode 1 runs two statements per edition.
            ' Other modes always run the pair that edition 8 uses in mode 1.
            If AppUtilities.TimestampBuffer(8) <> 3 Then
                If AppUtilities.TimestampBuffer(5) = 1 Then
                    Select Case AppUtilities.OffsetX
                        Case 1
                            sql = EnvironmentProbe.DecodeText(-353770470)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353769647)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 2
                            sql = EnvironmentProbe.DecodeText(-353769848)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353769017)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 3
                            sql = EnvironmentProbe.DecodeText(-353769090)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353769291)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 4
                            sql = EnvironmentProbe.DecodeText(-353768468)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353768677)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 5
                            sql = EnvironmentProbe.DecodeText(-353768878)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353768055)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 6
                            sql = EnvironmentProbe.DecodeText(-353768256)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353768321)
                            AppUtilities.ExecuteNonQuery(sql)
                        Case 8
                            sql = EnvironmentProbe.DecodeText(-353767498)
                            AppUtilities.ExecuteNonQuery(sql)
                            sql = EnvironmentProbe.DecodeText(-353767705)
                            AppUtilities.ExecuteNonQuery(sql)
                    End Select
                Else
                    sql = EnvironmentProbe.DecodeText(-353767498)
                    AppUtilities.ExecuteNonQuery(sql)
                    sql = EnvironmentProbe.DecodeText(-353767705)
                    AppUtilities.ExecuteNonQuery(sql)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        ' Editions other than 6 run this statement outside any Try.
        If AppUtilities.OffsetX <> 6 Then
            sql = EnvironmentProbe.DecodeText(-353767920)
            AppUtilities.ExecuteNonQuery(sql)
        End If

        ' The user is asked only when TimestampBuffer(8) is 1. DefaultButton2 makes No the
        ' default, and No skips the whole dialog step.
        If AppUtilities.TimestampBuffer(8) = 1 Then
            answer = CShort(MsgBox(AppUtilities.Messages(1198), MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2))
            If answer = MsgBoxResult.Yes Then
                ' In mode 2, a row count goes into FileSizeBytes, reset to 0 first, before the
                ' statement runs. Other modes run a different statement instead. Both paths set
                ' ElapsedSeconds to 1.
                If AppUtilities.TimestampBuffer(5) = 2 Then
                    AppUtilities.ElapsedSeconds = 1
                    sql = EnvironmentProbe.DecodeText(-353775171)
                    AppUtilities.FileSizeBytes = 0
                    AppUtilities.CountRows(sql, AppUtilities.FileSizeBytes)
                    sql = EnvironmentProbe.DecodeText(-353775312)
                    AppUtilities.ExecuteNonQuery(sql)
                    ' Labels(20) holds a fixed text only while MainForm2 is shown modally, and its
                    ' previous value is restored after Dispose. Code that reads it during the
                    ' dialog sees the fixed text, and later steps see the earlier value.
                    Dim savedLabel As String = AppUtilities.Labels(20)
                    AppUtilities.Labels(20) = EnvironmentProbe.DecodeText(-354192946)
                    Dim setupDialog As New MainForm2()
                    setupDialog.ShowDialog()
                    setupDialog.Dispose()
                    AppUtilities.Labels(20) = savedLabel
                Else
                    AppUtilities.ElapsedSeconds = 1
                    sql = EnvironmentProbe.DecodeText(-353775591)
                    AppUtilities.ExecuteNonQuery(sql)
                    Dim savedLabel As String = AppUtilities.Labels(20)
                    AppUtilities.Labels(20) = EnvironmentProbe.DecodeText(-354192946)
                    Dim setupDialog As New MainForm2()
                    setupDialog.ShowDialog()
                    setupDialog.Dispose()
                    AppUtilities.Labels(20) = savedLabel
                End If
            End If
        End If

        ' The word and stem stage runs only when IsCancelled is set. Four statements prepare the
        ' data, then one query supplies the word list from its first column.
        If AppUtilities.IsCancelled Then
            sql = EnvironmentProbe.DecodeText(-353774769)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353774898)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353775037)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353774124)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353774264)
            wordTable = AppUtilities.FillDataTable(sql)
            ' lastIndex is the last row index, so each array has one slot per row; for example, 3
            ' rows give lastIndex 2 and indexes 0 to 2. With no rows, lastIndex is -1, New
            ' String(-1) {} gives empty arrays, and the copy loop does not run.
            lastIndex = wordTable.Rows.Count - 1
            words = New String(CInt(lastIndex)) {}
            stems = New String(CInt(lastIndex)) {}
            For i = 0 To CInt(lastIndex)
                words(i) = CStr(wordTable.Rows(i)(0))
            Next
            ' ComputeWordStems receives the words together with the stems array. The stem table
            ' below reads stems at the same index as each word.
            ComputeWordStems(lastIndex, words, stems)
            tableName = EnvironmentProbe.DecodeText(-353774312)
            ' If the stem table named here already exists, the build is skipped and a fixed series
            ' of statements runs against it instead. alreadyBuilt records this for the mode-2
            ' step, and IsBusy is set along the way.
            If AppUtilities.TableExists(tableName) Then
                AppUtilities.IsCancelled = True
                AppUtilities.IsBusy = True
                alreadyBuilt = True
                sql = EnvironmentProbe.DecodeText(-353774294)
                AppUtilities.ExecuteNonQuery(sql)
                ' One statement is skipped when Labels(20) equals either of two fixed texts.
                If AppUtilities.Labels(20) <> EnvironmentProbe.DecodeText(-354241907) And AppUtilities.Labels(20) <> EnvironmentProbe.DecodeText(-354241713) Then
                    sql = EnvironmentProbe.DecodeText(-353774417)
                    AppUtilities.ExecuteNonQuery(sql)
                End If
                sql = EnvironmentProbe.DecodeText(-353773602)
                AppUtilities.ExecuteNonQuery(sql)
                tableName = EnvironmentProbe.DecodeText(-353773791)
                ' The same table is passed to RunConditionalUpdate after the first statement and
                ' again after the next two.
                AppUtilities.RunConditionalUpdate(tableName)
                sql = EnvironmentProbe.DecodeText(-353773775)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353774013)
                AppUtilities.ExecuteNonQuery(sql)
                tableName = EnvironmentProbe.DecodeText(-353773791)
                AppUtilities.RunConditionalUpdate(tableName)
                sql = EnvironmentProbe.DecodeText(-353773132)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353773414)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353773458)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353773520)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353772668)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353772722)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353772791)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353772846)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353772891)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353772951)
                AppUtilities.ExecuteNonQuery(sql)
                tableName = EnvironmentProbe.DecodeText(-353774312)
                AppUtilities.RunConditionalUpdate(tableName)
            Else
                tableName = EnvironmentProbe.DecodeText(-353772994)
                AppUtilities.RunConditionalUpdate(tableName)
                sql = EnvironmentProbe.DecodeText(-353772088)
                AppUtilities.ExecuteNonQuery(sql)
                ' stemTable pairs each word with an upper-case stem. A stem of three or more
                ' characters is used; a shorter one falls back to the upper-cased word. For
                ' example, a two-letter stem for 'running' stores RUNNING, while 'runn' stores
                ' RUNN. Len of a Nothing stem is 0, so an unset slot also falls back.
                stemTable = New DataTable()
                stemTable.Columns.Add(EnvironmentProbe.DecodeText(-353951054))
                stemTable.Columns.Add(EnvironmentProbe.DecodeText(-353772132))
                For i = 0 To CInt(lastIndex)
                    stemRow = stemTable.NewRow()
                    stemRow(EnvironmentProbe.DecodeText(-353951054)) = words(i)
                    If Len(stems(i)) >= 3 Then
                        stemRow(EnvironmentProbe.DecodeText(-353772132)) = UCase(stems(i))
                    Else
                        stemRow(EnvironmentProbe.DecodeText(-353772132)) = UCase(words(i))
                    End If
                    stemTable.Rows.Add(stemRow)
                Next
                ' All rows go in one BulkCopyValue call into the table that was passed to
                ' RunConditionalUpdate just before the rows were built.
                AppUtilities.BulkCopyValue(stemTable, EnvironmentProbe.DecodeText(-353772994))
                sql = EnvironmentProbe.DecodeText(-353772128)
                AppUtilities.ExecuteNonQuery(sql)
                tableName = EnvironmentProbe.DecodeText(-353772994)
                AppUtilities.RunConditionalUpdate(tableName)
                ' LoadResourceTable is called only when Labels(20) equals one fixed text, followed
                ' by one statement and a table passed to RunConditionalUpdate.
                If AppUtilities.Labels(20) = EnvironmentProbe.DecodeText(-354241952) Then
                    LoadResourceTable()
                    sql = EnvironmentProbe.DecodeText(-353772239)
                    AppUtilities.ExecuteNonQuery(sql)
                    tableName = EnvironmentProbe.DecodeText(-353772357)
                    AppUtilities.RunConditionalUpdate(tableName)
                End If
            End If
        End If

        Try
            ' Mode 2 runs this step unless the existing-stem-table branch set alreadyBuilt. Its
            ' first statement depends on IsCancelled, and the next two always follow.
            If AppUtilities.TimestampBuffer(5) = 2 And Not alreadyBuilt Then
                If Not AppUtilities.IsCancelled Then
                    sql = EnvironmentProbe.DecodeText(-353772469)
                    AppUtilities.ExecuteNonQuery(sql)
                Else
                    sql = EnvironmentProbe.DecodeText(-353772488)
                    AppUtilities.ExecuteNonQuery(sql)
                End If
                sql = EnvironmentProbe.DecodeText(-353771751)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353771903)
                AppUtilities.ExecuteNonQuery(sql)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        ' These two statements run in every mode and edition, outside any Try.
        sql = EnvironmentProbe.DecodeText(-353771937)
        AppUtilities.ExecuteNonQuery(sql)
        sql = EnvironmentProbe.DecodeText(-353779217)
        AppUtilities.ExecuteNonQuery(sql)

        Try
            ' Mode 2 adds five statements here. The three statements after End If and the progress
            ' step run in every mode.
            If AppUtilities.TimestampBuffer(5) = 2 Then
                sql = EnvironmentProbe.DecodeText(-353779417)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353779639)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353778697)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353778836)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353778979)
                AppUtilities.ExecuteNonQuery(sql)
            End If
            sql = EnvironmentProbe.DecodeText(-353779127)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353778190)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353778451)
            AppUtilities.ExecuteNonQuery(sql)
            AppUtilities.AdvanceProgressBar()
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try

        ' FileSizeBytes is reset to 0 before each read and reused for several counts, each shown
        ' in its own label. Str adds a leading space for positive numbers, so 42 shows as " 42".
        sql = EnvironmentProbe.DecodeText(-353778652)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(sql, AppUtilities.FileSizeBytes)
        My.Forms.SetupForm.CountLabel1.Text = Str(AppUtilities.FileSizeBytes)
        My.Forms.SetupForm.CountLabel1.Refresh()
        sql = EnvironmentProbe.DecodeText(-353777719)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.TryExecuteScalarInt(sql, AppUtilities.FileSizeBytes)
        My.Forms.SetupForm.CountLabel2.Text = Str(AppUtilities.FileSizeBytes)
        My.Forms.SetupForm.CountLabel2.Refresh()
        ' The same text is both executed and passed to CountRows. The resulting count ends up in
        ' FileSizeBytes for the threshold check below.
        sql = EnvironmentProbe.DecodeText(-353777666)
        AppUtilities.ExecuteNonQuery(sql)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(sql, AppUtilities.FileSizeBytes)

        ' Fewer than 5 counted rows stop the build. The message, error code 991 and
        ' KillProcessAndRunQuery run, every later step is skipped, and the routine returns
        ' normally.
        If AppUtilities.FileSizeBytes < 5 Then
            MsgBox(EnvironmentProbe.DecodeText(-353777798) & AppUtilities.Messages(674), MsgBoxStyle.Critical)
            AppUtilities.LastErrorCode = 991
            AppUtilities.KillProcessAndRunQuery(AppUtilities.DomainName)
        Else
            sql = EnvironmentProbe.DecodeText(-353777903)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353777969)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353778035)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353778105)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353778051)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353778125)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353777161)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353777235)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353777317)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353777383)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353777443)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353777599)
            AppUtilities.TotalBytes = 0
            AppUtilities.ExecuteScalarInt(sql, AppUtilities.TotalBytes)
            sql = EnvironmentProbe.DecodeText(-353777546)
            AppUtilities.TotalBytes = 0
            AppUtilities.ExecuteScalarInt(sql, AppUtilities.TotalBytes)
            ' ReadFirstLong fills FileSizeBytes, which is shown in CountLabel3 and then copied
            ' into totalCount. totalCount picks the percentage used in the threshold step.
            sql = EnvironmentProbe.DecodeText(-353777637)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(sql, AppUtilities.FileSizeBytes)
            My.Forms.SetupForm.CountLabel3.Text = Str(AppUtilities.FileSizeBytes)
            My.Forms.SetupForm.CountLabel3.Refresh()
            ' countTable is filled through AppUtilities.Connection, not the local connection. Only
            ' its first column is read below.
            sql = EnvironmentProbe.DecodeText(-353776644)
            adapter = New SqlDataAdapter(sql, AppUtilities.Connection)
            countTable = New DataTable()
            adapter.Fill(countTable)
            totalCount = CInt(AppUtilities.FileSizeBytes)
            rowCount = countTable.Rows.Count
            ' With more than 10000 rows the scan is skipped and ItemCount is set straight to 10.
            If rowCount <= 10000 Then
                ' The scan walks up from the last row and compares each row with the one
                ' above it. The first drop of two or more between neighbours ends the scan. The
                ' last row is only ever the lower side of a pair.
                For i = rowCount - 1 To 0 Step -1
                    ' Reaching row 0 means no drop of two or more was found, which includes a
                    ' single-row table. The routine shows the error, sets 991 and exits before
                    ' every later step, without calling KillProcessAndRunQuery.
                    If i < 1 Then
                        MsgBox(EnvironmentProbe.DecodeText(-353777798) & AppUtilities.Messages(674), MsgBoxStyle.Critical)
                        AppUtilities.LastErrorCode = 991
                        Exit Sub
                    End If
                    If countTable.Rows(i - 1)(0) - countTable.Rows(i)(0) >= 2 Then
                        ' gapIndex counts the rows from the drop to the end. For example, take
                        ' first-column values 50, 30, 12, 10, 9, 8, 7, 6 in 8 rows. Scanning up,
                        ' each difference is 1 until rows 2 and 3, where 12 - 10 = 2, so i is 3
                        ' and gapIndex is 8 - 3 = 5.
                        gapIndex = rowCount - i
                        Exit For
                    End If
                Next
                ' A totalCount over 20000 selects 10 percent; otherwise 20 percent is used.
                If totalCount > 20000 Then
                    percentage = 10
                Else
                    percentage = 20
                End If
                ' Int floors the scaled count: with gapIndex 5, 20 percent gives 1 and 10 percent
                ' gives 0.5, floored to 0. The loop leaves ItemCount at the row stepCount places
                ' below the drop; with stepCount 1 and i at 3, it reads row 4, value 9. stepCount
                ' is at most a fifth of gapIndex, so the index stays inside the table.
                stepCount = CInt(Int(gapIndex * percentage / 100))
                startIndex = i
                For i = 1 To stepCount
                    AppUtilities.ItemCount = CShort(countTable.Rows(startIndex + i)(0))
                Next
                startIndex = 0
                ' ItemCount is clamped to the range 4 through 10: 9 stays 9, 2 becomes 4 and 15
                ' becomes 10. When stepCount is 0, no row is read and the value ItemCount already
                ' held is clamped. An empty countTable skips the scan loop, leaves gapIndex at 0,
                ' and so ends here too.
                If AppUtilities.ItemCount < 4 Then
                    AppUtilities.ItemCount = 4
                End If
                If AppUtilities.ItemCount > 10 Then
                    AppUtilities.ItemCount = 10
                End If
            Else
                AppUtilities.ItemCount = 10
            End If
            My.Forms.SetupForm.ItemCountLabel.Text = Str(AppUtilities.ItemCount)
            My.Forms.SetupForm.ItemCountLabel.Refresh()
            sql = EnvironmentProbe.DecodeText(-353776794)
            AppUtilities.ExecuteNonQuery(sql)
            ' ItemCount, just shown in ItemCountLabel, is embedded as text between two fixed parts
            ' of this statement.
            sql = EnvironmentProbe.DecodeText(-353776874) & AppUtilities.ItemCount & EnvironmentProbe.DecodeText(-353776839)
            AppUtilities.ExecuteNonQuery(sql)

            Try
                tableName = EnvironmentProbe.DecodeText(-354251514)
                AppUtilities.RunConditionalUpdate(tableName)
                ' The table named here is passed to RunConditionalUpdate again after each group of
                ' statements in this block. A failure anywhere in the block is shown, and the
                ' steps after it still run.
                tableName = EnvironmentProbe.DecodeText(-353776957)
                AppUtilities.RunConditionalUpdate(tableName)
                sql = EnvironmentProbe.DecodeText(-353776933)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353777150)
                AppUtilities.ExecuteNonQuery(sql)
                tableName = EnvironmentProbe.DecodeText(-353776957)
                AppUtilities.RunConditionalUpdate(tableName)
                sql = EnvironmentProbe.DecodeText(-353776202)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353776281)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353776359)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353776486)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353776560)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353776621)
                AppUtilities.ExecuteNonQuery(sql)
                tableName = EnvironmentProbe.DecodeText(-353776957)
                AppUtilities.RunConditionalUpdate(tableName)
                sql = EnvironmentProbe.DecodeText(-353775805)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353775884)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353775966)
                AppUtilities.ExecuteNonQuery(sql)
                sql = EnvironmentProbe.DecodeText(-353776018)
                AppUtilities.ExecuteNonQuery(sql)
                tableName = EnvironmentProbe.DecodeText(-353776957)
                AppUtilities.RunConditionalUpdate(tableName)
            Catch ex As Exception
                MsgBox(ex.ToString())
            End Try

            ' From here to the end nothing is inside a Try. A failure ends the routine before the
            ' remaining table calls and the final command.
            tableName = EnvironmentProbe.DecodeText(-353576241)
            AppUtilities.RunConditionalUpdate(tableName)
            ' Edition 6 uses its own statement here, and every other value uses one shared
            ' statement.
            If AppUtilities.OffsetX = 6 Then
                sql = EnvironmentProbe.DecodeText(-353783390)
            Else
                sql = EnvironmentProbe.DecodeText(-353783661)
            End If
            AppUtilities.ExecuteNonQuery(sql)
            tableName = EnvironmentProbe.DecodeText(-353782910)
            AppUtilities.RunConditionalUpdate(tableName)
            sql = EnvironmentProbe.DecodeText(-353782895)
            AppUtilities.ExecuteNonQuery(sql)
            tableName = EnvironmentProbe.DecodeText(-353783021)
            AppUtilities.RunConditionalUpdate(tableName)
            sql = EnvironmentProbe.DecodeText(-353782996)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353783278)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353782337)
            AppUtilities.ExecuteNonQuery(sql)
            tableName = EnvironmentProbe.DecodeText(-353782910)
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.DecodeText(-353783021)
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.DecodeText(-354318560)
            AppUtilities.RunConditionalUpdate(tableName)
            sql = EnvironmentProbe.DecodeText(-353782417)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353782699)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353782779)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353782731)
            AppUtilities.ExecuteNonQuery(sql)
            tableName = EnvironmentProbe.DecodeText(-353576241)
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.DecodeText(-353474345)
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.DecodeText(-353781997)
            AppUtilities.RunConditionalUpdate(tableName)
            tableName = EnvironmentProbe.DecodeText(-353496737)
            AppUtilities.RunConditionalUpdate(tableName)
            If setupMode = 0 Then
                sql = EnvironmentProbe.DecodeText(-353781982)
                AppUtilities.ExecuteNonQuery(sql)
            End If
            sql = EnvironmentProbe.DecodeText(-354251660)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-354251743)
            AppUtilities.ExecuteNonQuery(sql)
            ' FileSizeBytes is reset and read once more before Precision moves to stage 6.
            sql = EnvironmentProbe.DecodeText(-354246488)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.ReadFirstLong(sql, AppUtilities.FileSizeBytes)
            AppUtilities.Precision = 6
            AppUtilities.UpdateStatusDisplay(AppUtilities.Precision)
            ' When TimestampBuffer(11) equals 2, RunDiagnostics runs; any other value runs
            ' ComputeEntropy.
            If AppUtilities.TimestampBuffer(11) = 2 Then
                RunDiagnostics()
            Else
                ComputeEntropy()
            End If
            Cursor.Current = Cursors.Default
            tableName = EnvironmentProbe.DecodeText(-353782044)
            AppUtilities.RunConditionalUpdate(tableName)
            sql = EnvironmentProbe.DecodeText(-353782025)
            AppUtilities.ExecuteNonQuery(sql)
            ' Open forms are closed from the last index down to 1, so a close that removes a form
            ' from OpenForms does not shift the forms still to be checked. Index 0 is never
            ' closed, and forms with either of two fixed names stay open.
            For i = Application.OpenForms.Count - 1 To 1 Step -1
                openForm = Application.OpenForms(i)
                If openForm.Name <> EnvironmentProbe.DecodeText(-353782177) And openForm.Name <> EnvironmentProbe.DecodeText(-353782160) Then
                    openForm.Close()
                End If
            Next
            ' FileInfo.Length reads the size of the file at outputPath and throws if the file does
            ' not exist, which ends the routine here. The size in bytes goes into the statement
            ' between two fixed texts.
            outputFile = New FileInfo(outputPath)
            fileLength = outputFile.Length
            sql = EnvironmentProbe.DecodeText(-353782262)
            AppUtilities.ExecuteNonQuery(sql)
            sql = EnvironmentProbe.DecodeText(-353781312) & fileLength & EnvironmentProbe.DecodeText(-354033111)
            AppUtilities.ExecuteNonQuery(sql)
            AppUtilities.AdvanceProgressBar()
            ' Mode 1 passes four tables per edition to RunConditionalUpdate, and five for edition
            ' 6. Other modes pass only the table that the load outside mode 1 checked for.
            If AppUtilities.TimestampBuffer(5) = 1 Then
                Select Case AppUtilities.OffsetX
                    Case 1
                        tableName = EnvironmentProbe.DecodeText(-354197367)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781251)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781366)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781339)
                        AppUtilities.RunConditionalUpdate(tableName)
                    Case 2
                        tableName = EnvironmentProbe.DecodeText(-354197396)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781326)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781425)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781414)
                        AppUtilities.RunConditionalUpdate(tableName)
                    Case 3
                        tableName = EnvironmentProbe.DecodeText(-354196582)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781385)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781492)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781473)
                        AppUtilities.RunConditionalUpdate(tableName)
                    Case 4
                        tableName = EnvironmentProbe.DecodeText(-354196537)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781452)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781567)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781540)
                        AppUtilities.RunConditionalUpdate(tableName)
                    Case 5
                        tableName = EnvironmentProbe.DecodeText(-354196611)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781527)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781626)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781615)
                        AppUtilities.RunConditionalUpdate(tableName)
                    Case 6
                        tableName = EnvironmentProbe.DecodeText(-354196784)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781586)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781573)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781674)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781653)
                        AppUtilities.RunConditionalUpdate(tableName)
                    Case 8
                        tableName = EnvironmentProbe.DecodeText(-354197188)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781760)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781742)
                        AppUtilities.RunConditionalUpdate(tableName)
                        tableName = EnvironmentProbe.DecodeText(-353781726)
                        AppUtilities.RunConditionalUpdate(tableName)
                End Select
            Else
                tableName = EnvironmentProbe.DecodeText(-354197188)
                AppUtilities.RunConditionalUpdate(tableName)
            End If
            ' This second call to ExecuteCommandWithSuffix is reached only when the build passed
            ' both the row count check and the threshold scan.
            AppUtilities.ExecuteCommandWithSuffix(AppUtilities.DomainName)
        End If
    End Sub

End Module

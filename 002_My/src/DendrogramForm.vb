' Gathers similarity links between items from database queries, picking the data source by
' AppUtilities.LicenseFlags, and then shows one of two charts. When the selection is not locked,
' the links go to the multidendrograms library and are drawn as a dendrogram on GraphPlot, or
' written to a report file when a rebuild asks for an export. When the selection is locked, the
' links become a square matrix, 2-D coordinates are computed from it, and the coordinates are
' bulk-copied into a table. RefreshPlot then reads that table back and draws a labelled scatter on
' MatrixGraph. DendrogramForm_Load always runs first; RebuildButton re-runs it with
' exportRequested set, and ApplyButton builds a result table and closes the form. State is shared
' through AppUtilities globals and through the keepPolarity and exportRequested fields.
Imports Gigasoft.ProEssentials.Enums

Public NotInheritable Class DendrogramForm
    ''' <summary>
    ''' Number of points given to GraphPlot; set to the labelCount passed to BuildDendrogramPlot.
    ''' </summary>
    Private pointCount As Integer
    ''' <summary>
    ''' Set only by RebuildButton_Click. While it is True, BuildDendrogramPlot writes a report file
    ''' instead of drawing, and clears the flag after the write attempt. A cancelled save dialog or
    ''' a clustering error leaves it set.
    ''' </summary>
    Private exportRequested As Boolean = False
    ''' <summary>
    ''' True only when SelectionDialog ends with LastErrorCode 2. It picks the normalised-similarity
    ''' layout branch in Load, suppresses the quadrant colours and picks the title in RefreshPlot,
    ''' and picks the LastError suffix in BuildResultTable.
    ''' </summary>
    Private keepPolarity As Boolean = False
    ''' <summary>
    ''' Created in the keepPolarity branch of Load with StartValue, 2 and EndValue, fed
    ''' normalizedRows, and iterated StepSize times before its coordinates are read.
    ''' </summary>
    Private layoutEngine As ChartOptions
    Private labelNames As String()
    ''' <summary>
    ''' Jagged copy of the row-normalised similarity matrix, one array per item. It is kept after
    ''' Load returns.
    ''' </summary>
    Private normalizedRows As Double()()
    ''' <summary>
    ''' Result of layoutEngine.GetCoordinates: element i holds x at index 0 and y at index 1 for
    ''' item i+1.
    ''' </summary>
    Private layoutPositions As Double()()

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds three parallel link arrays (firstIndices, secondIndices, similarities) that are
    ''' 1-based: links occupy slots 1 to linkCount and slot 0 stays unused. Item numbers inside them
    ''' are also 1-based and match the 1-based itemLabels array. RebuildButton_Click calls this
    ''' handler directly with Nothing for both arguments, so neither argument is read.
    ''' </summary>
    Private Sub DendrogramForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim j As Integer
        Dim linkCount As Long
        Dim similarities() As Double
        Dim itemCount As Long
        Dim itemLabels() As String
        Dim firstIndices() As Long
        Dim secondIndices() As Long
        Dim methodName As String = Nothing
        Dim rowLimit As Integer
        Dim singleMatrix(,) As Single

        Icon = My.Forms.MainWindow.Icon
        PopupButton.Text = AppUtilities.Messages(1478)
        ExportButton.Text = AppUtilities.Messages(907)
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim i As Integer
        Dim distanceMatrix(,) As Double
        Dim dialog As SelectionDialog
        Dim maxItems As Integer
        Dim commandName As String
        Dim itemTotal As Integer
        Dim lastIndex As Integer
        Dim savedRetryCount As Integer

        ' Each case fills itemLabels, itemCount and the link arrays from a different source. Any
        ' other LicenseFlags value leaves linkCount at 0 and the arrays unassigned.
        Select Case AppUtilities.LicenseFlags
            Case 1
                ' Every case starts the same way. It runs RunConditionalUpdate and a command for
                ' the table named by this text, builds a one-column cueTable from a query, and
                ' bulk-copies it into that same table. The queries that follow in the case run
                ' only after this copy.
                commandName = EnvironmentProbe.GetText(-354067798)
                AppUtilities.RunConditionalUpdate(commandName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354216113)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Dim cueTable As DataTable = New DataTable
                cueTable.Columns.Add(EnvironmentProbe.GetText(-354054006))
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354194636)
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, rowLimit)
                Dim retryText As String = Trim(Str(AppUtilities.RetryCount))
                ' Str puts a leading space before non-negative numbers, so the retry count is
                ' trimmed before it is placed between the two fixed query texts.
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353513060) & retryText & EnvironmentProbe.GetText(-353927768)
                Dim sourceTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For row As Integer = 0 To sourceTable.Rows.Count - 1
                    Dim newRow As DataRow = cueTable.NewRow
                    newRow(EnvironmentProbe.GetText(-354054006)) = sourceTable.Rows(row)(0)
                    cueTable.Rows.Add(newRow)
                Next
                AppUtilities.BulkCopyValue(cueTable, EnvironmentProbe.GetText(-354067798))
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354227631)
                Dim valuesTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim rowCount As Long = valuesTable.Rows.Count
                ' Column 0 holds the label and column 1 is not read; the numeric values start at
                ' column 2, hence the count minus 2. Both arrays are 1-based: table row r goes to
                ' index r+1, and table column j goes to value column j-1, so column 2 becomes
                ' value column 1.
                Dim columnCount As Long = valuesTable.Columns.Count - 2
                Dim values(,) As Double
                Dim distances(,) As Double
                ReDim values(CInt(rowCount), CInt(columnCount))
                ReDim distances(CInt(rowCount), CInt(rowCount))
                ReDim itemLabels(CInt(rowCount))
                For row As Integer = 0 To valuesTable.Rows.Count - 1
                    itemLabels(row + 1) = CStr(valuesTable.Rows(row)(0))
                    For j = 2 To valuesTable.Columns.Count - 1
                        values(row + 1, j - 1) = CDbl(valuesTable.Rows(row)(j))
                    Next
                Next
                ' Fills distances, 1-based like values, from rowCount rows of columnCount values
                ' each.
                Statistics.obtain_distance_matrix(rowCount, columnCount, values, distances)
                itemCount = rowCount
                ' Each ordered pair of items gives at most one link, so rowCount squared bounds
                ' the link count. The arrays get one extra slot for the unused index 0.
                Dim pairCount As Long = rowCount * rowCount
                ReDim firstIndices(CInt(pairCount))
                ReDim secondIndices(CInt(pairCount))
                ReDim similarities(CInt(pairCount))
                For rowIndex As Long = 1 To rowCount
                    For j = 1 To CInt(rowCount)
                        ' Only positive distances become links, so the zero diagonal and any
                        ' identical rows are skipped. Both (i, j) and (j, i) are kept as separate
                        ' links.
                        If distances(CInt(rowIndex), j) > 0 Then
                            linkCount = linkCount + 1
                            firstIndices(CInt(linkCount)) = rowIndex
                            secondIndices(CInt(linkCount)) = j
                            ' 1 / (1 + d) maps any positive distance into (0, 1), with closer
                            ' items scoring higher: d = 3 gives 0.25, and d = 0.5 gives 0.6667
                            ' after rounding to four places.
                            similarities(CInt(linkCount)) = 1 / (1 + distances(CInt(rowIndex), j))
                            similarities(CInt(linkCount)) = Math.Round(similarities(CInt(linkCount)), 4)
                        End If
                    Next
                Next

            Case 2
                commandName = EnvironmentProbe.GetText(-354067798)
                AppUtilities.RunConditionalUpdate(commandName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354216113)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Dim cueTable As DataTable = New DataTable
                cueTable.Columns.Add(EnvironmentProbe.GetText(-354054006))
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354105706)
                Dim sourceTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For row As Integer = 0 To sourceTable.Rows.Count - 1
                    Dim newRow As DataRow = cueTable.NewRow
                    newRow(EnvironmentProbe.GetText(-354054006)) = sourceTable.Rows(row)(0)
                    cueTable.Rows.Add(newRow)
                Next
                AppUtilities.BulkCopyValue(cueTable, EnvironmentProbe.GetText(-354067798))
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353513258)
                ' Each row holds the label in column 1 and a row of similarities from column 2
                ' onward. Column j stands for item j - 1.
                Dim pairTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                itemCount = pairTable.Rows.Count
                Dim pairCount As Long = itemCount * itemCount
                ReDim firstIndices(CInt(pairCount))
                ReDim secondIndices(CInt(pairCount))
                ReDim similarities(CInt(pairCount))
                ReDim itemLabels(CInt(itemCount))
                For row As Integer = 0 To pairTable.Rows.Count - 1
                    itemLabels(row + 1) = CStr(pairTable.Rows(row)(1))
                    For j = 2 To pairTable.Columns.Count - 1
                        ' Null cells are skipped and values of zero or below are dropped. The
                        ' stored value is not rounded, unlike in the other cases. Example: row 0
                        ' with 0.35 in column 4 gives the link (1, 3, 0.35).
                        If IsDBNull(pairTable.Rows(row)(j)) Then
                            Continue For
                        End If
                        If pairTable.Rows(row)(j) > 0 Then
                            linkCount = linkCount + 1
                            firstIndices(CInt(linkCount)) = row + 1
                            secondIndices(CInt(linkCount)) = j - 1
                            similarities(CInt(linkCount)) = CDbl(pairTable.Rows(row)(j))
                        End If
                    Next
                Next

            Case 3
                ' Case 3 reads the concept list first and feeds it into cueTable itself, then
                ' reads the labels and a table of ready-made links.
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354232461)
                Dim conceptTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                commandName = EnvironmentProbe.GetText(-354067798)
                AppUtilities.RunConditionalUpdate(commandName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354216113)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Dim cueTable As DataTable = New DataTable
                cueTable.Columns.Add(EnvironmentProbe.GetText(-354054006))
                For row As Integer = 0 To conceptTable.Rows.Count - 1
                    Dim newRow As DataRow = cueTable.NewRow
                    newRow(EnvironmentProbe.GetText(-354054006)) = conceptTable.Rows(row)(0)
                    cueTable.Rows.Add(newRow)
                Next
                AppUtilities.BulkCopyValue(cueTable, EnvironmentProbe.GetText(-354067798))
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354232620)
                Dim labelTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                itemCount = labelTable.Rows.Count
                Dim pairCount As Long = itemCount * itemCount
                ReDim firstIndices(CInt(pairCount))
                ReDim secondIndices(CInt(pairCount))
                ReDim similarities(CInt(pairCount))
                ReDim itemLabels(CInt(itemCount))
                For row As Integer = 0 To labelTable.Rows.Count - 1
                    itemLabels(row + 1) = CStr(labelTable.Rows(row)(0))
                Next
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354232702)
                Dim linkTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                linkCount = 0
                For row As Integer = 0 To linkTable.Rows.Count - 1
                    linkCount = linkCount + 1
                    ' Columns 1 and 3 hold the two item numbers and column 4 the similarity. Every
                    ' row becomes a link, with no filter on sign or zero. The indices are stored
                    ' as read, so they must already be 1-based item numbers in the same order as
                    ' labelTable.
                    firstIndices(CInt(linkCount)) = CLng(linkTable.Rows(row)(1))
                    secondIndices(CInt(linkCount)) = CLng(linkTable.Rows(row)(3))
                    similarities(CInt(linkCount)) = CDbl(linkTable.Rows(row)(4))
                    similarities(CInt(linkCount)) = Math.Round(similarities(CInt(linkCount)), 4)
                Next
                linkCount = linkCount

            Case 4
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                commandName = EnvironmentProbe.GetText(-354067798)
                AppUtilities.RunConditionalUpdate(commandName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354216113)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Dim cueTable As DataTable = New DataTable
                cueTable.Columns.Add(EnvironmentProbe.GetText(-354054006))
                Dim levelText As String = Trim(Str(AppUtilities.RetryCount))
                ' The cue query depends on the level. Level 5 uses a fixed query, run after an
                ' extra update and command when LastErrorCode is 341. Other levels build the query
                ' around levelText and choose one of two middle texts by IsDirty.
                If AppUtilities.LevelIndex = 5 Then
                    Dim labelText As String = Trim(AppUtilities.Labels(19))
                    If AppUtilities.LastErrorCode = 341 Then
                        commandName = EnvironmentProbe.GetText(-354041672)
                        AppUtilities.RunConditionalUpdate(commandName)
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-353513374) & labelText & EnvironmentProbe.GetText(-353512490)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-353512460)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-353512460)
                    End If
                Else
                    If Not AppUtilities.IsDirty Then
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354374837) & Trim(levelText) & EnvironmentProbe.GetText(-353512523) & Trim(levelText) & EnvironmentProbe.GetText(-354216373) & Trim(levelText) & EnvironmentProbe.GetText(-354384416)
                    Else
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-354374837) & Trim(levelText) & EnvironmentProbe.GetText(-353512735) & Trim(levelText) & EnvironmentProbe.GetText(-354216373) & Trim(levelText) & EnvironmentProbe.GetText(-354384416)
                    End If
                End If
                Dim sourceTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For row As Integer = 0 To sourceTable.Rows.Count - 1
                    Dim newRow As DataRow = cueTable.NewRow
                    newRow(EnvironmentProbe.GetText(-354054006)) = sourceTable.Rows(row)(0)
                    cueTable.Rows.Add(newRow)
                Next
                AppUtilities.BulkCopyValue(cueTable, EnvironmentProbe.GetText(-354067798))
                ' At level 5 a command runs first if ColumnExists reports the column missing. The
                ' concept query then differs between level 5 and the other levels.
                If AppUtilities.LevelIndex = 5 Then
                    If Not AppUtilities.ColumnExists(EnvironmentProbe.GetText(-354070435), EnvironmentProbe.GetText(-354004164)) Then
                        AppUtilities.CommandText = EnvironmentProbe.GetText(-353512916)
                        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    End If
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353511974)
                Else
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-354215438) & Trim(levelText) & EnvironmentProbe.GetText(-353512145)
                End If
                Dim conceptTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                Dim conceptCount As Integer = conceptTable.Rows.Count
                itemCount = conceptCount
                ReDim itemLabels(conceptCount)
                For row As Integer = 0 To conceptTable.Rows.Count - 1
                    itemLabels(row + 1) = CStr(conceptTable.Rows(row)(0))
                Next
                commandName = EnvironmentProbe.GetText(-354133517)
                ' The correlation table is built only when it does not exist yet.
                ' LoadCorrelationMatrix then fills correlations, which has indices 0 to
                ' conceptCount, and only indices 1 to conceptCount are read below.
                If Not AppUtilities.TableExists(commandName) Then
                    Statistics.BuildCorrelationTable()
                End If
                Dim correlations(,) As Double
                ReDim correlations(conceptCount, conceptCount)
                Statistics.LoadCorrelationMatrix(correlations, singleMatrix)
                conceptCount = conceptCount
                linkCount = 0
                Dim pairCount As Integer = conceptCount * conceptCount
                ReDim firstIndices(pairCount)
                ReDim secondIndices(pairCount)
                ReDim similarities(pairCount)
                For rowIndex As Integer = 1 To conceptCount
                    For j = 1 To conceptCount
                        ' Only positive correlations become links; zero and negative correlations
                        ' are dropped. The diagonal is not skipped, so a positive self-correlation
                        ' also becomes a link.
                        If correlations(rowIndex, j) > 0 Then
                            linkCount = linkCount + 1
                            firstIndices(CInt(linkCount)) = rowIndex
                            secondIndices(CInt(linkCount)) = j
                            similarities(CInt(linkCount)) = correlations(rowIndex, j)
                            similarities(CInt(linkCount)) = Math.Round(similarities(CInt(linkCount)), 4)
                        End If
                    Next
                Next
        End Select

        ' The title starts as Messages(350), or a fixed text when the selection is locked. The
        ' retry count is appended when it is above zero.
        If Not AppUtilities.IsSelectionLocked Then
            Text = AppUtilities.Messages(350)
        Else
            Text = EnvironmentProbe.GetText(-353512361)
        End If
        If AppUtilities.RetryCount > 0 Then
            Text = Text & EnvironmentProbe.GetText(-353512347) & Str(AppUtilities.RetryCount) & EnvironmentProbe.GetText(-354041183)
        End If
        ' RetryCount is written back from this copy after the dialog closes, so later steps see
        ' the value it had here.
        savedRetryCount = AppUtilities.RetryCount

        ' An unlocked selection gets the dendrogram. A locked one gets the 2-D map, built in one
        ' of two ways chosen by keepPolarity.
        If Not AppUtilities.IsSelectionLocked Then
            BuildDendrogramPlot(linkCount, firstIndices, secondIndices, similarities, itemLabels, itemCount)
        Else
            ' The dialog is shown only to a logged-in user, and its outcome is read from
            ' LastErrorCode. Code 3 closes this form and pictures_browser and leaves; code 2
            ' selects the keepPolarity branch and replaces the title; anything else, or no login,
            ' selects the distance branch.
            If AppUtilities.IsLoggedIn Then
                dialog = New SelectionDialog
                dialog.Text = EnvironmentProbe.GetText(-354100017)
                dialog.HeadingLabel.Text = AppUtilities.Messages(911)
                dialog.HeadingLabel.Visible = True
                dialog.SubheadingLabel.Text = EnvironmentProbe.GetText(-353512333)
                dialog.SubheadingLabel.Visible = True
                dialog.DetailLabel.Text = EnvironmentProbe.GetText(-353512425)
                dialog.DetailLabel.Visible = True
                dialog.DismissButton.Text = EnvironmentProbe.GetText(-354284862)
                dialog.ApplyButton.Text = EnvironmentProbe.GetText(-354064841)
                dialog.ExtraButton.Text = AppUtilities.Messages(1255)
                dialog.DismissButton.Visible = True
                dialog.ApplyButton.Visible = True
                dialog.ExtraButton.Visible = True
                dialog.HelpIcon.Visible = True
                dialog.MarkerBox.Visible = False
                dialog.ShowDialog(Me)
                AppUtilities.TimeSourceName = EnvironmentProbe.GetText(-354317670)
                AppUtilities.RetryCount = savedRetryCount
                If AppUtilities.LastErrorCode = 3 Then
                    commandName = EnvironmentProbe.GetText(-354067798)
                    AppUtilities.RunConditionalUpdate(commandName)
                    My.Forms.pictures_browser.Close()
                    Close()
                    Exit Sub
                End If
                If AppUtilities.LastErrorCode = 2 Then
                    keepPolarity = True
                    Text = EnvironmentProbe.GetText(-354064841)
                Else
                    keepPolarity = False
                End If
            Else
                keepPolarity = False
            End If

            ' FileSizeBytes is used here to hold a row count: CountRows stores the query's row
            ' count in it, and itemTotal and lastIndex derive from it. Example: 12 rows gives
            ' lastIndex 11 and a 12 by 12 matrix indexed from 0.
            AppUtilities.CommandText = EnvironmentProbe.GetText(-353511479)
            AppUtilities.FileSizeBytes = 0
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            itemTotal = CInt(AppUtilities.FileSizeBytes)
            i = 0
            lastIndex = CInt(AppUtilities.FileSizeBytes - 1)
            ReDim distanceMatrix(lastIndex, lastIndex)
            linkCount = 0
            ' The diagonal is 0. In the distance branch every other cell starts at 1000, the
            ' largest distance, so item pairs without a link end up as far apart as possible. The
            ' keepPolarity branch re-creates the matrix later, so there this fill has no effect.
            For i = 0 To lastIndex
                For j = 0 To lastIndex
                    If i = j Then
                        distanceMatrix(i, j) = 0
                    Else
                        If Not keepPolarity Then
                            distanceMatrix(i, j) = 1000
                        End If
                    End If
                Next
            Next
            linkCount = 0
            ' linkCount is recounted from slot 1, stopping at the first slot whose first index is
            ' not positive. Every case fills slots 1 to n without gaps, so this matches the number
            ' filled as long as no stored first index is zero or negative.
            For i = 1 To similarities.Length - 1
                If firstIndices(i) > 0 Then
                    linkCount = linkCount + 1
                Else
                    Exit For
                End If
            Next

            If Not keepPolarity Then
                For i = 1 To CInt(linkCount)
                    ' Distance is (1 - similarity) * 1000: similarity 0.25 gives 750, similarity 1
                    ' gives 0, and unlinked pairs stay at 1000. Link (3, 5) lands in cell (2, 4)
                    ' because the links are 1-based and the matrix is 0-based. Only that direction
                    ' is written; cell (4, 2) keeps its own link or 1000.
                    distanceMatrix(CInt(firstIndices(i) - 1), CInt(secondIndices(i) - 1)) = (1 - similarities(i)) * 1000
                Next
                AppUtilities.FileSizeBytes = 0
                ' SammonBis takes a jagged Double()() array, so each matrix row is copied into its
                ' own array.
                Dim matrixRows As New List(Of Double())
                For i = 0 To distanceMatrix.GetLength(0) - 1
                    Dim row As Double() = New Double(distanceMatrix.GetLength(0) - 1) {}
                    For k As Integer = 0 To distanceMatrix.GetLength(0) - 1
                        row(k) = distanceMatrix(i, k)
                    Next
                    matrixRows.Add(row)
                Next
                Dim sammonInput()() As Double = matrixRows.ToArray()
                ' Rnd with a negative argument followed by Randomize(0) resets the VB random
                ' generator to a fixed starting point, so any Rnd values drawn afterwards repeat
                ' from run to run.
                Rnd(-1)
                Randomize(0)
                ' SammonBis is built from the matrix with the arguments 2 and 1000, and execute
                ' runs it. getGaussianDataRice then gives one row per item, with x at index 0 and
                ' y at index 1.
                Dim sammon As New GalleFen.SammonBis(sammonInput, 2, 1000)
                sammon.execute()
                AppUtilities.Threshold = AppUtilities.Threshold * 10
                ' Only rows 1 and 2 of coordinates are used, for x and y; row 0 stays empty.
                Dim coordinates(2, lastIndex) As Double
                Dim xValues(lastIndex) As Double
                Dim yValues(lastIndex) As Double
                For i = 0 To lastIndex
                    xValues(i) = sammon.getGaussianDataRice()(i)(0)
                    yValues(i) = sammon.getGaussianDataRice()(i)(1)
                Next
                ' Subtracting the means centres the layout on the origin, which is the point the
                ' quadrant colours in RefreshPlot test against. Example: x values 2, 4 and 9 have
                ' mean 5 and become -3, -1 and 4. The means are rounded to Single first.
                Dim xMean As Single = CSng(Statistics.average_function(xValues))
                Dim yMean As Single = CSng(Statistics.average_function(yValues))
                i = 0
                For i = 0 To lastIndex
                    coordinates(1, i) = xValues(i) - xMean
                    coordinates(2, i) = yValues(i) - yMean
                Next
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353511514)
                Dim cueList As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                ' cueNames is 0-based, unlike itemLabels. The write loop below takes item i's name
                ' from cueNames(i), so this query must return at least itemTotal rows, in the same
                ' order as the matrix rows.
                Dim cueNames(cueList.Rows.Count) As String
                For i = 0 To cueList.Rows.Count - 1
                    cueNames(i) = CStr(cueList.Rows(i)(0))
                Next
                ' The target table is prepared and then filled by bulk copy. FormClosed passes
                ' this same table name to RunConditionalUpdate.
                commandName = EnvironmentProbe.GetText(-353511586)
                AppUtilities.RunConditionalUpdate(commandName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353511564)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Dim coordinatesTable As DataTable = New DataTable
                coordinatesTable.Columns.Add(EnvironmentProbe.GetText(-354028207))
                coordinatesTable.Columns.Add(EnvironmentProbe.GetText(-354029726))
                coordinatesTable.Columns.Add(EnvironmentProbe.GetText(-354051408))
                coordinatesTable.Columns.Add(EnvironmentProbe.GetText(-354051515))
                i = 0
                ' Writes one row per item: a fixed text, the upper-cased cue name, then x and y
                ' divided by 1000 to undo the distance scale of 1000. Example: a centred x of 750
                ' is stored as 0.75.
                Do While i < itemTotal
                    Dim newRow As DataRow = coordinatesTable.NewRow
                    newRow(EnvironmentProbe.GetText(-354028207)) = EnvironmentProbe.GetText(-354027036)
                    newRow(EnvironmentProbe.GetText(-354029726)) = UCase(cueNames(i))
                    newRow(EnvironmentProbe.GetText(-354051408)) = coordinates(1, i) / 1000
                    newRow(EnvironmentProbe.GetText(-354051515)) = coordinates(2, i) / 1000
                    coordinatesTable.Rows.Add(newRow)
                    i = i + 1
                Loop
                AppUtilities.BulkCopyValue(coordinatesTable, EnvironmentProbe.GetText(-353511586))
                AppUtilities.GreenValue = 1
                AppUtilities.BlueValue = 1
                ' Showing ApplyButton lets the user turn the plotted points into a result table.
                ' RefreshPlot reads the points back with its own query and draws MatrixGraph.
                ApplyButton.Visible = True
                AppUtilities.RetryCount = AppUtilities.RetryCount
                RefreshPlot()
                AppUtilities.RetryCount = AppUtilities.RetryCount
            Else
                ' These fixed values go to the ChartOptions constructor, StartValue first and
                ' EndValue last with 2 between them. StepSize sets the number of Iterate calls,
                ' 500.
                AppUtilities.StartValue = 10
                AppUtilities.EndValue = 10
                AppUtilities.StepSize = 500
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                ' maxItems starts at itemTotal, may be replaced by the scalar query, and is then
                ' clamped to the smaller of the two. Example: a query result of 40 with 25 items
                ' gives 25; a result of 10 gives 10.
                maxItems = itemTotal
                AppUtilities.CommandText = EnvironmentProbe.GetText(-354194636)
                AppUtilities.TryExecuteScalarInt(AppUtilities.CommandText, maxItems)
                If maxItems < itemTotal Then
                    maxItems = maxItems
                Else
                    maxItems = itemTotal
                End If
                Dim upperIndex As Integer = maxItems - 1
                ReDim distanceMatrix(upperIndex, upperIndex)
                Dim rowSums() As Double
                ReDim rowSums(upperIndex)
                ReDim rowSums(maxItems)
                ' Link indices are 1-based item numbers and the matrix is 0-based, so links to
                ' items above maxItems are skipped.
                For i = 1 To CInt(linkCount)
                    If firstIndices(i) <= maxItems And secondIndices(i) <= maxItems Then
                        ' In this branch the matrix holds similarities, not distances, so a larger
                        ' value means a closer pair.
                        distanceMatrix(CInt(firstIndices(i) - 1), CInt(secondIndices(i) - 1)) = similarities(i)
                    End If
                Next
                ' Only the first maxItems rows and columns are mirrored and normalised. Links to
                ' items above maxItems were skipped in the loop above.
                For i = 0 To maxItems - 1
                    ' Sweeping rows in order and copying (i, j) to (j, i) makes the upper triangle
                    ' win. A value present only below the diagonal is replaced by its upper
                    ' counterpart, or by 0 if there is none. rowSums(i) ends as the sum of squares
                    ' of the final symmetric row, diagonal included.
                    For j = 0 To maxItems - 1
                        distanceMatrix(j, i) = distanceMatrix(i, j)
                        rowSums(i) = rowSums(i) + distanceMatrix(i, j) ^ 2
                    Next
                Next
                ' Each positive off-diagonal entry is divided by its row's length, the square root
                ' of rowSums(i). Example: a row holding 3 and 4 becomes 0.6 and 0.8. This changes
                ' (i, j) but not (j, i), so the result is generally not symmetric. A row of zeros
                ' has no positive entry and is never divided.
                For i = 0 To maxItems - 1
                    For j = 0 To maxItems - 1
                        If Not (i = j) Then
                            If distanceMatrix(i, j) > 0 Then
                                distanceMatrix(i, j) = distanceMatrix(i, j) / Math.Sqrt(rowSums(i))
                            End If
                        End If
                    Next
                Next
                Dim matrixRows As New List(Of Double())
                For i = 0 To distanceMatrix.GetLength(0) - 1
                    Dim row As Double() = New Double(distanceMatrix.GetLength(0) - 1) {}
                    For k As Integer = 0 To distanceMatrix.GetLength(0) - 1
                        row(k) = distanceMatrix(i, k)
                    Next
                    matrixRows.Add(row)
                Next
                ReDim normalizedRows(matrixRows.Count - 1)
                For i = 0 To matrixRows.Count - 1
                    normalizedRows(i) = matrixRows(i)
                Next
                ' The engine must get LoadDistances before any Iterate, and GetCoordinates is read
                ' only after all StepSize iterations.
                layoutEngine = New ChartOptions(AppUtilities.StartValue, 2, AppUtilities.EndValue)
                layoutEngine.LoadDistances(normalizedRows)
                For i = 0 To AppUtilities.StepSize - 1
                    layoutEngine.Iterate()
                Next
                layoutPositions = layoutEngine.GetCoordinates()
                ' Each coordinate's Str text is compared with one fixed text, and any match stops
                ' the whole branch. Once a match is found the y values are no longer tested, but
                ' the outcome is the same. On a match the user gets a message, IsStopped and
                ' keepPolarity are reset, the cue table is updated, and the form closes without
                ' writing positions.
                Dim hasInvalidValue As Boolean = False
                Dim valueText As String
                For i = 0 To layoutPositions.Length - 1
                    valueText = Nothing
                    valueText = Trim(Str(layoutPositions(i)(0)))
                    If valueText = EnvironmentProbe.GetText(-354051328) Then
                        hasInvalidValue = True
                    End If
                    If Not hasInvalidValue Then
                        valueText = Trim(Str(layoutPositions(i)(1)))
                        If valueText = EnvironmentProbe.GetText(-354051328) Then
                            hasInvalidValue = True
                        End If
                    End If
                Next
                If hasInvalidValue Then
                    MsgBox(EnvironmentProbe.GetText(-354051318))
                    AppUtilities.IsStopped = False
                    keepPolarity = False
                    commandName = EnvironmentProbe.GetText(-354067798)
                    AppUtilities.RunConditionalUpdate(commandName)
                    Close()
                    Exit Sub
                End If
                commandName = EnvironmentProbe.GetText(-353511586)
                AppUtilities.RunConditionalUpdate(commandName)
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353511564)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Dim positionsTable As DataTable = New DataTable
                positionsTable.Columns.Add(EnvironmentProbe.GetText(-354028207))
                positionsTable.Columns.Add(EnvironmentProbe.GetText(-354029726))
                positionsTable.Columns.Add(EnvironmentProbe.GetText(-354051408))
                positionsTable.Columns.Add(EnvironmentProbe.GetText(-354051515))
                ' Labels are reloaded when the 1-based label array has no entry for the last
                ' position to write.
                If maxItems >= itemLabels.Length Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353511717)
                    Dim labelTable As DataTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    Dim labelCount As Integer = labelTable.Rows.Count
                    ReDim itemLabels(labelCount)
                    For i = 0 To labelTable.Rows.Count - 1
                        itemLabels(i + 1) = CStr(labelTable.Rows(i)(0))
                    Next
                End If
                ' Positions are written as GetCoordinates returned them, without the division by
                ' 1000 used in the distance branch. Position i is paired with the 1-based label i
                ' + 1.
                i = 0
                Do While i < maxItems
                    Dim newRow As DataRow = positionsTable.NewRow
                    newRow(EnvironmentProbe.GetText(-354028207)) = EnvironmentProbe.GetText(-354027036)
                    newRow(EnvironmentProbe.GetText(-354029726)) = itemLabels(i + 1)
                    newRow(EnvironmentProbe.GetText(-354051408)) = layoutPositions(i)(0)
                    newRow(EnvironmentProbe.GetText(-354051515)) = layoutPositions(i)(1)
                    positionsTable.Rows.Add(newRow)
                    i = i + 1
                Loop
                AppUtilities.BulkCopyValue(positionsTable, EnvironmentProbe.GetText(-353511586))
                AppUtilities.GreenValue = 1
                AppUtilities.BlueValue = 1
                ApplyButton.Visible = True
                AppUtilities.RetryCount = AppUtilities.RetryCount
                RefreshPlot()
            End If
        End If

        ' FileTypeCode picks one of four method texts; any other value leaves methodName as
        ' Nothing.
        Select Case AppUtilities.FileTypeCode
            Case 1
                methodName = EnvironmentProbe.GetText(-353511776)
            Case 2
                methodName = EnvironmentProbe.GetText(-353511830)
            Case 3
                methodName = EnvironmentProbe.GetText(-353510962)
            Case 4
                methodName = EnvironmentProbe.GetText(-353511014)
        End Select
        ' The method name is appended only for unlocked runs with more than 30 items. Otherwise
        ' Messages(1478), which is also PopupButton's caption, is appended.
        If Not AppUtilities.IsSelectionLocked Then
            If itemCount > 30 Then
                Text = Text & EnvironmentProbe.GetText(-354052025) & methodName
            Else
                Text = Text & EnvironmentProbe.GetText(-354052025) & AppUtilities.Messages(1478)
            End If
        Else
            Text = Text & EnvironmentProbe.GetText(-354052025) & AppUtilities.Messages(1478)
        End If
        ' This runs on every path that reaches the end of Load. Both early exits above make the
        ' same call before closing.
        commandName = EnvironmentProbe.GetText(-354067798)
        AppUtilities.RunConditionalUpdate(commandName)
    End Sub

    Private Sub DendrogramForm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The plot spans the form's width, starts 80 pixels from the top, and is 100 pixels
        ' shorter than the form: a form 700 high gives a plot 600 high.
        GraphPlot.Width = Width
        GraphPlot.Top = 80
        GraphPlot.Height = Height - 100
    End Sub

    Private Sub DendrogramForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing Labels(7) makes the next RefreshPlot start in the prefixed-label mode rather
        ' than the sized-label mode. The coordinates table named here is the one Load filled.
        AppUtilities.Labels(7) = String.Empty
        AppUtilities.IsEnabled = False
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.GetText(-353511586))
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Converts the 1-based link arrays into 0-based proximity records and runs the
    ''' multidendrograms library between adainit and adafinal. It then either writes an export
    ''' report, when exportRequested is set, or draws the tree on GraphPlot. labels must have
    ''' entries up to labelCount and up to the largest item number in the links. None of the ByRef
    ''' parameters is assigned.
    ''' </summary>
    Public Sub BuildDendrogramPlot(ByRef linkTotal As Long, ByRef firstIndices() As Long, ByRef secondIndices() As Long, ByRef similarities() As Double, ByRef labels() As String, ByRef labelCount As Integer)
        RebuildButton.Visible = True
        ' The save-cancel, clustering-error, export and drawing paths all call adafinal to close
        ' this adainit.
        ada_multidendrograms_pkg.adainit()
        Dim report As String = Nothing
        Dim annotationIndex As Integer
        Dim plotRecords() As multidendrograms.dendrogram_plot_record
        Dim proximities() As multidendrograms.proximity_record
        Dim maxIndex As Integer
        Dim saveDialog As SaveFileDialog
        Dim recordCount As Long
        Dim lineCount, leafCount As Integer
        Dim maxHeight As Single
        Dim methodCode As Integer
        Dim leafHeights1() As Double
        Dim leafPositions() As Single
        Dim nodes() As multidendrograms.dendrogram_node_record
        Dim labelIndex As Integer
        Dim proximityCount As Integer = CInt(linkTotal)
        ' Filled from index 1 in the order leaves appear in the plot records, not in item order.
        Dim leafLabels(labelCount) As String
        maxIndex = 0
        ReDim proximities(proximityCount - 1)
        Dim similarityType, precision As Integer
        Dim weight As Double
        Dim leafHeights2() As Double
        Dim linePositions1(), linePositions2() As Single
        Dim lineHeights1(), lineHeights2() As Double
        Dim upperLabels() As String
        Dim fileExtension, footerText As String
        Dim nodeLabels() As String
        Dim nodeFlags() As Integer
        Dim table As ItemTable
        Dim itemIndex As Integer

        ' Link k + 1 becomes proximity k. maxIndex tracks the largest item number on either side
        ' and is passed to the library as the item count. Example: links (1, 2) and (2, 5) give
        ' maxIndex 5, so an item never named in any link is not clustered.
        For k As Integer = 0 To proximityCount - 1
            proximities(k) = New multidendrograms.proximity_record()
            proximities(k).index1 = CInt(firstIndices(k + 1))
            proximities(k).index2 = CInt(secondIndices(k + 1))
            proximities(k).value = similarities(k + 1)
            If proximities(k).index1 > maxIndex Then
                maxIndex = proximities(k).index1
            End If
            If proximities(k).index2 > maxIndex Then
                maxIndex = proximities(k).index2
            End If
        Next
        ' methodCode is 2 unless LicenseFlags is 3 or 4, in which case it is 7. similarityType 2,
        ' precision 8 and weight 0 go unchanged to both library calls, and methodCode also chooses
        ' the title suffix.
        similarityType = 2
        If AppUtilities.LicenseFlags = 2 Then
            methodCode = 2
        Else
            methodCode = 2
        End If
        If AppUtilities.LicenseFlags = 3 Then
            methodCode = 7
        End If
        If AppUtilities.LicenseFlags = 4 Then
            methodCode = 7
        End If
        If methodCode = 2 Then
            Text = Text & EnvironmentProbe.GetText(-353511168)
        Else
            Text = Text & EnvironmentProbe.GetText(-353511142)
        End If
        precision = 8
        weight = 0

        If exportRequested Then
            ' The report opens with fixed texts, then a style text from Resources2 between
            ' separators, then the CommonApplicationData folder with a fixed suffix.
            Dim dataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.GetText(-353899561)
            report = EnvironmentProbe.GetText(-354140919)
            report &= EnvironmentProbe.GetText(-353899531)
            report &= EnvironmentProbe.GetText(-354140889)
            report &= EnvironmentProbe.GetText(-353899644)
            report &= EnvironmentProbe.GetText(-353899624)
            report &= EnvironmentProbe.GetText(-353899598)
            report &= EnvironmentProbe.GetText(-353899954)
            report &= EnvironmentProbe.GetText(-353900029)
            report &= EnvironmentProbe.GetText(-353900014)
            report &= EnvironmentProbe.GetText(-353899974)
            Dim styleText As String = Resources2.ResourceString44
            report = report & EnvironmentProbe.GetText(-354026867) & styleText & EnvironmentProbe.GetText(-354026867)
            report = report & EnvironmentProbe.GetText(-354140986) & dataFolder & EnvironmentProbe.GetText(-354140964)
            report &= EnvironmentProbe.GetText(-353899036)
            report &= EnvironmentProbe.GetText(-353899101)
            report &= EnvironmentProbe.GetText(-353899076)
            ' The suggested file name is the upper-cased DomainName, a fixed text and the
            ' extension. The filter ends with the same extension, and the dialog opens in
            ' DataFolderPath.
            saveDialog = New SaveFileDialog
            fileExtension = EnvironmentProbe.GetText(-354110465)
            Dim suggestedName As String = UCase(AppUtilities.DomainName) & EnvironmentProbe.GetText(-353900502) & fileExtension
            saveDialog.FileName = suggestedName
            saveDialog.Filter = EnvironmentProbe.GetText(-353899580) & fileExtension
            saveDialog.Title = EnvironmentProbe.GetText(-354143321)
            saveDialog.InitialDirectory = AppUtilities.DataFolderPath
            ' A cancelled dialog or a blank name restores the cursor, closes the library and
            ' leaves without writing anything.
            If Not (saveDialog.ShowDialog() = DialogResult.OK) Or saveDialog.FileName = String.Empty Then
                Windows.Forms.Cursor.Current = Cursors.Default
                ada_multidendrograms_pkg.adafinal()
                Exit Sub
            End If
            Try
                ' Node labels and flags run from 1 to maxIndex; every flag is 0 and each label
                ' comes from labels(n).
                ReDim nodeLabels(maxIndex)
                ReDim nodeFlags(maxIndex)
                Dim nodeTotal As Integer = maxIndex
                For n As Integer = 1 To maxIndex
                    nodeFlags(n) = 0
                    nodeLabels(n) = labels(n)
                Next
                ' hierarchical_clustering returns node records. Each node's id and parent id are
                ' passed to table.Select in the order returned.
                nodes = multidendrograms_pkg.hierarchical_clustering(proximities, proximities.Length, maxIndex, similarityType, methodCode, precision, weight)
                ' LicenseFlags is set to 0 here and to 3 after the table is saved. If clustering
                ' throws, it is left as it was and the export stops.
                AppUtilities.LicenseFlags = 0
                table = New ItemTable(nodeTotal, nodeLabels, nodeFlags)
                For n As Integer = 0 To nodes.Length - 1
                    table.Select(nodes(n).node_id, nodes(n).parent_id)
                Next
                ' ExportBuffer is emptied before Save, and the report later appends whatever it
                ' holds at that point. The temporary file is named from NetworkTimeText plus a
                ' fixed text and is deleted both before and after Save.
                AppUtilities.ExportBuffer = String.Empty
                Dim tempFile As String = AppUtilities.NetworkTimeText & EnvironmentProbe.GetText(-354098990)
                AppUtilities.DeleteFileIfExists(tempFile)
                table.Save(tempFile)
                AppUtilities.LicenseFlags = 3
                AppUtilities.DeleteFileIfExists(tempFile)
            Catch ex As hierarchical_clustering_error
                Console.WriteLine(EnvironmentProbe.GetText(-353899395) & ex.ToString())
                ada_multidendrograms_pkg.adafinal()
                Windows.Forms.Cursor.Current = Cursors.Default
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
            ' The library is finalised and initialised again so the rest of the export runs inside
            ' a fresh adainit / adafinal pair.
            ada_multidendrograms_pkg.adafinal()
            ada_multidendrograms_pkg.adainit()
            ' The buffer is appended and then cleared, and the Resources2 footer follows after a
            ' separator.
            report &= AppUtilities.ExportBuffer
            AppUtilities.ExportBuffer = String.Empty
            footerText = String.Empty
            footerText = Resources2.ResourceString19
            report = report & EnvironmentProbe.GetText(-354026867) & footerText
            Try
                Dim targetFile As String = saveDialog.FileName
                ' Deleting the target first makes the StreamWriter, although opened in append
                ' mode, start a new file rather than add to an old report. Process.Start then
                ' opens the file with its associated program.
                AppUtilities.DeleteFileIfExists(targetFile)
                Using writer As New IO.StreamWriter(saveDialog.FileName, True)
                    writer.WriteLine(report)
                    writer.Close()
                    Windows.Forms.Cursor.Current = Cursors.Default
                    Process.Start(saveDialog.FileName)
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            ' The flag is cleared even when writing failed, because the catch above only shows the
            ' message and execution continues here.
            exportRequested = False
            Close()
            ada_multidendrograms_pkg.adafinal()
            Exit Sub
        End If

        ' The plot records come in two kinds. Kind 1 is a line segment with two positions and two
        ' heights; kind 2 is a leaf with one position and two heights; other kinds are ignored.
        ' Each array is sized recordCount + 1 and filled from slot 1, so neither count can exceed
        ' the number of records.
        plotRecords = multidendrograms_pkg.hierarchical_clustering_plot(proximities, proximities.Length, maxIndex, similarityType, methodCode, precision, weight)
        recordCount = plotRecords.Length
        lineCount = 0
        leafCount = 0
        ReDim leafPositions(CInt(recordCount))
        ReDim leafHeights1(CInt(recordCount))
        ReDim leafHeights2(CInt(recordCount))
        ReDim linePositions1(CInt(recordCount))
        ReDim linePositions2(CInt(recordCount))
        ReDim lineHeights1(CInt(recordCount))
        ReDim lineHeights2(CInt(recordCount))
        Try
            labelIndex = 0
            For m As Integer = 0 To plotRecords.Length - 1
                If plotRecords(m).kind = 1 Then
                    lineCount = lineCount + 1
                    linePositions1(lineCount) = CSng(plotRecords(m).position1)
                    linePositions2(lineCount) = CSng(plotRecords(m).position2)
                    lineHeights1(lineCount) = plotRecords(m).height1
                    lineHeights2(lineCount) = plotRecords(m).height2
                Else
                    If plotRecords(m).kind = 2 Then
                        leafCount = leafCount + 1
                        ' The id is parsed with Val from its text. Leaves with an id up to
                        ' labelCount take the next leafLabels slot, so ids 4, 1 and 3 give
                        ' leafLabels(1) = labels(4), leafLabels(2) = labels(1) and leafLabels(3) =
                        ' labels(3). Leaves with larger ids still get a position and heights but
                        ' no label.
                        If Val(plotRecords(m).id.ToString()) <= labelCount Then
                            labelIndex = labelIndex + 1
                            itemIndex = 0
                            itemIndex = CInt(Val(plotRecords(m).id.ToString()))
                            leafLabels(labelIndex) = labels(itemIndex)
                        End If
                        leafPositions(leafCount) = CSng(plotRecords(m).position1)
                        leafHeights1(leafCount) = plotRecords(m).height1
                        leafHeights2(leafCount) = plotRecords(m).height2
                    End If
                End If
            Next
        Catch ex As hierarchical_clustering_error
            ' The error is shown and drawing continues with whatever records were read before it;
            ' adafinal still runs below.
            MsgBox(EnvironmentProbe.GetText(-353899395) & ex.ToString())
        End Try
        ada_multidendrograms_pkg.adafinal()
        ReDim upperLabels(labelCount)
        Visible = True
        GraphPlot.PeFunction.Reinitialize()
        GraphPlot.PeFunction.ReinitializeResetImage()
        GraphPlot.PeFunction.Reset()
        ' The chart is reset and hidden while it is configured. It gets one subset with labelCount
        ' points.
        GraphPlot.Visible = False
        GraphPlot.PeData.Subsets = 1
        pointCount = labelCount
        GraphPlot.PeData.Points = pointCount
        ' maxHeight becomes the largest first height among the leaves; with no leaves it stays at
        ' -9999999.
        maxHeight = -9999999.0F
        For leafIndex As Integer = 1 To leafCount
            If leafHeights1(leafIndex) > maxHeight Then
                maxHeight = CSng(leafHeights1(leafIndex))
            End If
        Next
        For pointIndex As Integer = 1 To pointCount
            upperLabels(pointIndex) = UCase(leafLabels(pointIndex))
            ' Every point's Y is 2.5 times maxHeight, so maxHeight 0.8 gives 2.0. The subset
            ' colour below is fully transparent, so the points themselves are not seen.
            GraphPlot.PeData.Y(0, pointIndex - 1) = CSng(maxHeight * 2.5)
        Next
        AppUtilities.ApplyStyleSetting(GraphPlot)
        ChartHelpers.ApplyChartDefaults(GraphPlot)
        GraphPlot.Visible = True
        GraphPlot.PeFunction.Reinitialize()
        GraphPlot.PePlot.Method = CType(18, GraphPlottingMethod)
        GraphPlot.PeLegend.Style = LegendStyle.OneLine
        GraphPlot.PeLegend.Location = LegendLocation.Top
        GraphPlot.PeConfigure.ImageAdjustBottom = 50
        GraphPlot.PeString.XAxisLabel = EnvironmentProbe.GetText(-354032587)
        GraphPlot.PeString.YAxisLabel = EnvironmentProbe.GetText(-354032587)
        GraphPlot.PeColor.QuickStyle = QuickStyle.MediumInset
        GraphPlot.PeConfigure.BorderTypes = CType(4, TABorder)
        GraphPlot.PeColor.SubsetColors(0) = Color.FromArgb(0, 0, 0, 0)
        Windows.Forms.Cursor.Current = Cursors.Default
        annotationIndex = 0
        GraphPlot.PeGrid.Configure.AltFreqThreshold = 100
        GraphPlot.PeUserInterface.Dialog.MaxPointsToGraph = 100
        ' The table target follows the label count, while the scrollbar shows 40 points at a time.
        GraphPlot.PeGrid.Configure.TargetPointsToTable = labelCount + 1
        GraphPlot.PeUserInterface.Scrollbar.PointsToGraph = 40
        ' Each leaf adds two annotation points at the same x: one at maxHeight - height1 with type
        ' 43 and one at maxHeight - height2 with type 45. Subtracting from maxHeight flips the
        ' heights: with maxHeight 0.8, a height of 0.8 sits at y 0 and a height of 0.3 at 0.5.
        ' Point labels come from leafLabels, in plot order.
        For leafIndex As Integer = 1 To leafCount
            If leafIndex <= labelCount Then
                GraphPlot.PeString.PointLabels(leafIndex - 1) = upperLabels(leafIndex)
            End If
            GraphPlot.PeAnnotation.Graph.X(annotationIndex) = leafPositions(leafIndex)
            GraphPlot.PeAnnotation.Graph.Y(annotationIndex) = maxHeight - leafHeights1(leafIndex)
            GraphPlot.PeAnnotation.Graph.Type(annotationIndex) = 43
            GraphPlot.PeAnnotation.Graph.Color(annotationIndex) = Color.FromArgb(255, 0, 0, 255)
            annotationIndex = annotationIndex + 1
            GraphPlot.PeAnnotation.Graph.Show = True
            GraphPlot.PeAnnotation.Graph.X(annotationIndex) = leafPositions(leafIndex)
            GraphPlot.PeAnnotation.Graph.Y(annotationIndex) = maxHeight - leafHeights2(leafIndex)
            GraphPlot.PeAnnotation.Graph.Type(annotationIndex) = 45
            GraphPlot.PeAnnotation.Graph.Color(annotationIndex) = Color.FromArgb(255, 0, 0, 255)
            GraphPlot.PeAnnotation.Graph.Show = True
            annotationIndex = annotationIndex + 1
            GraphPlot.PeAnnotation.Graph.Show = True
            GraphPlot.PeAnnotation.InFront = True
        Next
        ' Line records are drawn the same way: position1 with height1 as type 43, and position2
        ' with height2 as type 45.
        For lineIndex As Integer = 1 To lineCount
            annotationIndex = annotationIndex + 1
            GraphPlot.PeAnnotation.Graph.X(annotationIndex) = linePositions1(lineIndex)
            GraphPlot.PeAnnotation.Graph.Y(annotationIndex) = maxHeight - lineHeights1(lineIndex)
            GraphPlot.PeAnnotation.Graph.Type(annotationIndex) = 43
            GraphPlot.PeAnnotation.Graph.Color(annotationIndex) = Color.FromArgb(255, 0, 0, 255)
            annotationIndex = annotationIndex + 1
            GraphPlot.PeAnnotation.Graph.Show = True
            GraphPlot.PeAnnotation.Graph.X(annotationIndex) = linePositions2(lineIndex)
            GraphPlot.PeAnnotation.Graph.Y(annotationIndex) = maxHeight - lineHeights2(lineIndex)
            GraphPlot.PeAnnotation.Graph.Type(annotationIndex) = 45
            GraphPlot.PeAnnotation.Graph.Color(annotationIndex) = Color.FromArgb(255, 0, 0, 255)
            GraphPlot.PeAnnotation.Graph.Show = True
            annotationIndex = annotationIndex + 1
            GraphPlot.PeAnnotation.Graph.Show = True
            GraphPlot.PeAnnotation.InFront = True
        Next
        GraphPlot.PeAnnotation.Graph.Show = True
        GraphPlot.PeAnnotation.InFront = True
        GraphPlot.PeGrid.LineControl = GridLineControl.None
        GraphPlot.PePlot.DataShadows = DataShadows.None
        GraphPlot.PeString.MainTitle = String.Empty
        GraphPlot.PeAnnotation.Graph.Show = True
        GraphPlot.PeAnnotation.InFront = True
        GraphPlot.PeColor.Text = Color.FromArgb(255, 0, 0, 255)
        GraphPlot.PeFont.FontSize = FontSize.Medium
        GraphPlot.PeFont.Label.Bold = False
        GraphPlot.PeFont.Label.Italic = False
        GraphPlot.PeFont.Label.Font = "Microsoft Sans Serif"
        GraphPlot.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        GraphPlot.PeUserInterface.Dialog.PlotCustomization = False
        GraphPlot.PeUserInterface.Menu.DataShadow = MenuControl.Hide
        GraphPlot.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        GraphPlot.PeUserInterface.Menu.MarkDataPoints = MenuControl.Hide
        GraphPlot.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        GraphPlot.PeUserInterface.Menu.GraphPlusTable = MenuControl.Hide
        GraphPlot.PeUserInterface.Menu.GridLine = MenuControl.Hide
        GraphPlot.PeUserInterface.Menu.QuickStyle = MenuControl.Hide
        GraphPlot.PeUserInterface.Allow.Zooming = AllowZooming.HorzAndVert
        GraphPlot.PeUserInterface.Allow.Customization = False
        GraphPlot.PeUserInterface.Menu.ViewingStyle = MenuControl.Hide
        BackColor = ColorTranslator.FromOle(RGB(255, 255, 255))
        GraphPlot.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        GraphPlot.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        ' Hiding MatrixGraph makes PopupButton act on GraphPlot.
        MatrixGraph.Visible = False
    End Sub

    ''' <summary>
    ''' Reads point rows through a query chosen by level and fills 1-based arrays with room for rows
    ''' 1 to 300. It then configures MatrixGraph as a scatter chart with one text annotation per
    ''' point and shows it maximised in place of GraphPlot. It is called from Load after the
    ''' positions are written and from the custom menu; Labels(7) chooses between sized labels and
    ''' prefixed labels.
    ''' </summary>
    Public Sub RefreshPlot()
        Dim k, n, m As Integer
        Dim xValues(300) As Double
        Dim yValues(300) As Double
        Dim red As Short = 0, green As Short = 0, blue As Short = 0
        Dim rowTotal As Integer = 0
        Dim names(300) As String
        Dim resultTable As DataTable
        Dim index As Integer
        Dim weights(300) As Double
        Dim rowIndex As Integer
        Dim minWeight As Single
        Dim maxWeight As Single
        Dim maxValue As Single
        Dim copies(300) As String
        For i As Integer = 1 To 300
            copies(i) = String.Empty
        Next
        Dim labelSize As Single
        Dim menuText As Object
        Dim title As String
        Try
            ' At level 1 the column is created if ColumnExists reports it missing, and a command
            ' runs before any read. Level 3 uses its own query, and a third query when InputLength
            ' is above zero.
            If AppUtilities.LevelIndex = 1 Then
                If Not AppUtilities.ColumnExists(EnvironmentProbe.GetText(-354041672), EnvironmentProbe.GetText(-354091615)) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353511128)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353511213)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            If AppUtilities.LevelIndex = 3 Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353511334)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353510505)
            End If
            If AppUtilities.LevelIndex = 3 And AppUtilities.InputLength > 0 Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353510596)
            End If
            resultTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            rowTotal = resultTable.Rows.Count
            ' AppUtilities.TabIndex receives the row count as a Short.
            AppUtilities.TabIndex = CShort(rowTotal)
            maxValue = -999999
            For rowIndex = 0 To rowTotal - 1
                If resultTable.Rows(rowIndex)(4) > maxValue Then
                    maxValue = CSng(resultTable.Rows(rowIndex)(4))
                End If
            Next
            ' Column 1 holds the name, passed through a Strings member chosen by name at run time.
            ' Columns 2 and 3 hold x and y, and column 4 the weight, multiplied by 100. An
            ' exception anywhere in the Try shows its message and drawing continues with the rows
            ' filled so far.
            For m = 1 To rowTotal
                Dim sourceRow As DataRow = resultTable.Rows(m - 1)
                names(m) = CStr(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetText(-354037125), New Object() {sourceRow(1)}, Nothing, Nothing, Nothing))
                copies(m) = names(m)
                xValues(m) = CDbl(resultTable.Rows(m - 1)(2))
                yValues(m) = CDbl(resultTable.Rows(m - 1)(3))
                ' Zero becomes 0.001 because the quadrant tests below use strict comparisons, and
                ' a point on an axis would match none and keep the previous point's colour.
                ' Example: (0, -2) becomes (0.001, -2) and gets the (65, 105, 225) colour.
                If xValues(m) = 0 Then
                    xValues(m) = 0.001
                End If
                If yValues(m) = 0 Then
                    yValues(m) = 0.001
                End If
                weights(m) = CDbl(resultTable.Rows(m - 1)(4) * 100)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Dim subsetCount As Short = 1
        Dim pointTotal As Integer = rowTotal
        title = EnvironmentProbe.GetText(-354097084)
        MatrixGraph.PeFunction.Reinitialize()
        MatrixGraph.PeFunction.ReinitializeResetImage()
        MatrixGraph.PeFunction.Reset()
        MatrixGraph.PeUserInterface.Dialog.Modal = False
        AppUtilities.ApplyStyleSetting(MatrixGraph)
        title = EnvironmentProbe.GetText(-354097084)
        ' ConfigureScatterChart gets the 1-based arrays, pointTotal points, one subset and the
        ' title.
        ChartHelpers.ConfigureScatterChart(MatrixGraph, names, xValues, yValues, weights, pointTotal, subsetCount, title)
        MatrixGraph.PeColor.QuickStyle = QuickStyle.LightNoBorder
        ' The smallest and largest weight over rows 1 to rowTotal feed the label-size formula
        ' below.
        maxWeight = -9999
        minWeight = 9999
        For index = 1 To rowTotal
            If weights(index) > maxWeight Then
                maxWeight = CSng(weights(index))
            End If
            If weights(index) < minWeight Then
                minWeight = CSng(weights(index))
            End If
        Next
        Rnd(-1)
        Randomize(0)
        For n = 1 To rowTotal
            ' Annotation index n - 1 belongs to point n.
            MatrixGraph.PeAnnotation.Graph.X(n - 1) = xValues(n)
            MatrixGraph.PeAnnotation.Graph.Y(n - 1) = yValues(n)
            ' Weights are mapped linearly onto label sizes from 0.9 to 3.0. With a minimum of 10
            ' and a maximum of 50, a weight of 30 gives 0.5 * 2.1 + 0.9 = 1.95. When all weights
            ' are equal the range is 0 and the smallest size, 0.9, is used.
            labelSize = CSng(If(maxWeight > minWeight, (weights(n) - minWeight) / (maxWeight - minWeight), 0) * 2.1 + 0.9)
            MatrixGraph.PeAnnotation.Graph.Type(n - 1) = 37
            MatrixGraph.PeAnnotation.Graph.Text(n - 1) = names(n).ToUpper()
            MatrixGraph.PeAnnotation.Graph.InFront(n - 1) = CType(2, AnnotationInFront)
            ' The size is applied only when Labels(7) holds the text that custom submenu 1 sets.
            If AppUtilities.Labels(7) = EnvironmentProbe.GetText(-354026392) Then
                MatrixGraph.PeAnnotation.Graph.FontSize(n - 1) = labelSize
            End If
            MatrixGraph.PeAnnotation.Graph.Bold(n - 1) = True
            MatrixGraph.PeAnnotation.Show = True
            ' Quadrant colours: x > 0 and y > 0 is red (255, 0, 0); x > 0 and y < 0 is (65, 105,
            ' 225); x < 0 and y > 0 is (0, 102, 0); x < 0 and y < 0 is (204, 102, 0). Point
            ' markers are set to white on the white background, so only the labels stand out. With
            ' keepPolarity neither colour is set here.
            If Not keepPolarity Then
                If xValues(n) > 0 And yValues(n) > 0 Then
                    red = 255
                    green = 0
                    blue = 0
                End If
                If xValues(n) > 0 And yValues(n) < 0 Then
                    red = 65
                    green = 105
                    blue = 225
                End If
                If xValues(n) < 0 And yValues(n) > 0 Then
                    red = 0
                    green = 102
                    blue = 0
                End If
                If xValues(n) < 0 And yValues(n) < 0 Then
                    red = 204
                    green = 102
                    blue = 0
                End If
                MatrixGraph.PeAnnotation.Graph.Color(n - 1) = Color.FromArgb(255, red, green, blue)
                MatrixGraph.PeColor.PointColors(0, n - 1) = Color.FromArgb(255, 255, 255, 255)
            End If
            MatrixGraph.PeAnnotation.Graph.Bold(n - 1) = False
            MatrixGraph.PeAnnotation.Graph.Font(n - 1) = EnvironmentProbe.GetText(-354097079)
        Next
        MatrixGraph.PeColor.GraphBackground = Color.FromArgb(255, 255, 255, 255)
        MatrixGraph.PeColor.Desk = Color.FromArgb(255, 255, 255, 255)
        MatrixGraph.PePlot.Option.GraphDataLabels = False
        MatrixGraph.PeAnnotation.Show = True
        MatrixGraph.PeAnnotation.InFront = True
        MatrixGraph.PeUserInterface.Menu.AnnotationControl = True
        MatrixGraph.PePlot.Option.GraphDataLabels = False
        MatrixGraph.PeAnnotation.Graph.Moveable = True
        ' In the other label mode each text becomes a prefix plus the name, which is not
        ' upper-cased here. The prefix depends only on the sign of y: both upper quadrants share
        ' one prefix and both lower quadrants share the other. Colours are applied here even when
        ' keepPolarity is set.
        If AppUtilities.Labels(7) <> EnvironmentProbe.GetText(-354026392) Then
            For k = 1 To rowTotal
                MatrixGraph.PeAnnotation.Graph.X(k - 1) = xValues(k)
                MatrixGraph.PeAnnotation.Graph.Y(k - 1) = yValues(k)
                MatrixGraph.PeAnnotation.Graph.Type(k - 1) = 37
                If xValues(k) > 0 And yValues(k) > 0 Then
                    MatrixGraph.PeAnnotation.Graph.Text(k - 1) = EnvironmentProbe.GetText(-354097061) & names(k)
                    red = 255
                    green = 0
                    blue = 0
                End If
                If xValues(k) > 0 And yValues(k) < 0 Then
                    MatrixGraph.PeAnnotation.Graph.Text(k - 1) = EnvironmentProbe.GetText(-354097044) & names(k)
                    red = 65
                    green = 105
                    blue = 225
                End If
                If xValues(k) < 0 And yValues(k) > 0 Then
                    MatrixGraph.PeAnnotation.Graph.Text(k - 1) = EnvironmentProbe.GetText(-354097061) & names(k)
                    red = 0
                    green = 102
                    blue = 0
                End If
                If xValues(k) < 0 And yValues(k) < 0 Then
                    MatrixGraph.PeAnnotation.Graph.Text(k - 1) = EnvironmentProbe.GetText(-354097044) & names(k)
                    red = 204
                    green = 102
                    blue = 0
                End If
                MatrixGraph.PeAnnotation.Graph.Color(k - 1) = Color.FromArgb(255, red, green, blue)
                MatrixGraph.PeColor.PointColors(0, k - 1) = Color.FromArgb(255, 255, 255, 255)
                MatrixGraph.PeAnnotation.Graph.Bold(k - 1) = False
                MatrixGraph.PeAnnotation.Graph.Font(k - 1) = EnvironmentProbe.GetText(-354097079)
            Next
        End If
        MatrixGraph.PeUserInterface.HotSpot.Data = False
        MatrixGraph.PeFont.Label.Bold = True
        MatrixGraph.PeColor.GraphForeground = Color.FromArgb(255, 0, 0, 0)
        MatrixGraph.PeUserInterface.HotSpot.GraphAnnotation = True
        ' The keepPolarity title is the same text Load gave the form after SelectionDialog code 2.
        If Not keepPolarity Then
            MatrixGraph.PeString.MainTitle = EnvironmentProbe.GetText(-354097035)
        Else
            MatrixGraph.PeString.MainTitle = EnvironmentProbe.GetText(-354064841)
        End If
        MatrixGraph.PeFont.MainTitle.Font = EnvironmentProbe.GetText(-354030512)
        MatrixGraph.PeFont.SizeTitleCntl = 1
        MatrixGraph.PeFont.MainTitle.Bold = True
        MatrixGraph.PeFont.SubTitle.Bold = True
        MatrixGraph.PeUserInterface.Menu.ShowLegend = MenuControl.Hide
        MatrixGraph.PeUserInterface.Menu.DataPrecision = MenuControl.Hide
        MatrixGraph.PeUserInterface.Dialog.PlotCustomization = False
        MatrixGraph.PeUserInterface.Menu.IncludeDataLabels = MenuControl.Hide
        MatrixGraph.PeUserInterface.Menu.DataShadow = MenuControl.Hide
        MatrixGraph.PeGrid.Configure.ManualScaleControlY = ManualScaleControl.MinMax
        ' Both ranges are widened from whatever the chart holds after ConfigureScatterChart. The
        ' maximum grows by a tenth of itself, and the minimum then drops by a tenth of the new
        ' maximum. Example: a maximum of 2 and a minimum of -1 become 2.2 and -1.22.
        MatrixGraph.PeGrid.Configure.ManualMaxY = MatrixGraph.PeGrid.Configure.ManualMaxY + MatrixGraph.PeGrid.Configure.ManualMaxY / 10
        MatrixGraph.PeGrid.Configure.ManualMinY = MatrixGraph.PeGrid.Configure.ManualMinY - MatrixGraph.PeGrid.Configure.ManualMaxY / 10
        MatrixGraph.PeGrid.Configure.ManualScaleControlX = ManualScaleControl.MinMax
        MatrixGraph.PeGrid.Configure.ManualMaxX = MatrixGraph.PeGrid.Configure.ManualMaxX + MatrixGraph.PeGrid.Configure.ManualMaxX / 10
        MatrixGraph.PeGrid.Configure.ManualMinX = MatrixGraph.PeGrid.Configure.ManualMinX - MatrixGraph.PeGrid.Configure.ManualMaxX / 10
        MatrixGraph.PeUserInterface.Cursor.PromptTracking = False
        MatrixGraph.PeUserInterface.Allow.Maximization = True
        ' The custom menu entry holds three messages joined by a separator; its choices arrive in
        ' PeCustomMenu as MenuIndex 0.
        menuText = AppUtilities.Messages(1455) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(953) & EnvironmentProbe.GetText(-354044570) & AppUtilities.Messages(744)
        MatrixGraph.PeUserInterface.Menu.CustomMenuText(0) = CStr(menuText)
        ' GraphPlot is hidden and MatrixGraph shown, so PopupButton acts on MatrixGraph after
        ' this.
        WindowState = FormWindowState.Maximized
        MatrixGraph.Refresh()
        MatrixGraph.Visible = True
        MatrixGraph.PeAnnotation.Graph.Moveable = True
        MatrixGraph.Refresh()
        MatrixGraph.Visible = True
        MatrixGraph.PeFunction.ReinitializeResetImage()
        Visible = True
        Refresh()
        GraphPlot.Visible = False
        MatrixGraph.Visible = True
        MatrixGraph.Refresh()
    End Sub

    Private Sub MatrixGraph_PeCustomMenu(sender As Object, e As Gigasoft.ProEssentials.EventArg.CustomMenuEventArgs) Handles MatrixGraph.PeCustomMenu
        ' Submenu 1 stores the text that turns on sized labels; any other submenu stores a
        ' different text. Both redraw at once.
        If e.MenuIndex = 0 Then
            If e.SubmenuIndex = 1 Then
                AppUtilities.Labels(7) = EnvironmentProbe.GetText(-354026392)
                RefreshPlot()
            Else
                AppUtilities.Labels(7) = EnvironmentProbe.GetText(-354030486)
                RefreshPlot()
            End If
        End If
    End Sub

    Private Sub ExportButton_Click(sender As Object, e As EventArgs) Handles ExportButton.Click
        ' This always exports GraphPlot, including when MatrixGraph is the chart on show.
        GraphPlot.PeFunction.Dialog.Export()
    End Sub

    Private Sub PopupButton_Click(sender As Object, e As EventArgs) Handles PopupButton.Click
        ' Popup and customization are switched on first, because both chart setups switch
        ' customization off.
        If GraphPlot.Visible Then
            GraphPlot.Focus()
            GraphPlot.PeUserInterface.Allow.Popup = True
            GraphPlot.PeUserInterface.Allow.Customization = True
            GraphPlot.PeFunction.Dialog.PopupMenu(1, 1)
        Else
            If MatrixGraph.Visible Then
                MatrixGraph.Focus()
                MatrixGraph.PeUserInterface.Allow.Popup = True
                MatrixGraph.PeUserInterface.Allow.Customization = True
                MatrixGraph.PeFunction.Dialog.PopupMenu(1, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-runs the RefreshPlot query with the same preprocessing: zeros become 0.001 and weights
    ''' are multiplied by 100. It then builds a five-column table of x, y, weight / 100 (the
    ''' original column 4 value), name and the constant 1, one row for each of rows 1 to rowTotal.
    ''' </summary>
    Public Sub BuildResultTable()
        Dim m As Integer
        Dim resultTable, sourceTable As DataTable
        Dim n As Integer
        Dim newRow As DataRow
        Dim rowIndex As Integer
        Dim rowTotal As Integer = 0
        Dim xValues(300) As Double
        Dim yValues(300) As Double
        Dim names(300) As String
        Dim maxValue As Single
        Dim weights(300) As Double
        Dim copies(300) As String
        For k As Integer = 1 To 300
            copies(k) = String.Empty
        Next
        Try
            If AppUtilities.LevelIndex = 1 Then
                If Not AppUtilities.ColumnExists(EnvironmentProbe.GetText(-354041672), EnvironmentProbe.GetText(-354091615)) Then
                    AppUtilities.CommandText = EnvironmentProbe.GetText(-353511128)
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353511213)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            If AppUtilities.LevelIndex = 3 Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353511334)
            Else
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353510505)
            End If
            If AppUtilities.LevelIndex = 3 And AppUtilities.InputLength > 0 Then
                AppUtilities.CommandText = EnvironmentProbe.GetText(-353510596)
            End If
            sourceTable = AppUtilities.FillDataTable(AppUtilities.CommandText)
            rowTotal = sourceTable.Rows.Count
            AppUtilities.TabIndex = CShort(rowTotal)
            maxValue = -999999
            For rowIndex = 0 To rowTotal - 1
                If sourceTable.Rows(rowIndex)(4) > maxValue Then
                    maxValue = CSng(sourceTable.Rows(rowIndex)(4))
                End If
            Next
            For m = 1 To rowTotal
                Dim sourceRow As DataRow = sourceTable.Rows(m - 1)
                names(m) = CStr(Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.GetText(-354037125), New Object() {sourceRow(1)}, Nothing, Nothing, Nothing))
                copies(m) = names(m)
                xValues(m) = CDbl(sourceTable.Rows(m - 1)(2))
                yValues(m) = CDbl(sourceTable.Rows(m - 1)(3))
                If xValues(m) = 0 Then
                    xValues(m) = 0.001
                End If
                If yValues(m) = 0 Then
                    yValues(m) = 0.001
                End If
                weights(m) = CDbl(sourceTable.Rows(m - 1)(4) * 100)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Dim tableTitle As String = EnvironmentProbe.GetText(-354029576)
        resultTable = New DataTable
        resultTable.Columns.Add(EnvironmentProbe.GetText(-354029687))
        resultTable.Columns.Add(EnvironmentProbe.GetText(-354029677))
        resultTable.Columns.Add(EnvironmentProbe.GetText(-354029659))
        resultTable.Columns.Add(EnvironmentProbe.GetText(-354029656))
        resultTable.Columns.Add(EnvironmentProbe.GetText(-354029636))
        For n = 1 To rowTotal
            newRow = resultTable.NewRow
            newRow(EnvironmentProbe.GetText(-354029687)) = xValues(n)
            newRow(EnvironmentProbe.GetText(-354029677)) = yValues(n)
            newRow(EnvironmentProbe.GetText(-354029659)) = weights(n) / 100
            newRow(EnvironmentProbe.GetText(-354029656)) = names(n)
            newRow(EnvironmentProbe.GetText(-354029636)) = 1
            resultTable.Rows.Add(newRow)
        Next
        If Not keepPolarity Then
            ' The LastError text wraps the upper-cased DomainName between fixed texts, with a
            ' suffix chosen by keepPolarity.
            AppUtilities.LastError = EnvironmentProbe.GetText(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetText(-353510824)
        Else
            AppUtilities.LastError = EnvironmentProbe.GetText(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.GetText(-354050664)
        End If
        ' The table is shown only while the form is visible.
        If Visible Then
            Statistics.ShowResultTable(resultTable, tableTitle)
        End If
    End Sub

    Private Sub ApplyButton_Click(sender As Object, e As EventArgs) Handles ApplyButton.Click
        ' The table is built before Close, and closing then runs the FormClosed cleanup.
        BuildResultTable()
        Close()
    End Sub

    Private Sub RebuildButton_Click(sender As Object, e As EventArgs) Handles RebuildButton.Click
        ' Setting the flag and re-running Load reloads all data. When the selection is not locked,
        ' BuildDendrogramPlot then takes its export branch; when it is locked the flag is never
        ' read and stays set.
        exportRequested = True
        DendrogramForm_Load(Nothing, Nothing)
    End Sub
End Class

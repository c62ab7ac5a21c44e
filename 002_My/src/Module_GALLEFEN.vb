' Builds a weighted graph from an item table and a relation table, keeps either its minimum or its
' maximum spanning tree, stores the tree edges and the items through bulk copies, and then writes
' a graph file the user picks. ExportRelations drives the flow: ToMatrix turns relations into a
' square matrix, one of the two Kruskal functions selects edges using Find and Union over a shared
' parents array, and WriteGraphFile runs last, reading the stored data back through queries. The
' same test on AppUtilities.Labels(0) selects the tree type and the wording of the file.
' ForestUtils declares tree and forest types that only hold their settings.
Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices

Partial Friend Module ForestUtils
#Region "Classes"
    ''' <summary>
    ''' Node in a decision tree.
    ''' </summary>
    Public NotInheritable Class TreeNode

        ''' <summary>
        ''' Index of the feature used for splitting at this node.
        ''' </summary>
        Public Property FeatureIndex As Integer
        ''' <summary>
        ''' Threshold value used for splitting at this node.
        ''' </summary>
        Public Property Threshold As Double
        ''' <summary>
        ''' Left child node.
        ''' </summary>
        Public Property LeftChild As TreeNode
        ''' <summary>
        ''' Right child node.
        ''' </summary>
        Public Property RightChild As TreeNode
        ''' <summary>
        ''' Prediction value.
        ''' </summary>
        Public Property Prediction As Integer

    End Class

    ''' <summary>
    ''' Decision tree.
    ''' </summary>
    Partial Public NotInheritable Class DecisionTree

        ' Fields
        Private maxDepth As Integer

        Private root As TreeNode

        ''' <summary>
        ''' Shared by every DecisionTree instance, so all trees draw numbers from one generator
        ''' instead of each keeping its own.
        ''' </summary>
        Private Shared ReadOnly randomGenerator As Random = New Random()

        ''' <summary>
        ''' Initializes a decision tree.
        ''' </summary>
        ''' <param name="maxTreeDepth">Maximum tree depth.</param>
        Public Sub New(ByVal maxTreeDepth As Integer)
            ' The depth goes through SetMaxDepth instead of a direct assignment, so any rule that
            ' method applies to the value also holds at construction.
            SetMaxDepth(maxTreeDepth)
        End Sub
    End Class

    ''' <summary>
    ''' Random forest.
    ''' </summary>
    Public NotInheritable Class RandomForest

        Private treeCount As Integer
        Private treeDepth As Integer
        Private trees As List(Of DecisionTree)

        ''' <summary>
        ''' Initializes a random forest.
        ''' </summary>
        ''' <param name="numTrees">Number of trees in the forest.</param>
        ''' <param name="maxTreeDepth">Maximum tree depth.</param>
        Public Sub New(Optional ByVal numTrees As Integer = 100, Optional ByVal maxTreeDepth As Integer = 256)
            ' Called with no arguments, the forest gets 100 trees of depth 256.
            treeCount = numTrees
            treeDepth = maxTreeDepth
            ' Starts empty; the constructor records counts but builds no trees.
            trees = New List(Of DecisionTree)()
        End Sub

    End Class
#End Region
End Module


''' <summary>
''' Requires at least one item. With an empty item table, the final node row read in
''' WriteGraphFile indexes a row that does not exist.
''' </summary>
Friend Module ReportExporter
#Region "Functions"

    ''' <summary>
    ''' Writes the nodes and the edges of the spanning tree to a file chosen by the user.
    ''' </summary>
    Private Sub WriteGraphFile()

        Dim content As String
        Dim index As Integer
        Dim currentRow As DataRow
        Dim callArguments As Object()
        Dim copyBack As Boolean()
        Dim saveDialog As SaveFileDialog
        Dim nodes, links As DataTable
        Dim suffix As String
        Dim counter As Integer
        Dim writer As StreamWriter
        Dim extension, prefix, headerText, footerText, defaultName, dataFolder As String
        Dim nodeCount, linkCount As Integer
        Dim lineText As String
        Dim firstValue, secondValue, thirdValue As Object

        ' The same Labels(0) test picks the minimum spanning tree in ExportRelations, so the
        ' status text and file name follow the tree type.
        If AppUtilities.Labels(0) = EnvironmentProbe.dgh(-354100121) Then
            AppUtilities.StatusText = UCase(AppUtilities.DomainName) & EnvironmentProbe.dgh(-353850709)
        Else
            AppUtilities.StatusText = UCase(AppUtilities.DomainName) & EnvironmentProbe.dgh(-353850808)
        End If

        extension = EnvironmentProbe.dgh(-354110465)
        ' The default file name is the status text plus the extension, and the same extension ends
        ' the dialog filter.
        defaultName = AppUtilities.StatusText & extension

        Cursor.Current = Cursors.WaitCursor

        saveDialog = New SaveFileDialog()
        saveDialog.FileName = defaultName
        saveDialog.Filter = EnvironmentProbe.dgh(-353899580) & extension
        saveDialog.Title = EnvironmentProbe.dgh(-354143321)
        saveDialog.InitialDirectory = AppUtilities.DataFolderPath

        ' Or evaluates both tests. On cancel or an empty name nothing is written, but the same
        ' three RunConditionalUpdate calls as the success path still run.
        If saveDialog.ShowDialog() <> DialogResult.OK Or saveDialog.FileName = String.Empty Then
            Cursor.Current = Cursors.Default
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850771))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850754))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850866))
        Else
            Cursor.Current = Cursors.WaitCursor

            ' LevelIndex 1, 3, 4 and 5 each pick a suffix; any other value leaves suffix as
            ' Nothing, which VB joins as an empty string at the concatenation below.
            If AppUtilities.LevelIndex = 1 Then
                suffix = EnvironmentProbe.dgh(-353850852)
            ElseIf AppUtilities.LevelIndex = 3 Then
                suffix = EnvironmentProbe.dgh(-353850828)
            ElseIf AppUtilities.LevelIndex = 4 Then
                suffix = EnvironmentProbe.dgh(-353849908)
            ElseIf AppUtilities.LevelIndex = 5 Then
                suffix = EnvironmentProbe.dgh(-353849893)
            End If

            ' Str puts a leading space before a non-negative number, so a RetryCount of 2 adds "
            ' 2" after the text.
            If AppUtilities.LevelIndex < 1 And AppUtilities.RetryCount >= 1 Then
                suffix = EnvironmentProbe.dgh(-353849872) & Str(AppUtilities.RetryCount)
            End If

            ' Only a message shorter than 15 characters is replaced with the built description;
            ' longer messages are kept as they are.
            If Len(AppUtilities.LastError) < 15 Then
                AppUtilities.LastError = EnvironmentProbe.dgh(-354029760) & UCase(AppUtilities.DomainName) & EnvironmentProbe.dgh(-354029097) & suffix
            End If

            Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            dataFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & EnvironmentProbe.dgh(-354140824)

            ' The whole file is gathered in this one string and written in a single call at the
            ' end.
            content = EnvironmentProbe.dgh(-354140919)
            content &= EnvironmentProbe.dgh(-354140889)
            content = content & EnvironmentProbe.dgh(-354140986) & dataFolder & EnvironmentProbe.dgh(-354140964)
            content &= EnvironmentProbe.dgh(-354140946)

            prefix = EnvironmentProbe.dgh(-354233788)
            If AppUtilities.LastError.StartsWith(prefix) Then
                ' The prefix is removed and the remainder trimmed before LastError is placed in
                ' the file text.
                AppUtilities.LastError = AppUtilities.LastError.Substring(prefix.Length).Trim()
            End If

            ' Both branches write the same opening text and LastError and differ only in the
            ' closing text.
            If AppUtilities.Labels(0) = EnvironmentProbe.dgh(-354100121) Then
                content = content & EnvironmentProbe.dgh(-353849979) & AppUtilities.LastError & EnvironmentProbe.dgh(-353849936)
            Else
                content = content & EnvironmentProbe.dgh(-353849979) & AppUtilities.LastError & EnvironmentProbe.dgh(-353850023)
            End If

            content &= EnvironmentProbe.dgh(-353850110)
            content &= EnvironmentProbe.dgh(-353850160)
            content &= EnvironmentProbe.dgh(-353850196)

            headerText = String.Empty
            headerText = Resources2.ResourceString45()
            content = content & EnvironmentProbe.dgh(-354026867) & headerText & EnvironmentProbe.dgh(-354026867)

            content &= EnvironmentProbe.dgh(-354144117)
            content &= EnvironmentProbe.dgh(-354144095)

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353850331)
            ' Nodes are read before the update and the command below, and links only after them,
            ' so only the links query sees what those steps change.
            nodes = AppUtilities.FillDataTable(AppUtilities.CommandText)

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850771))

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353849392)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            AppUtilities.CommandText = EnvironmentProbe.dgh(-353849597)
            nodeCount = nodes.Rows.Count
            links = AppUtilities.FillDataTable(AppUtilities.CommandText)
            linkCount = links.Rows.Count

            ' counter numbers the node entries from 0 and moves in step with index, so an entry's
            ' number equals its row position.
            counter = 0
            index = 0

            'Nodes
            For index = 0 To nodeCount - 2
                ' Each pass rebuilds content from itself plus one node entry. The loop stops one
                ' row early because the last row needs a different terminator; with 3 nodes it
                ' writes rows 0 and 1 here, and row 2 after the loop.
                lineText = content & EnvironmentProbe.dgh(-354141071) & Str(counter) & EnvironmentProbe.dgh(-354141182)

                currentRow = nodes.Rows(index)
                callArguments = New Object() {currentRow(0)}
                copyBack = New Boolean() {True}
                ' Calls, by name, a member of the Strings module on column 0. When the late-bound
                ' call reports a changed ByRef argument through copyBack, the new value is written
                ' back into the row.
                firstValue = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), callArguments, Nothing, Nothing, copyBack)
                If copyBack(0) Then
                    currentRow(0) = callArguments(0)
                End If

                currentRow = nodes.Rows(index)
                ' The second value comes from column 3 and the third from column 2, so the file
                ' order is 0, 3, 2 and not the column order.
                callArguments = New Object() {currentRow(3)}
                copyBack = New Boolean() {True}
                secondValue = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), callArguments, Nothing, Nothing, copyBack)
                If copyBack(0) Then
                    currentRow(3) = callArguments(0)
                End If

                currentRow = nodes.Rows(index)
                callArguments = New Object() {currentRow(2)}
                copyBack = New Boolean() {True}
                thirdValue = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), callArguments, Nothing, Nothing, copyBack)
                If copyBack(0) Then
                    currentRow(2) = callArguments(0)
                End If

                ' The first value is quoted, followed by the second, then the third in quotes,
                ' then the separator that lets another node follow.
                content = CStr(lineText & firstValue & """"c & EnvironmentProbe.dgh(-354232967) & secondValue & EnvironmentProbe.dgh(-354233079) & """"c & thirdValue & """"c & EnvironmentProbe.dgh(-354144158) & EnvironmentProbe.dgh(-354026867))
                counter += 1
            Next

            ' When the loop ends, index holds nodeCount - 1, the last row. With one node the loop
            ' does not run and index stays 0 from the assignment above.
            lineText = content & EnvironmentProbe.dgh(-354141071) & Str(counter) & EnvironmentProbe.dgh(-354141182)

            currentRow = nodes.Rows(index)
            callArguments = New Object() {currentRow(0)}
            copyBack = New Boolean() {True}
            firstValue = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), callArguments, Nothing, Nothing, copyBack)
            If copyBack(0) Then
                currentRow(0) = callArguments(0)
            End If

            currentRow = nodes.Rows(index)
            callArguments = New Object() {currentRow(3)}
            copyBack = New Boolean() {True}
            secondValue = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), callArguments, Nothing, Nothing, copyBack)
            If copyBack(0) Then
                currentRow(3) = callArguments(0)
            End If

            currentRow = nodes.Rows(index)
            callArguments = New Object() {currentRow(2)}
            copyBack = New Boolean() {True}
            thirdValue = NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), callArguments, Nothing, Nothing, copyBack)
            If copyBack(0) Then
                currentRow(2) = callArguments(0)
            End If

            ' Same layout as the loop entry, but with the terminator that closes the node list.
            content = CStr(lineText & firstValue & """"c & EnvironmentProbe.dgh(-354232967) & secondValue & EnvironmentProbe.dgh(-354233079) & """"c & thirdValue & """"c & EnvironmentProbe.dgh(-354032519) & EnvironmentProbe.dgh(-354026867))

            content &= EnvironmentProbe.dgh(-354144242)
            content &= EnvironmentProbe.dgh(-354144239)

            'Edges
            For index = 0 To linkCount - 2
                ' Columns 1 and 3 hold one-based item positions, so subtracting 1 gives the same
                ' zero-based numbering as the node entries. Column 4, the weight, is converted to
                ' Double, formatted, and has one text replaced before it is written.
                content = content & EnvironmentProbe.dgh(-354144211) & Str(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), New Object() {links.Rows(index)(1) - 1}, Nothing, Nothing, Nothing)) & EnvironmentProbe.dgh(-354144198) & Str(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), New Object() {links.Rows(index)(3) - 1}, Nothing, Nothing, Nothing)) & EnvironmentProbe.dgh(-354143285) & Replace(Format(CDbl(links.Rows(index)(4)), EnvironmentProbe.dgh(-354025613)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)) & EnvironmentProbe.dgh(-354143269)
            Next

            ' Unlike the node list, the last link is guarded, so with no links only the opening
            ' and closing text of the link list is written. After the loop, index is linkCount -
            ' 1.
            If linkCount > 0 Then
                content = content & EnvironmentProbe.dgh(-354144211) & Str(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), New Object() {links.Rows(index)(1) - 1}, Nothing, Nothing, Nothing)) & EnvironmentProbe.dgh(-354144198) & Str(NewLateBinding.LateGet(Nothing, GetType(Strings), EnvironmentProbe.dgh(-354037125), New Object() {links.Rows(index)(3) - 1}, Nothing, Nothing, Nothing)) & EnvironmentProbe.dgh(-354143285) & Replace(Format(CDbl(links.Rows(index)(4)), EnvironmentProbe.dgh(-354025613)), EnvironmentProbe.dgh(-354028885), EnvironmentProbe.dgh(-354028877)) & EnvironmentProbe.dgh(-354110848)
            End If

            content &= EnvironmentProbe.dgh(-354143250)

            footerText = String.Empty
            footerText = Resources2.ResourceString17()
            content = content & EnvironmentProbe.dgh(-354026867) & footerText

            Try
                Dim fileName As String = saveDialog.FileName
                ' The existing file is deleted first, so opening in append mode starts from an
                ' empty file and does not add to old content.
                AppUtilities.DeleteFileIfExists(fileName)
                writer = New StreamWriter(saveDialog.FileName, True)
                Using writer
                    writer.WriteLine(content)
                    writer.Close()
                    Cursor.Current = Cursors.Default
                    ' Opens the written file with the program the system associates with its type.
                    Process.Start(saveDialog.FileName)
                End Using
            Catch ex As Exception
                ' Any failure while deleting, writing or opening the file is shown as a message,
                ' and the cleanup updates below still run.
                MessageBox.Show(ex.Message)
            End Try

            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850771))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850754))
            AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850866))
        End If

    End Sub

    ''' <summary>
    ''' Builds the spanning tree of the relations between items and stores it.
    ''' </summary>
    Public Sub ExportRelations(ByRef itemTable As DataTable, ByRef relationTable As DataTable)

        Dim nodeTable, treeTable As DataTable
        Dim i, j, k As Integer
        Dim nodeRow As DataRow
        Dim size As Integer
        Dim edgeRow As DataRow
        Dim matrix As Double(,)
        Dim edges, treeEdges As List(Of WeightedEdge)
        Dim edge As WeightedEdge

        ' Position i in names matches row and column i of the matrix, and so matches the indices
        ' stored in each edge.
        Dim matrixAndNames As (Double(,), String()) = ToMatrix(itemTable, relationTable)
        matrix = matrixAndNames.Item1
        Dim names As String() = matrixAndNames.Item2

        edges = New List(Of WeightedEdge)
        size = matrix.GetLength(0)

        ' Only cells above the diagonal (j > i) with a positive weight become edges; zero cells,
        ' negative cells and cells below the diagonal add none.
        For i = 0 To size - 1
            For j = i + 1 To size - 1
                If matrix(i, j) > 0 Then
                    edges.Add(New WeightedEdge(i, j, matrix(i, j)))
                End If
            Next
        Next

        treeEdges = New List(Of WeightedEdge)
        ' The same Labels(0) test as in WriteGraphFile chooses the minimum tree; otherwise the
        ' maximum tree is kept.
        If AppUtilities.Labels(0) = EnvironmentProbe.dgh(-354100121) Then
            treeEdges = MinimumSpanningTree(edges, size)
        Else
            treeEdges = MaximumSpanningTree(edges, size)
        End If

        ' The update and the command run before the tree rows are bulk-copied under the same key.
        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850754))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353849687)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        treeTable = New DataTable
        treeTable.Columns.Add(EnvironmentProbe.dgh(-353906551))
        treeTable.Columns.Add(EnvironmentProbe.dgh(-353906531))
        treeTable.Columns.Add(EnvironmentProbe.dgh(-353849843))

        ' Each tree edge becomes one row: the indices are turned back into item names through
        ' names, and the weight is stored as Double.
        For Each edge In treeEdges
            edgeRow = treeTable.NewRow
            edgeRow(EnvironmentProbe.dgh(-353906551)) = names(edge.Source)
            edgeRow(EnvironmentProbe.dgh(-353906531)) = names(edge.Target)
            edgeRow(EnvironmentProbe.dgh(-353849843)) = Convert.ToDouble(edge.Weight)
            treeTable.Rows.Add(edgeRow)
        Next

        AppUtilities.BulkCopyValue(treeTable, EnvironmentProbe.dgh(-353850754))

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353850866))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353849838)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        nodeTable = New DataTable
        nodeTable.Columns.Add(EnvironmentProbe.dgh(-354054006))
        nodeTable.Columns.Add(EnvironmentProbe.dgh(-353857045))
        nodeTable.Columns.Add(EnvironmentProbe.dgh(-353857026))
        nodeTable.Columns.Add(EnvironmentProbe.dgh(-353857150))

        ' Every item row is copied, its first three columns kept, and the fourth column set to 1
        ' for all nodes.
        For k = 0 To itemTable.Rows.Count - 1
            nodeRow = nodeTable.NewRow
            nodeRow(EnvironmentProbe.dgh(-354054006)) = itemTable.Rows(k)(0)
            nodeRow(EnvironmentProbe.dgh(-353857045)) = itemTable.Rows(k)(1)
            nodeRow(EnvironmentProbe.dgh(-353857026)) = itemTable.Rows(k)(2)
            nodeRow(EnvironmentProbe.dgh(-353857150)) = 1
            nodeTable.Rows.Add(nodeRow)
        Next

        AppUtilities.BulkCopyValue(nodeTable, EnvironmentProbe.dgh(-353850866))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353857136)
        ' The query result is handed to Statistics.CopyToWorkTable before the next command runs.
        Statistics.CopyToWorkTable(AppUtilities.FillDataTable(AppUtilities.CommandText))

        AppUtilities.CommandText = EnvironmentProbe.dgh(-353857314)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.RunConditionalUpdate(EnvironmentProbe.dgh(-353447340))

        ' Runs last, so the file is built from the tree and node data stored above.
        WriteGraphFile()

    End Sub

    ''' <summary>
    ''' Builds the similarity matrix and the list of item names.
    ''' </summary>
    Public Function ToMatrix(ByVal itemTable As DataTable, ByVal relationTable As DataTable) As (Double(,), String())

        Dim k, i As Integer
        Dim itemCount As Integer = itemTable.Rows.Count
        ' names gets one slot per item row, filled with column 0 as text.
        Dim names(itemCount - 1) As String
        Dim matrix As Double(,)

        For i = 0 To itemCount - 1
            names(i) = itemTable.Rows(i)(0).ToString()
        Next

        ' A new Double matrix starts with every cell at 0, so pairs with no relation stay 0 and
        ' later give no edge.
        matrix = New Double(itemCount - 1, itemCount - 1) {}

        For k = 0 To relationTable.Rows.Count - 1
            ' Columns 1 and 3 are one-based item positions and column 4 is the weight. A row with
            ' 1, 3 and 0.5 sets matrix(0, 2) = 0.5. Only that one direction is set, and a later
            ' row for the same pair overwrites the earlier one.
            matrix(CInt(relationTable.Rows(k)(1) - 1), CInt(relationTable.Rows(k)(3) - 1)) = CDbl(relationTable.Rows(k)(4))
        Next

        Return (matrix, names)

    End Function

    ''' <summary>
    ''' Maximum spanning tree (Kruskal).
    ''' </summary>
    Public Function MaximumSpanningTree(ByVal edges As List(Of WeightedEdge), ByVal nodeCount As Integer) As List(Of WeightedEdge)

        ' Sorts the caller's list in place, heaviest edges first.
        edges.Sort(Function(first As WeightedEdge, second As WeightedEdge) second.Weight.CompareTo(first.Weight))

        Dim i As Integer
        ' Each node begins as its own set, with itself as parent.
        Dim parents(nodeCount - 1) As Integer
        Dim edge As WeightedEdge
        Dim result As List(Of WeightedEdge)
        Dim rootA, rootB As Integer

        For i = 0 To nodeCount - 1
            parents(i) = i
        Next

        result = New List(Of WeightedEdge)

        For Each edge In edges
            rootA = Find(edge.Source, parents)
            rootB = Find(edge.Target, parents)
            ' An edge is kept only when it joins two different sets. For (0,1,0.9), (1,2,0.8) and
            ' (0,2,0.5), the first two are kept and (0,2) is skipped because 0 and 2 are already
            ' joined. A disconnected graph gives a forest with fewer than nodeCount - 1 edges.
            If rootA <> rootB Then
                result.Add(edge)
                Union(rootA, rootB, parents)
            End If
        Next

        Return result

    End Function

    ''' <summary>
    ''' Minimum spanning tree (Kruskal).
    ''' </summary>
    Public Function MinimumSpanningTree(ByVal edges As List(Of WeightedEdge), ByVal nodeCount As Integer) As List(Of WeightedEdge)

        ' Sorts the caller's list in place, lightest edges first.
        edges.Sort(Function(first As WeightedEdge, second As WeightedEdge) first.Weight.CompareTo(second.Weight))

        Dim i As Integer
        Dim parents(nodeCount - 1) As Integer
        Dim edge As WeightedEdge
        Dim result As List(Of WeightedEdge)
        Dim rootA, rootB As Integer

        For i = 0 To nodeCount - 1
            parents(i) = i
        Next

        result = New List(Of WeightedEdge)

        For Each edge In edges
            rootA = Find(edge.Source, parents)
            rootB = Find(edge.Target, parents)
            ' Same test as in MaximumSpanningTree. For (0,1,0.9), (1,2,0.8) and (0,2,0.5), it
            ' keeps (0,2) and then (1,2), and skips (0,1).
            If rootA <> rootB Then
                result.Add(edge)
                Union(rootA, rootB, parents)
            End If
        Next

        Return result

    End Function

    ''' <summary>
    ''' Follows parent links up to the root, where a node is its own parent. On the way back it
    ''' points each visited node straight at the root, so later lookups are shorter. The array is a
    ''' reference type, so these writes reach the caller's array.
    ''' </summary>
    Public Function Find(ByVal node As Integer, ByVal parents As Integer()) As Integer
        If parents(node) <> node Then
            parents(node) = Find(parents(node), parents)
        End If
        Return parents(node)
    End Function

    Public Sub Union(ByVal rootA As Integer, ByVal rootB As Integer, ByVal parents As Integer())
        ' Expects two roots returned by Find. It hangs the first set under the second, with no
        ' ranking by set size.
        parents(rootA) = rootB
    End Sub

#End Region

#Region "Classes"

    ''' <summary>
    ''' Edge between two nodes with its weight.
    ''' </summary>
    Public NotInheritable Class WeightedEdge

        ''' <summary>
        ''' Source and Target are zero-based positions into the names array built by ToMatrix.
        ''' </summary>
        Public Property Source As Integer
        Public Property Target As Integer
        Public Property Weight As Double

        Public Sub New(ByVal fromNode As Integer, ByVal toNode As Integer, ByVal edgeWeight As Double)
            Source = fromNode
            Target = toNode
            Weight = edgeWeight
        End Sub

    End Class

#End Region

End Module

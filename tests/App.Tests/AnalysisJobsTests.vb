' The program's computation jobs that need no database: clustering into dendrograms and groups,
' maps of distances, chi-square tests and correspondence analysis, eigen decompositions, shortest
' paths, scaling, stemming and random numbers. Each is run through the program's own routines with
' the data shapes their callers pass (1-based arrays, the globals set before), and checked against
' values worked out by hand or taken from a published reference. The jobs share the program's
' globals and Visual Basic's random generator, so they run apart from the other test classes.
<CollectionDefinition("AnalysisJobs", DisableParallelization:=True)>
Public Class AnalysisJobsCollection
End Class

<Collection("AnalysisJobs")>
Public Class AnalysisJobsTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "tcalc_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly SavedFolder As String = AppUtilities.NetworkTimeText

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppUtilities.NetworkTimeText = SavedFolder
        AppUtilities.ExportBuffer = String.Empty
        Directory.Delete(Folder, True)
    End Sub

    Private Shared Function Gap(ByVal points()() As Double, ByVal i As Integer, ByVal j As Integer) As Double
        Return Math.Sqrt((points(i)(0) - points(j)(0)) ^ 2 + (points(i)(1) - points(j)(1)) ^ 2)
    End Function

    ' ChartForm3.DocumentFrequencyAndDendrogram: the proximity records of four words go to the clustering library; ItemTable
    ' takes its nodes and saves the tree as nested lists, in the file and in ExportBuffer.
    <Fact>
    Public Sub DendrogramOfFourWordsIsSavedAsNestedLists()
        Dim pairs(,) As Integer = {{1, 2, 5}, {3, 4, 4}, {1, 3, 1}}
        Dim prox(2) As multidendrograms.proximity_record
        Dim prox_count As Integer = 0
        For k As Integer = 0 To 2
            prox(k) = New multidendrograms.proximity_record With {.index1 = pairs(k, 0), .index2 = pairs(k, 1), .value = pairs(k, 2)}
            prox_count = Math.Max(prox_count, Math.Max(prox(k).index1, prox(k).index2))
        Next
        Dim labels() As String = {Nothing, "alpha", "beta", "gamma", "delta"}
        Dim stemSize() As Integer = {0, 7, 5, 3, 2}
        Dim dendrogram() As multidendrograms.dendrogram_node_record = multidendrograms.multidendrograms_pkg.hierarchical_clustering(prox, prox.Length, prox_count, 2, 2, 8, 0.0)
        Dim tree As New ItemTable(4, labels, stemSize)
        For Each node As multidendrograms.dendrogram_node_record In dendrogram
            tree.Select(node.node_id, node.parent_id)
        Next
        AppUtilities.ExportBuffer = String.Empty
        Dim file As String = Path.Combine(Folder, "tree.dnd")
        tree.Save(file)

        Dim lines() As String = IO.File.ReadAllLines(file)
        Dim expected() As String = {"<ul>", "<li class=""open"">", "<div>",
            "  <ul>", "*", "  <div>",
            "    <li class=""closed"">ALPHA<em>(frequency =  7)</em></li>", "  <hr />",
            "    <li class=""closed"">BETA<em>(frequency =  5)</em></li>", "  </div>", "  </li>", "  </ul>",
            "<hr />",
            "  <ul>", "*", "  <div>",
            "    <li class=""closed"">GAMMA<em>(frequency =  3)</em></li>", "  <hr />",
            "    <li class=""closed"">DELTA<em>(frequency =  2)</em></li>", "  </div>", "  </li>", "  </ul>",
            "</div>", "</li>", "</ul>"}
        Assert.Equal(expected.Length, lines.Length)
        For k As Integer = 0 To expected.Length - 1
            ' The inner nodes carry ItemTable's end-marker label, a hidden text.
            If expected(k) = "*" Then
                Assert.StartsWith("  <li class=""implied"">", lines(k))
            Else
                Assert.Equal(expected(k), lines(k))
            End If
        Next
        Assert.Equal(String.Join("", lines), AppUtilities.ExportBuffer)
    End Sub

    ' DendrogramForm's distance map: similarities s become distances (1 - s) * 1000, and the
    ' Sammon mapping of a 300 by 400 rectangle gives back its sides and diagonals.
    <Fact>
    Public Sub SammonMapOfARectangleKeepsItsDistances()
        Dim similarities(,) As Double = {{0, 0.7, 0.5, 0.6}, {0.7, 0, 0.6, 0.5}, {0.5, 0.6, 0, 0.7}, {0.6, 0.5, 0.7, 0}}
        Dim distanceMatrix(3, 3) As Double
        For i As Integer = 0 To 3
            For j As Integer = 0 To 3
                If i <> j Then distanceMatrix(i, j) = (1 - similarities(i, j)) * 1000
            Next
        Next
        Dim matrixRows As New List(Of Double())
        For i As Integer = 0 To 3
            Dim row As Double() = New Double(3) {}
            For k As Integer = 0 To 3
                row(k) = distanceMatrix(i, k)
            Next
            matrixRows.Add(row)
        Next
        Rnd(-1)
        Randomize(0)
        Dim sammon As New GalleFen.SammonBis(matrixRows.ToArray(), 2, 1000)
        sammon.execute()

        Dim map()() As Double = sammon.getGaussianDataRice()
        For i As Integer = 0 To 3
            For j As Integer = i + 1 To 3
                Assert.InRange(Gap(map, i, j), distanceMatrix(i, j) - 1, distanceMatrix(i, j) + 1)
            Next
        Next
    End Sub

    ' DendrogramForm's layout that keeps the polarity: ChartOptions takes row vectors and, after
    ' StepSize iterations, places them at the distances of the vectors.
    <Fact>
    Public Sub LayoutOfRowVectorsKeepsTheirDistances()
        Dim rows()() As Double = {New Double() {0, 0, 1}, New Double() {3, 0, 1}, New Double() {0, 4, 1}}
        Rnd(-1)
        Randomize(0)
        Dim layoutEngine As New ChartOptions(10, 2, 10)
        layoutEngine.LoadDistances(rows)
        For i As Integer = 0 To 499
            layoutEngine.Iterate()
        Next
        Dim positions()() As Double = layoutEngine.GetCoordinates()
        Assert.Equal(3.0, Gap(positions, 0, 1), 2)
        Assert.Equal(4.0, Gap(positions, 0, 2), 2)
        Assert.Equal(5.0, Gap(positions, 1, 2), 2)
    End Sub

    ' MainForm6.BarChartAndClustering: k-means reads the units that ReportExporter2.RunClustering writes to its data
    ' file and gives back the centres of two plain groups.
    <Fact>
    Public Sub KMeansFindsTheCentresOfTwoGroups()
        Dim units(,) As Double = {{0, 0}, {0, 1}, {1, 0}, {10, 10}, {10, 11}, {11, 10}}
        Dim separator As String = EnvironmentProbe.DecodeString(-354032587)
        AppUtilities.NetworkTimeText = Folder & Path.DirectorySeparatorChar
        Using writer As New StreamWriter(AppUtilities.NetworkTimeText & EnvironmentProbe.DecodeString(-354015604), True)
            writer.WriteLine(6 & separator & 2)
            For d1 As Integer = 0 To 5
                writer.WriteLine(units(d1, 0) & separator & units(d1, 1) & separator)
            Next
        End Using
        AppUtilities.FileIndex = 2
        AppUtilities.ZoomLevel = 2
        Dim ClusterMeans(,) As Double
        ReDim ClusterMeans(AppUtilities.FileIndex, AppUtilities.ZoomLevel)
        Rnd(-1)
        Randomize(7)
        KMeansEngine.InitializeCentroids(AppUtilities.FileIndex, ClusterMeans)

        Dim low As Integer = If(ClusterMeans(1, 1) < ClusterMeans(2, 1), 1, 2)
        Assert.Equal(1 / 3, ClusterMeans(low, 1), 9)
        Assert.Equal(1 / 3, ClusterMeans(low, 2), 9)
        Assert.Equal(31 / 3, ClusterMeans(3 - low, 1), 9)
        Assert.Equal(31 / 3, ClusterMeans(3 - low, 2), 9)
    End Sub

    ' K-medoids on the feature rows of two plain groups puts each group in a cluster of its own.
    <Fact>
    Public Sub KMedoidsSeparatesTwoGroups()
        Dim points()() As Double = {New Double() {0, 0}, New Double() {0, 1}, New Double() {1, 0},
                                    New Double() {10, 10}, New Double() {10, 12}, New Double() {12, 10}, New Double() {12, 12}}
        Dim distances()() As Double = New KMedoidsClusterer(points, 2).ComputeDistanceMatrix(points, DistanceMetric.Euclidean)
        Assert.Equal(Math.Sqrt(200), distances(0)(3), 12)

        Dim labels() As Integer = New KMedoidsClusterer(points, 2).Cluster()
        Assert.Equal(labels(0), labels(1))
        Assert.Equal(labels(0), labels(2))
        Assert.NotEqual(labels(0), labels(3))
        Assert.Equal(labels(3), labels(4))
        Assert.Equal(labels(3), labels(5))
        Assert.Equal(labels(3), labels(6))
    End Sub

    ' K-medoids on units 0, 1, 10 and 11 of a line: the start puts a medoid in each pair, and no
    ' update pass moves it to the other pair, so each pair is a cluster of its own.
    <Fact>
    Public Sub KMedoidsSplitsFourUnitsOnALineInTwoPairs()
        Dim points()() As Double = {New Double() {0}, New Double() {1}, New Double() {10}, New Double() {11}}
        Dim labels() As Integer = New KMedoidsClusterer(points, 2).Cluster()
        Assert.Equal(labels(0), labels(1))
        Assert.Equal(labels(2), labels(3))
        Assert.NotEqual(labels(0), labels(2))
    End Sub

    ' ReportExporter2.RunClustering, hierarchical branch: Ward's method on units 0, 1, 10 and 11 of
    ' a line. The two tied pairs join first, the lower one before the other, and the last merge
    ' costs 2 * 1 * 10^2 = 200 in squared distances.
    <Fact>
    Public Sub WardClusteringOfFourUnitsOnALine()
        Dim IA(4, 1) As Double
        IA(1, 1) = 0 : IA(2, 1) = 1 : IA(3, 1) = 10 : IA(4, 1) = 11
        Dim nUnit As Integer
        Dim cutter(,) As Integer = Nothing
        Dim distcombo() As Double = Nothing
        ClusterHelpers.HierarchicalCluster(4, 1, IA, nUnit, cutter, distcombo, 1)

        Assert.Equal(2, nUnit)
        Assert.Equal(New Integer() {1, 1, 2, 2}, Enumerable.Range(1, 4).Select(Function(u) cutter(u, 1)).ToArray())
        Assert.Equal(New Integer() {1, 1, 2, 3}, Enumerable.Range(1, 4).Select(Function(u) cutter(u, 2)).ToArray())
        Assert.Equal(1.0, distcombo(1), 12)
        Assert.Equal(1.0, distcombo(2), 12)

        Dim lowIds(4), highIds(4) As Short
        Dim levels(4), sizes(4), partners(4), partnerLevels(4) As Double
        Dim active(4) As Boolean
        Dim proximities(6) As Double
        For i As Integer = 1 To 3
            For j As Integer = i + 1 To 4
                proximities(CInt(HierarchicalClustering.CondensedIndex(4, i, j))) = (IA(i, 1) - IA(j, 1)) ^ 2
            Next
        Next
        HierarchicalClustering.RunAgglomeration(4, 1, lowIds, highIds, levels, sizes, partners, partnerLevels, active, proximities)
        Assert.Equal(New Short() {1, 3, 1}, New Short() {lowIds(1), lowIds(2), lowIds(3)})
        Assert.Equal(New Short() {2, 4, 3}, New Short() {highIds(1), highIds(2), highIds(3)})
        Assert.Equal(200.0, levels(3), 9)
    End Sub

    ' The linkage switch: on units 0, 2, 4.1 and 7.2 single linkage chains the first three
    ' together, complete linkage pairs them off.
    <Fact>
    Public Sub SingleAndCompleteLinkageCutAChainApart()
        Dim IA(4, 1) As Double
        IA(1, 1) = 0 : IA(2, 1) = 2 : IA(3, 1) = 4.1 : IA(4, 1) = 7.2
        Dim nUnit As Integer
        Dim cutter(,) As Integer = Nothing
        Dim distcombo() As Double = Nothing

        ClusterHelpers.HierarchicalCluster(4, 1, IA, nUnit, cutter, distcombo, 2)
        Assert.Equal(New Integer() {1, 1, 1, 2}, Enumerable.Range(1, 4).Select(Function(u) cutter(u, 1)).ToArray())
        Assert.Equal(2.1, distcombo(1), 9)

        ClusterHelpers.HierarchicalCluster(4, 1, IA, nUnit, cutter, distcombo, 3)
        Assert.Equal(New Integer() {1, 1, 2, 2}, Enumerable.Range(1, 4).Select(Function(u) cutter(u, 1)).ToArray())
        Assert.Equal(3.1, distcombo(1), 9)
    End Sub

    ' ChartHelpers.WriteTransitionReport: the chi-square test of a 3-state transition table, passed
    ' with its padding row and column. Expected counts are all 20 * 20 / 60; the statistic is
    ' 3 * (10/3)^2 / (20/3) + 6 * (5/3)^2 / (20/3) = 5 + 2.5.
    <Fact>
    Public Sub ChiSquareTestOfATransitionTable()
        Dim stateCount As Short = 3
        Dim coint(stateCount + 1, stateCount + 1) As Double
        For i As Integer = 1 To 3
            For j As Integer = 1 To 3
                coint(i, j) = If(i = j, 10, 5)
            Next
        Next
        coint(4, 4) = 99
        Dim qui2(stateCount, stateCount) As Double
        Dim degree As Short = 7
        Dim rtwe(degree), ctw(degree) As Double
        Dim significance(stateCount, stateCount) As Short
        Dim chi_qua_procedure As Double
        Statistics.ChiSquareTest(coint, 60, qui2, degree, rtwe, ctw, significance, chi_qua_procedure)

        Assert.Equal(7.5, chi_qua_procedure, 9)
        Assert.Equal(5.0 / 3, qui2(1, 1), 9)
        Assert.Equal(20.0, rtwe(2), 9)
        Assert.Equal(20.0, ctw(3), 9)
        ' Residuals (10 - 20/3) / sqrt(20/3) = 1.29 and -0.65 stay inside 1.96.
        Assert.Equal(3S, significance(1, 1))
        Assert.Equal(3S, significance(1, 2))
    End Sub

    ' ExportForm's keyness tables keep 1 minus the chi-square distribution: the 95% points of 1 and
    ' 10 degrees of freedom (continued fraction) and 1 - e^-0.5 for 2 degrees (series).
    <Fact>
    Public Sub ChiSquareDistributionMatchesItsTables()
        Assert.Equal(0.05, 1 - Finance.CumulativeProbability(1, 3.841458820694124), 9)
        Assert.Equal(0.05, 1 - Finance.CumulativeProbability(10, 18.307038053275146), 9)
        Assert.Equal(1 - Math.Exp(-0.5), Finance.CumulativeProbability(2, 1), 12)
        Assert.Equal(0.0, Finance.CumulativeProbability(1, 0))
    End Sub

    ' ChartHelpers.WriteReport: correspondence analysis of a 3 by 3 co-occurrence table. Its
    ' residual matrix is I / 4 - J / 12, so both principal inertias are 1/16; they add up to the
    ' total inertia 7.5 / 60.
    <Fact>
    Public Sub CorrespondenceAnalysisGivesThePrincipalInertias()
        Dim itemCount As Integer = 3
        Dim coocc(itemCount, itemCount) As Double
        For i As Integer = 1 To 3
            For j As Integer = 1 To 3
                coocc(i, j) = If(i = j, 10, 5)
            Next
        Next
        Dim analysisMatrix(itemCount, itemCount) As Double
        Dim dimensions As Short = 7
        Dim rowCoordinates(dimensions), columnCoordinates(dimensions) As Double
        Dim cellFlags(itemCount, itemCount) As Short
        Dim chiSquare As Double
        Statistics.CorrespondenceAnalysis(coocc, 60, analysisMatrix, dimensions, rowCoordinates, columnCoordinates, cellFlags, chiSquare)

        Assert.Equal(7.5, chiSquare, 9)
        Assert.Equal((10 - 20 / 3) / Math.Sqrt(20 / 3), analysisMatrix(2, 2), 9)
        Assert.Equal(1 / 16, rowCoordinates(1), 5)
        Assert.Equal(1 / 16, columnCoordinates(2), 5)
        Assert.Equal(0.0, rowCoordinates(3), 5)
    End Sub

    ' StatisticsReport's eigen solver as the factor model calls it: Householder then QL on the
    ' 1-based matrix [2 1 0; 1 2 1; 0 1 2], whose eigenvalues are 2 - sqrt 2, 2 and 2 + sqrt 2.
    <Fact>
    Public Sub EigenDecompositionOfASymmetricMatrix()
        Dim Size As Integer = 3
        Dim Matrix(Size, Size) As Single
        For i As Integer = 1 To 3
            Matrix(i, i) = 2
            If i < 3 Then Matrix(i, i + 1) = 1 : Matrix(i + 1, i) = 1
        Next
        Dim Eigenvalues(Size), OffDiagonal(Size) As Single
        Dim Eigenvectors(Size, Size) As Single
        Dim ErrorCode As Short
        StatisticsReport.ReduceToTridiagonal(Size, Matrix, Eigenvalues, OffDiagonal, Eigenvectors)
        StatisticsReport.ComputeEigenDecomposition(Size, Eigenvalues, OffDiagonal, Eigenvectors, ErrorCode)

        Assert.Equal(0S, ErrorCode)
        Assert.Equal(2 - Math.Sqrt(2), Eigenvalues(1), 5)
        Assert.Equal(2.0, Eigenvalues(2), 5)
        Assert.Equal(2 + Math.Sqrt(2), Eigenvalues(3), 5)
        ' Column 3 is (1, sqrt 2, 1) / 2, up to its sign.
        Dim sign As Double = Math.Sign(Eigenvectors(1, 3))
        Assert.Equal(0.5, sign * Eigenvectors(1, 3), 5)
        Assert.Equal(Math.Sqrt(2) / 2, sign * Eigenvectors(2, 3), 5)
        Assert.Equal(0.5, sign * Eigenvectors(3, 3), 5)
    End Sub

    ' ChartForm3.PrimaryChartMenu's components: the 12 by 12 matrix with 2 on the diagonal and 1 beside it,
    ' packed by rows; its two leading values are 2 + 2 cos(k pi / 13), and the first vector is
    ' sin(j pi / 13), normed.
    <Fact>
    Public Sub LeadingEigenvectorsOfASparseMatrix()
        Dim il As Integer = 12
        Dim nz As New List(Of Integer)
        Dim lp As New List(Of Double)
        Dim xx(il) As Integer
        For i As Integer = 1 To il
            xx(i - 1) = nz.Count
            For q As Integer = Math.Max(1, i - 1) To Math.Min(il, i + 1)
                nz.Add(q - 1)
                lp.Add(If(q = i, 2.0, 1.0))
            Next
        Next
        xx(il) = nz.Count
        AppUtilities.ErrorCount = 2
        Dim mu(AppUtilities.ErrorCount) As Double
        Dim qz(AppUtilities.ErrorCount - 1, il) As Double
        Rnd(-1)
        Randomize(0)
        DistanceCalculator.ComputeEigenvectors(il, il, nz.Count, nz.ToArray(), xx, lp.ToArray(), mu, qz)

        Assert.Equal(2 + 2 * Math.Cos(Math.PI / 13), mu(0), 6)
        Assert.Equal(2 + 2 * Math.Cos(2 * Math.PI / 13), mu(1), 6)
        Dim norm As Double = Math.Sqrt(Enumerable.Range(1, il).Sum(Function(j) Math.Sin(j * Math.PI / 13) ^ 2))
        For j As Integer = 1 To il
            Assert.Equal(Math.Sin(j * Math.PI / 13) / norm, qz(0, j - 1), 5)
        Next
    End Sub

    ' Dijkstra from vertex 0 of a weighted square 0-1-2-3 with a chord; Threshold gets the mean
    ' distance, with an unreachable vertex counted as 0.
    <Fact>
    Public Sub ShortestPathsGiveTheMeanDistance()
        Dim graph(,) As Integer = {{0, 4, 0, 1, 0}, {4, 0, 1, 0, 0}, {0, 1, 0, 7, 0}, {1, 0, 7, 0, 0}, {0, 0, 0, 0, 0}}
        ShortestPathSolver.VertexCount = 4
        Call New ShortestPathSolver().ComputeShortestPaths(graph, 0)
        ' Distances 0, 4, 5 and 1.
        Assert.Equal(10 / 4, AppUtilities.Threshold, 12)

        ShortestPathSolver.VertexCount = 5
        Call New ShortestPathSolver().ComputeShortestPaths(graph, 0)
        Assert.Equal(10 / 5, AppUtilities.Threshold, 12)
    End Sub

    ' The diameter is the longest of the shortest paths; a separate component adds nothing.
    <Fact>
    Public Sub GraphDiameterOfAPathAndAnIsolatedEdge()
        Dim graph As New GraphDiameter(6)
        graph.AddEdge(0, 1)
        graph.AddEdge(1, 2)
        graph.AddEdge(2, 3)
        graph.AddEdge(1, 3)
        graph.AddEdge(4, 5)
        Assert.Equal(2, graph.ComputeDiameter())
        Assert.Equal(0, New GraphDiameter(0).ComputeDiameter())
    End Sub

    ' ReportExporter2.RunScalingAnalysis: the symmetric distance matrix of three columns, each 1
    ' from the others; its rows lie sqrt 2 apart, and two-dimensional scaling places the three at
    ' the corners of that equilateral triangle, stopping once the stress is 0.002 or less.
    <Fact>
    Public Sub ScalingPlacesRowsAtTheirDistances()
        Dim length As Integer = 3
        Dim vett As Integer = 2
        Dim MTXcad(length, length) As Single
        For r As Integer = 1 To length
            For c As Integer = 1 To length
                If r <> c Then MTXcad(r, c) = 1
            Next
        Next
        Dim DATO(length, vett) As Single
        SimilarityAnalysis.OptimizeWeights(length, vett, MTXcad, DATO, "lemmi X preposizioni")

        Assert.InRange(AppUtilities.Threshold, 0.0, 0.002)
        Dim place()() As Double = Enumerable.Range(0, length + 1).Select(Function(r) New Double() {DATO(r, 1), DATO(r, 2)}).ToArray()
        Assert.InRange(Gap(place, 1, 2), Math.Sqrt(2) - 0.1, Math.Sqrt(2) + 0.1)
        Assert.InRange(Gap(place, 1, 3), Math.Sqrt(2) - 0.1, Math.Sqrt(2) + 0.1)
        Assert.InRange(Gap(place, 2, 3), Math.Sqrt(2) - 0.1, Math.Sqrt(2) + 0.1)
    End Sub

    ' SimilarityAnalysis.AppendMatrixReport centres the first two dimensions of the map on their
    ' means before it stores them (the storing stops at the database, its messages answered):
    ' points (1, 1) and (3, 5) become (-1, -2) and (1, 2).
    <Fact>
    Public Sub MatrixReportCentresTheMapOnItsMeans()
        Dim coordinates(2, 2) As Single
        coordinates(1, 1) = 1 : coordinates(1, 2) = 1 : coordinates(2, 1) = 3 : coordinates(2, 2) = 5
        Dim labels() As String = {Nothing, "alpha", "beta"}
        OnUiThread(Sub()
                       Using answerer As Timer = StartAnswering(New Answers())
                           Try
                               SimilarityAnalysis.AppendMatrixReport(2, 2, coordinates, labels)
                           Catch ex As Exception
                           End Try
                       End Using
                   End Sub)
        Assert.Equal({-1.0F, -2.0F, 1.0F, 2.0F}, {coordinates(1, 1), coordinates(1, 2), coordinates(2, 1), coordinates(2, 2)})
    End Sub

    ' DatabaseInstaller's stems: the Stemmer drops one trailing mark of a lower-cased word, the
    ' marks allowed depending on its length; long words lose only a period, short ones nothing.
    <Fact>
    Public Sub StemsDropTrailingMarksByLength()
        Dim words() As String = {"Garden.", "house,", "cat!", "gardens,", "a."}
        Dim stems(4) As String
        DatabaseInstaller.ComputeWordStems(4, words, stems)
        Assert.Equal(New String() {"garden", "house", "cat", "gardens,", "a."}, stems)
    End Sub

    ' The Greek trimmer cuts the first listed ending of a long word and keeps the original.
    <Fact>
    Public Sub GreekSuffixIsTrimmed()
        Dim word As String = "ΤΗΛΕΣΚΟΠΟΣ"
        Dim original As String = Nothing
        Call New SuffixTrimmer().TrimSuffixes(word, original)
        Assert.Equal("ΤΗΛΕΣΚ", word)
        Assert.Equal("ΤΗΛΕΣΚΟΠΟΣ", original)
    End Sub

    ' The Swedish stemmer's region R1 (Snowball): after the first non-vowel that follows a vowel,
    ' and at least 3 letters in.
    <Fact>
    Public Sub SwedishRegionOneFollowsSnowball()
        Dim stemmer As New SwedishStemmer()
        Assert.Equal(5, stemmer.FindRegionOne("skrivande".ToCharArray()))
        Assert.Equal(3, stemmer.FindRegionOne("arbete".ToCharArray()))
        Assert.Equal(3, stemmer.FindRegionOne("hästen".ToCharArray()))
        Assert.Equal(3, stemmer.FindRegionOne("str".ToCharArray()))
        Assert.Empty(stemmer.Split(New String() {}))
    End Sub

    ' MT19937's published outputs: init_by_array {0x123, 0x234, 0x345, 0x456} (the default here)
    ' and the standard seed 5489.
    <Fact>
    Public Sub MersenneTwisterGivesThePublishedOutputs()
        Dim generator As New MersenneTwister()
        Assert.Equal(New ULong() {1067595299UL, 955945823UL, 477289528UL, 4107218783UL, 4228976476UL}, Enumerable.Range(1, 5).Select(Function(k) generator.NextRaw()).ToArray())
        Dim seeded As New MersenneTwister(5489UL)
        Assert.Equal(New ULong() {3499211612UL, 581869302UL, 3890346734UL, 3586334585UL, 545404204UL}, Enumerable.Range(1, 5).Select(Function(k) seeded.NextRaw()).ToArray())
        Assert.Equal(3499211612.0 / 4294967296.0, New MersenneTwister(5489UL).NextDouble(), 15)
    End Sub

    ' The z-score colouring of a result grid (MainForm9, ChartForm3 and the other result forms
    ' colour theirs so): counts 1, 2, 9 and a cell the database left empty, which counts as 0.
    ' Mean 3, deviation 3.54: 9 falls in the top band of seven, 2 in the second, 1 in the first
    ' (no colour); the empty cell keeps its colour.
    <Fact>
    Public Sub GridWithAnEmptyCellIsColouredByZScore()
        Dim table As New DataTable()
        table.Columns.Add("WORD")
        table.Columns.Add("COUNT", GetType(Double))
        table.Rows.Add("casa", 1)
        table.Rows.Add("mare", 2)
        table.Rows.Add("gatto", DBNull.Value)
        table.Rows.Add("sole", 9)
        Using grid As New DataGridView()
            grid.AllowUserToAddRows = False
            grid.BindingContext = New BindingContext()
            grid.DataSource = table
            AppUtilities.ColorizeCellsByZScore(grid)
            Assert.Equal({Drawing.Color.Empty, Drawing.Color.FromArgb(217, 247, 247), Drawing.Color.Empty, Drawing.Color.RoyalBlue}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(1).Style.BackColor))
        End Using
    End Sub

    ' Inputs the jobs turn away or pass by: more medoids than points, one unit to cluster, an
    ' empty transition table, an empty k-means file.
    <Fact>
    Public Sub EmptyAndTooSmallInputs()
        Dim one()() As Double = {New Double() {0}}
        Assert.Throws(Of ArgumentException)(Function() New KMedoidsClusterer(one, 2).Cluster())

        Dim IA(1, 1) As Double
        Dim nUnit As Integer
        Dim cutter(,) As Integer = Nothing
        Dim distcombo() As Double = Nothing
        ClusterHelpers.HierarchicalCluster(1, 1, IA, nUnit, cutter, distcombo, 1)
        Assert.Equal(1, cutter(1, 1))
        Assert.Equal(0.0, distcombo(1))

        Dim coint(4, 4) As Double
        Dim qui2(3, 3) As Double
        Dim rtwe(7), ctw(7) As Double
        Dim significance(3, 3) As Short
        Dim chiSquare As Double = -1
        Statistics.ChiSquareTest(coint, 0, qui2, 7, rtwe, ctw, significance, chiSquare)
        Assert.Equal(0.0, chiSquare)

        AppUtilities.NetworkTimeText = Folder & Path.DirectorySeparatorChar
        IO.File.WriteAllText(AppUtilities.NetworkTimeText & EnvironmentProbe.DecodeString(-354015604), 0 & EnvironmentProbe.DecodeString(-354032587) & 2 & vbCrLf)
        Dim centres(2, 2) As Double
        KMeansEngine.InitializeCentroids(2, centres)
        Assert.Equal(0.0, centres(1, 1))
    End Sub

End Class

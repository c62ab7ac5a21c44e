' Strips trailing punctuation from words, finds nearest neighbours among unit-length word vectors,
' and trains a self-organizing map that clusters numeric records. Stemmer edits a word in place:
' Stem runs run_A and then run_B, and each removes at most one suffix chosen by the word's current
' length. WordVectors must be filled by Load, which sets Dimensions and normalizes each vector,
' before GetVector or FindNearest can return anything. SomTrainer.TrainMap reads records from
' som_input.txt and trains a grid of weight vectors. It then labels each record with its winning
' cell and stores the labels in the SOM_CLUSTERS table through AppUtilities, keeping its working
' values in module-level fields.
Imports System.IO

''' <summary>
''' Purpose      : remove characters such as: . and "" and ()
''' </summary>
Public NotInheritable Class Stemmer

#Region "Private methods"

    ''' <summary>
    ''' Removes at most one trailing mark, and the word's length picks the candidate list: seven or
    ''' more characters only "."; six characters the six-entry list; five the ten-entry list; four
    ''' the seven-entry list; shorter words are left alone. The first entry, in list order, that the
    ''' word ends with wins, and only that suffix is cut: "hello." (length 6, L = 5) becomes
    ''' "hello", while "word." (length 5) is unchanged because "." is not in the ten-entry list.
    ''' </summary>
    Private Sub run_A(ByRef wordOrg As String)

        Dim vowels() As String
        ' ===========================================================
        ' remove ending: . "" ()   
        ' ===========================================================
        Dim i As Integer
        Dim L As Integer = wordOrg.Length - 1
        vowels = {"."}
        If L > 5 Then
            For i = 0 To vowels.Length - 1
                If wordOrg.EndsWith(vowels(i)) Then
                    wordOrg = wordOrg.Substring(0, wordOrg.LastIndexOf(vowels(i)))
                    Exit Sub
                End If
            Next
        ElseIf L > 4 Then
            Array.Clear(vowels, 0, vowels.Length)
            Array.Resize(vowels, 6)
            vowels(0) = "."
            vowels(1) = ";"
            vowels(2) = ","
            vowels(3) = "'"
            vowels(4) = ")"
            vowels(5) = "?"
            For i = 0 To vowels.Length - 1
                If wordOrg.EndsWith(vowels(i)) Then
                    wordOrg = wordOrg.Substring(0, wordOrg.LastIndexOf(vowels(i)))
                    Exit Sub
                End If
            Next
        ElseIf L > 3 Then
            Array.Clear(vowels, 0, vowels.Length)
            Array.Resize(vowels, 10)
            vowels(0) = ")"
            vowels(1) = ChrW(&H201C)
            vowels(2) = ";"
            vowels(3) = "]"
            vowels(4) = "/"
            vowels(5) = ChrW(&H201D)
            vowels(6) = ","
            vowels(7) = "‘"
            vowels(8) = "’"
            vowels(9) = "'"
            For i = 0 To vowels.Length - 1
                If wordOrg.EndsWith(vowels(i)) Then
                    wordOrg = wordOrg.Substring(0, wordOrg.LastIndexOf(vowels(i)))
                    Exit Sub
                End If
            Next
        ElseIf L > 2 Then
            Array.Clear(vowels, 0, vowels.Length)
            Array.Resize(vowels, 7)
            vowels(0) = "!"
            vowels(1) = "‘"
            vowels(2) = ChrW(&H201C)
            vowels(3) = "’"
            vowels(4) = ChrW(&H201D)
            vowels(5) = "?"
            vowels(6) = """"
            For i = 0 To vowels.Length - 1
                If wordOrg.EndsWith(vowels(i)) Then
                    wordOrg = wordOrg.Substring(0, wordOrg.LastIndexOf(vowels(i)))
                    Exit Sub
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Uses the same scheme as run_A with longer suffixes: seven or more characters only "][", six
    ''' only "]", five the fifteen-entry list, four the ten-entry list. An entry must match the
    ''' whole ending, so "ab).." (length 5) skips ")." and is cut by ").." to "ab".
    ''' </summary>
    Private Sub run_B(ByRef wordOrg As String)

        Dim vowels() As String
        ' ===========================================================
        ' remove ending:      ][                         
        ' ===========================================================
        Dim i As Integer
        Dim L As Integer = wordOrg.Length - 1
        vowels = {"]["}
        If L > 5 Then
            For i = 0 To vowels.Length - 1
                If wordOrg.EndsWith(vowels(i)) Then
                    wordOrg = wordOrg.Substring(0, wordOrg.LastIndexOf(vowels(i)))
                    Exit Sub
                End If
            Next
        ElseIf L > 4 Then
            Array.Clear(vowels, 0, vowels.Length)
            Array.Resize(vowels, 1)
            vowels(0) = "]"
            For i = 0 To vowels.Length - 1
                If wordOrg.EndsWith(vowels(i)) Then
                    wordOrg = wordOrg.Substring(0, wordOrg.LastIndexOf(vowels(i)))
                    Exit Sub
                End If
            Next
        ElseIf L > 3 Then
            Array.Clear(vowels, 0, vowels.Length)
            Array.Resize(vowels, 15)
            vowels(0) = ")."
            vowels(1) = "),"
            vowels(2) = ").."
            vowels(3) = ")..."
            vowels(4) = ")?..."
            vowels(5) = ")!..."
            vowels(6) = ")!.."
            vowels(7) = ")?.."
            vowels(8) = "‘"
            vowels(9) = "?!?"
            vowels(10) = ","
            vowels(11) = "}?!?"
            vowels(12) = "}?!"
            vowels(13) = "}?."
            vowels(14) = ").."
            For i = 0 To vowels.Length - 1
                If wordOrg.EndsWith(vowels(i)) Then
                    wordOrg = wordOrg.Substring(0, wordOrg.LastIndexOf(vowels(i)))
                    Exit Sub
                End If
            Next
        ElseIf L > 2 Then
            Array.Clear(vowels, 0, vowels.Length)
            Array.Resize(vowels, 10)
            vowels(0) = ")!"
            vowels(1) = "!"
            vowels(2) = ")?"
            vowels(3) = ")"")"
            vowels(4) = ")"")?"
            vowels(5) = ")"")!"
            vowels(6) = ChrW(&H201D)
            vowels(7) = "‘"
            vowels(8) = ")"")?!"
            vowels(9) = "?"
            For i = 0 To vowels.Length - 1
                If wordOrg.EndsWith(vowels(i)) Then
                    wordOrg = wordOrg.Substring(0, wordOrg.LastIndexOf(vowels(i)))
                    Exit Sub
                End If
            Next
        End If

    End Sub

#End Region ' "Private methods"

#Region "Methods"

    ''' <summary>
    ''' wordNew receives the word as passed in, before any stripping; only wordOrg is shortened.
    ''' run_B sees the length left by run_A: "hello." loses "." in run_A, and then run_B checks the
    ''' five-character list for "hello" and finds no match.
    ''' </summary>
    Public Sub Stem(ByRef wordOrg As String, ByRef wordNew As String)

        wordNew = wordOrg
        run_A(wordOrg)
        run_B(wordOrg)

    End Sub

#End Region ' "Methods"

End Class

''' <summary>
''' serve a leggere un file di embeddings
''' in formato binario e popolare strutture in memoria
''' (tutti gli embdeddings)
''' </summary>
Public NotInheritable Class WordVectors

#Region "Fields"

    ''' <summary>
    ''' Holds the vector length read from the file header by Load; normalize_V and FindNearest loop
    ''' over this many components.
    ''' </summary>
    Public Dimensions As Integer
    ''' <summary>
    ''' Maps each token to its unit-length vector; a token repeated in the file keeps the last
    ''' vector read.
    ''' </summary>
    Private vectors As New Dictionary(Of String, Single())

    ''' <summary>
    ''' Holds the record count from the file header, which bounds Load's loop.
    ''' </summary>
    Private lines As Integer

#End Region ' "Fields"

#Region "Methods"

    ''' <summary>
    ''' Returns up to K tokens with the highest dot product against the query's vector. Load
    ''' normalizes every vector, so this is cosine similarity from -1 to 1, and the query token
    ''' itself scores about 1 and is included. An unknown query gives an empty dictionary. Every
    ''' slot must be filled: with fewer than K vocabulary entries scoring above -1, a slot stays
    ''' Nothing and Add fails on a Nothing key.
    ''' </summary>
    Public Function FindNearest(ByRef embedding As String, ByRef K As Integer) As Dictionary(Of String, Single)

        Dim b As Long
        Dim na As Long
        Dim vectK() As Single
        Dim z As Long
        Dim i As Long
        Dim embeddingsK() As String
        Dim a As Long
        Dim vectExtract As Single
        ' ----------------------------------------------------------
        ' embeddingV è il vettore della parola embedding
        ' embeddingK è la parola embedding
        ' ----------------------------------------------------------
        Dim embeddingV() As Single = GetVector(embedding)
        Dim embeddingsNearestK As Dictionary(Of String, Single)
        Dim embeddingK As Object

        If embeddingV Is Nothing Then
            Return New Dictionary(Of String, Single)
        End If

        ReDim vectK(K - 1)
        ReDim embeddingsK(K - 1)

        ' Seeds every slot with -1, the lowest cosine score, so real scores displace the seeds.
        For a = 0 To K - 1
            vectK(a) = -1.0F
        Next

        For Each embeddingK In vectors.Keys

            vectExtract = 0

            ' This dot product of two unit vectors is their cosine.
            For z = 0 To Dimensions - 1
                vectExtract +=
                    embeddingV(z) * vectors(CStr(embeddingK))(z)
            Next

            ' Keeps the list in descending order: the first slot with a smaller score takes the
            ' new one, and the tail shifts down, dropping the last entry. With K = 3 and scores
            ' 0.2, 0.5, 0.3, the list becomes [0.2,-1,-1], then [0.5,0.2,-1], then [0.5,0.3,0.2].
            ' The strict > places an equal later score after the earlier one.
            For b = 0 To K - 1
                If vectExtract > vectK(b) Then      ' trova posizione giusta
                    For na = K - 1 To b + 1 Step -1
                        vectK(na) = vectK(na - 1)
                        embeddingsK(na) = embeddingsK(na - 1)
                    Next
                    vectK(b) = vectExtract
                    embeddingsK(b) = CStr(embeddingK)
                    Exit For
                End If
            Next

        Next

        embeddingsNearestK = New Dictionary(Of String, Single)
        For i = 0 To K - 1
            embeddingsNearestK.Add(embeddingsK(i), vectK(i))
        Next

        Return embeddingsNearestK

    End Function

    ''' <summary>
    ''' Returns the stored array itself, so a caller writing to it changes the stored vector.
    ''' Nothing marks an unknown token, which FindNearest checks.
    ''' </summary>
    Public Function GetVector(ByVal embedding As String) As Single()

        If Not vectors.ContainsKey(embedding) Then
            Return Nothing
        End If

        Return vectors(embedding)

    End Function

    ''' <summary>
    ''' Reads a binary file holding two Int32 values (record count, then dimensions). For each
    ''' record it then reads a length-prefixed string, as BinaryReader.ReadString expects, followed
    ''' by Dimensions single-precision floats. Each vector is normalized before storage; existing
    ''' entries stay, and a token seen again is overwritten. FileMode.Open requires the file to
    ''' exist.
    ''' </summary>
    Public Sub Load(ByVal fileName As String)

        Dim j As Long
        Dim vector_V() As Single
        Dim loadingFile As String = fileName
        Dim i As Object
        Dim token As String

        Using brT As New BinaryReader(File.Open(loadingFile, FileMode.Open))

            lines = brT.ReadInt32()
            Dimensions = brT.ReadInt32()

            For i = 0 To lines - 1

                token = brT.ReadString()
                ' Allocates a fresh array per token because the dictionary stores the array
                ' reference; one reused buffer would leave every token pointing at the last vector
                ' read.
                ReDim vector_V(Dimensions - 1)

                For j = 0 To Dimensions - 1
                    vector_V(j) = brT.ReadSingle()
                Next

                normalize_V(vector_V)
                vectors(token) = vector_V

            Next

        End Using

    End Sub

    ''' <summary>
    ''' Scales the vector in place to length 1 by dividing each component by the square root of the
    ''' sum of squares: (3,4) has length 5 and becomes (0.6,0.8). An all-zero vector divides 0 by 0,
    ''' so every component becomes NaN. The method reads the Dimensions field, which Load sets
    ''' before the first call.
    ''' </summary>
    Private Sub normalize_V(ByVal embeddingVector() As Single)

        Dim lenght As Single = 0.0
        Dim i As Long
        Dim n As Long

        For i = 0 To Dimensions - 1
            lenght += embeddingVector(i) * embeddingVector(i)
        Next

        lenght = CSng(Math.Sqrt(lenght))

        For n = 0 To Dimensions - 1
            embeddingVector(n) /= lenght
        Next

    End Sub

#End Region ' "Methods"

End Class

''' <summary>
''' Module fields hold TrainMap's state between its phases, including loop counters such as row, col
''' and k and the parse buffer token. These are shared by the phases that run one after another.
''' </summary>
Module SomTrainer

    Dim learningRate As Double
    Dim radius As Double
    Dim decay As Double
    Dim numRecords As Integer
    Dim numValues As Integer
    Dim numCols As Integer
    Dim numRows As Integer
    Dim mapCols As Integer
    Dim mapRows As Integer
    Dim totalCells As Single
    Dim numEpochs As Integer
    Dim randomSeed As Integer
    Dim col As Integer
    Dim row As Integer
    Dim lineText As String
    Dim charPos As Integer
    Dim skipToken As Integer
    Dim lastWasSeparator As Integer
    Dim token As String
    Dim maxSide As Integer
    Dim k As Single
    Dim stepCount As Integer
    Dim totalError As Single
    Dim epoch As Integer
    Dim bestDistance As Single
    Dim nodeX As Integer
    Dim nodeY As Integer
    Dim distance As Double
    Dim partialSum As Single
    Dim neighbourhood As Single
    Dim alpha As Double
    Dim nx As Integer
    Dim ny As Integer
    Dim outputLine As String
    Dim spareText As String
    Dim spareValue As Single
    Dim tempFile As String
    Dim colsText As Integer
    Dim rowsText As Integer
    Dim winnerX As Integer
    Dim winnerY As Integer

    ''' <summary>
    ''' size sets both sides of a square grid. Arrays are dimensioned with upper bound equal to the
    ''' count and used from index 1, so index 0 stays unused.
    ''' </summary>
    Public Sub TrainMap(ByRef size As Object)

        ' Calling Rnd(-1) and then Randomize with a fixed number restarts the generator at a fixed
        ' seed, so the initial weights repeat on every run.
        Rnd(-1)
        Randomize(0)
        FileClose(1)
        ' The first two inputs are the record count and the values per record; with no records,
        ' the message shows and End stops the whole application.
        FileOpen(1, AppUtilities.NetworkTimeText & "\som_input.txt", OpenMode.Input)
        Input(1, numRecords)
        Input(1, numValues)
        If Not (numRecords > 0) Then
            MsgBox("No records to process.")
            End
        End If
        learningRate = 0.3
        radius = 4
        decay = 0.999
        numCols = CInt(size)
        numRows = CInt(size)
        colsText = CInt(Str(numCols))
        rowsText = CInt(Str(numRows))
        mapCols = numCols
        mapRows = numRows
        totalCells = 50 * mapCols * mapRows
        numEpochs = CInt(Int(totalCells / numRecords))
        randomSeed = 1
        numEpochs = 60

        Dim dirResult As String
        Dim data(numRecords, numValues) As Single
        Dim labels(numRecords) As String
        Dim weights(numCols, numRows, numValues) As Single
        Dim counts(numCols, numRows) As Integer
        Dim winnerXs(numRecords), winnerYs(numRecords) As Integer
        Dim maxValues(numValues), minValues(numValues) As Single
        col = 0
        Dim table As DataTable
        Dim tableName As String
        Dim newRow As DataRow

        ' Splits each line on commas into data(row, 1..). Consecutive commas add no empty column,
        ' so later values shift left. A line with more values than numValues indexes past the
        ' array and raises an error, since error trapping starts later. Val turns non-numeric text
        ' into 0.
        For row = 1 To numRecords
            lineText = LineInput(1)
            For charPos = 1 To Len(lineText)
                If Mid(lineText, charPos, 1) = "," Then
                    If skipToken = 0 And lastWasSeparator = 0 And token <> "" Then
                        col = col + 1
                        data(row, col) = Val(token)
                        token = ""
                    End If
                    If lastWasSeparator = 0 Then
                        lastWasSeparator = 1
                    End If
                Else
                    skipToken = 0
                    token &= Mid(lineText, charPos, 1)
                    lastWasSeparator = 0
                End If
            Next
            ' The last value has no trailing comma, so it is stored after the line ends.
            If token <> "" Then
                col = col + 1
                data(row, col) = Val(token)
                token = ""
            End If
            col = 0
        Next
        FileClose(1)

        For col = 1 To numValues
            maxValues(col) = -10000000
            minValues(col) = 10000000
        Next

        For row = 1 To numRecords
            For col = 1 To numValues
                If data(row, col) > maxValues(col) Then
                    maxValues(col) = data(row, col)
                End If
                If data(row, col) < minValues(col) Then
                    minValues(col) = data(row, col)
                End If
            Next
        Next

        If mapCols > mapRows Then
            maxSide = mapCols
        Else
            maxSide = mapRows
        End If

        ' Each weight starts at a value from Rnd, at least 0 and below 1.
        For row = 1 To mapCols
            For col = 1 To mapRows
                For k = 1 To numValues
                    weights(row, col, k) = Rnd(randomSeed)
                Next
            Next
        Next

        stepCount = 0
        totalError = 0
        ' From here until the labels are made, any runtime error moves on to the next statement
        ' instead of stopping the sub.
        On Error Resume Next
        epoch = 0
        ' Each epoch presents every record once. stepCount keeps counting across epochs, so the
        ' neighbourhood and alpha below shrink over the first thousand presentations overall, not
        ' per epoch.
        Do
            totalError = 0
            For row = 1 To numRecords
                stepCount = stepCount + 1
                winnerX = 0
                winnerY = 0
                bestDistance = 100000
                For nodeX = 1 To mapCols
                    For nodeY = 1 To mapRows
                        distance = 0
                        partialSum = 0
                        For k = 1 To numValues
                            distance += (data(row, k) - weights(nodeX, nodeY, k)) ^ 2
                        Next
                        distance = Math.Sqrt(distance)
                        ' And binds tighter than Or, so the first node is always accepted and the
                        ' winner is never left at 0.
                        If distance < bestDistance Or nodeX = 1 And nodeY = 1 Then
                            bestDistance = distance
                            winnerX = nodeX
                            winnerY = nodeY
                        End If
                    Next
                Next
                totalError += bestDistance
                learningRate *= decay
                radius *= decay
                ' The neighbourhood radius falls linearly with stepCount and never drops below 1:
                ' with maxSide 10 it is about 11 at step 1 and about 6.01 at step 500.
                If CSng(maxSide) * CSng(1001 - stepCount) / 1000.0 + 0.9999999999 > 1 Then
                    neighbourhood = CSng(maxSide) * CSng(1001 - stepCount) / 1000.0 + 0.9999999999
                Else
                    neighbourhood = 1
                End If
                ' The learning rate is 0.9 at step 0 and falls by 0.0009 per step, reaching 0.45
                ' at step 500; from step 989 on it is held at 0.01.
                If 0.9 * (1 - CSng(stepCount) / 1000.0) > 0.01 Then
                    alpha = 0.9 * (1 - CSng(stepCount) / 1000.0)
                Else
                    alpha = 0.01
                End If
                ' The Integer counters take the rounded Single bounds, so winner column 3 with
                ' neighbourhood 6.01 visits columns -3 to 9. Cells off the grid are skipped, and
                ' each cell in the square moves toward the record by alpha times the difference.
                For nx = winnerX - neighbourhood To winnerX + neighbourhood
                    For ny = winnerY - neighbourhood To winnerY + neighbourhood
                        If nx < 1 Or nx > mapCols Then
                        Else
                            If ny < 1 Or ny > mapRows Then GoTo 700
                            For k = 1 To numValues
                                weights(nx, ny, k) = weights(nx, ny, k) + alpha * (data(row, k) - weights(nx, ny, k))
                            Next
                        End If
700:
                    Next
                Next
            Next
            epoch = epoch + 1
        Loop Until epoch = numEpochs

        ' After training, each record is assigned to the cell with the smallest mean squared
        ' difference, which ranks cells the same way as the Euclidean distance used in training.
        ' No starting node is forced here, so a record whose every score is 100000 or more keeps
        ' winner 0.
        For row = 1 To numRecords
            winnerX = 0
            winnerY = 0
            bestDistance = 100000
            For nodeX = 1 To mapCols
                For nodeY = 1 To mapRows
                    distance = 0
                    partialSum = 0
                    For k = 1 To numValues
                        distance += (data(row, k) - weights(nodeX, nodeY, k)) ^ 2
                    Next
                    distance /= CSng(numValues)
                    If distance < bestDistance Then
                        bestDistance = distance
                        winnerX = nodeX
                        winnerY = nodeY
                    End If
                Next
            Next
            winnerXs(row) = winnerX
            winnerYs(row) = winnerY
        Next

        ' Tallies how many records each cell won.
        For row = 1 To mapCols
            For col = 1 To mapRows
                counts(row, col) = 0
                For k = 1 To numRecords
                    If winnerXs(k) = row And winnerYs(k) = col Then
                        counts(row, col) = counts(row, col) + 1
                    End If
                Next
            Next
        Next

        For row = 1 To numRecords
            ' The label puts the column after the row, padded to the digits of the map side: cell
            ' (3,5) gives "35", which is written as "035" to the output file and stored as 35 in
            ' the table.
            labels(row) = CStr(winnerXs(row) * CInt(10 ^ Len(CStr(mapRows))) + winnerYs(row))
        Next

        On Error GoTo 0
        FileClose(2)
        FileOpen(2, AppUtilities.NetworkTimeText & "\som_output.txt", OpenMode.Output)
        row = 0
        For row = 1 To numRecords
            ' Left-pads labels with zeros to at least three characters and keeps longer labels
            ' whole. Each line is the label followed by a comma, and one extra comma line ends the
            ' file.
            outputLine = Right("00" & labels(row), Math.Max(3, Len(labels(row))))
            Print(2, outputLine)
            PrintLine(2, ",")
        Next
        PrintLine(2, ",")
        FileClose(2)

        ' The table is emptied before the new rows are bulk-copied, so afterwards it holds only
        ' this run's labels, keyed by record number.
        AppUtilities.RunConditionalUpdate("SOM_CLUSTERS")
        AppUtilities.CommandText = "DELETE FROM SOM_CLUSTERS"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        table = New DataTable
        table.Columns.Add("ID")
        table.Columns.Add("CLUSTER")
        row = 0
        For row = 1 To numRecords
            newRow = table.NewRow()
            newRow("ID") = row
            newRow("CLUSTER") = CDbl(labels(row))
            table.Rows.Add(newRow)
        Next
        tableName = "SOM_CLUSTERS"
        AppUtilities.BulkCopyValue(table, tableName)

        ' Dir returns an empty string when no file matches, so Kill runs only when the output file
        ' exists; the text file is removed once its labels are in the table.
        tempFile = AppUtilities.NetworkTimeText & "\som_output.txt"
        dirResult = Dir(tempFile, FileAttribute.Normal)
        If dirResult <> "" Then
            Kill(tempFile)
        End If

    End Sub

End Module

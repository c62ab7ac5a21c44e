' Trains 50-value word vectors by averaging the vectors of nearby words to predict each word,
' scored against negative samples, then writes the vectors to two binary files. Train runs the
' steps in a fixed order: the sigmoid table, both vector sets and the sampling table are built
' from wf, and TrainModel reads all of them. TrainModel makes five passes over the training file
' and adjusts both vector sets in place for every kept word. The raw input vectors are saved
' first, then length-normalized copies go to a second file and to AppUtilities.SensorReadings.
Imports System.IO

Partial Friend NotInheritable Class WordEmbeddingTrainer
    ''' <summary>
    ''' Input vectors, one 50-value array per vocabulary word, started at random; these are the
    ''' vectors that get saved.
    ''' </summary>
    Dim Wv As New Dictionary(Of String, Single())
    ''' <summary>
    ''' Output vectors, used only in training to score a context average against the true word and
    ''' the negative samples; they start at zero.
    ''' </summary>
    Dim Wv0 As New Dictionary(Of String, Single())
    ''' <summary>
    ''' Count per word; its keys define the vocabulary, and training drops any word not found here.
    ''' </summary>
    Dim wf As New Dictionary(Of String, Integer)
    ''' <summary>
    ''' Precomputed sigmoid for inputs from -6 to just under 6, so training looks up a value instead
    ''' of calling Math.Exp.
    ''' </summary>
    Dim ExpTable As Single() = New Single(999) {}
    Dim words As Long = 0
    Public Shared MinCount As Integer = 5
    ''' <summary>
    ''' Fixed seed, so initial vectors, subsampling and negative draws repeat from run to run on the
    ''' same input.
    ''' </summary>
    Dim Rndm As New Random(10)
    ''' <summary>
    ''' Each word repeated in proportion to its count raised to 0.75, so a uniform index draws
    ''' frequent words more often, but less than in proportion to their counts.
    ''' </summary>
    Dim WordTable As String()

    Public Sub Train(ByVal TrainFileName As String, ByVal VocabFileName As String, ByVal OutputFileName As String)

        ' --- manages the training, from the vocabulary to the saved vectors
        InitializeExpTable()
        ReadWordFreq(TrainFileName)
        ' InitializeNet and CreateSynApprox build from whatever wf holds at this point, so they
        ' must follow ReadWordFreq.
        InitializeNet()
        CreateSynApprox()

        TrainModel(TrainFileName)
        SaveWordVectors(VocabFileName)
        RemapToNewLabels(OutputFileName)
    End Sub

    Private Sub InitializeExpTable()
        ' --- initializes an array with fixed values
        For n As Integer = 0 To 999
            ' x runs from -6 at n = 0 up to 5.988 at n = 999; n = 500 gives x = 0.
            ExpTable(n) = Math.Exp((n / 1000 * 2 - 1) * 6)
            ' e^x/(e^x+1) is the sigmoid, so entry 500 is 0.5 and entry 0 is about 0.0025.
            ExpTable(n) /= (ExpTable(n) + 1)
        Next
    End Sub

    Private Sub InitializeNet()
        ' --- creates the input vectors at random and the output vectors at zero
        For Each a As Object In wf.Keys
            ' Wv and Wv0 get exactly the keys of wf, so the lookups in TrainModel for kept or
            ' sampled words find an entry.
            Wv.Add(a, New Single(49) {})
            Wv0.Add(a, New Single(49) {})
            For x As Integer = 0 To 49
                Wv(a)(x) = CSng(Rndm.NextDouble) - 0.5F
            Next
        Next
    End Sub

    Private Sub SaveWordVectors(ByVal filename As String)
        ' Layout: word count and dimension as 32-bit integers, then per word a length-prefixed
        ' string and 50 singles; FileMode.Create overwrites any existing file.
        Using writer As New BinaryWriter(File.Open(filename, FileMode.Create))
            writer.Write(wf.Count())
            writer.Write(50)
            For Each w As Object In Wv
                writer.Write(w.Key)
                For c As Integer = 0 To 49
                    writer.Write(w.Value(c))
                Next c
            Next
        End Using
    End Sub

    Private Sub RemapToNewLabels(ByVal TargetFile As String)
        ' --- stores the words and their normalized vectors in arrays and in TargetFile
        Dim WordArray As Single(,)
        Dim wl As String()

        ' --- copies the vectors into the shared dictionary
        AppUtilities.SensorReadings = Wv.ToDictionary(Function(key) key.Key, Function(value) value.Value)

        ' wl and WordArray are filled in Wv's enumeration order, so row b pairs each word with its
        ' vector.
        ReDim wl(Wv.Count - 1)
        ReDim WordArray(Wv.Count - 1, 49)

        Dim b As Integer = 0
        For Each a As Object In Wv
            wl(b) = a.Key()

            ' --- normalizes the vector
            Dim vector(49) As Single
            ' Copies into a fresh array, so Normalize changes only this copy and Wv keeps its raw
            ' values.
            For c As Long = 0 To 49
                vector(c) = a.Value(c)
            Next
            Normalize(vector)
            AppUtilities.SensorReadings(a.Key()) = vector

            For c As Integer = 0 To 49
                WordArray(b, c) = vector(c)
            Next

            b += 1
        Next

        ' --- writes the words and their normalized vectors to TargetFile, in the layout of
        ' SaveWordVectors that WordVectors.Load reads
        Using writer As New BinaryWriter(File.Open(TargetFile, FileMode.Create))
            writer.Write(wl.Length)
            writer.Write(50)
            For b = 0 To wl.Length - 1
                writer.Write(wl(b))
                For c As Integer = 0 To 49
                    writer.Write(WordArray(b, c))
                Next
            Next
        End Using
    End Sub

    Private Sub Normalize(ByVal vector As Single())
        ' --- divides the vector by its length
        Dim total As Single = 0
        For c As Long = 0 To 49
            total += vector(c) * vector(c)
        Next
        ' Example: a vector starting 3, 4 with zeros after has length 5 and becomes 0.6, 0.8,
        ' 0...; an all-zero vector divides 0 by 0 and every entry becomes NaN.
        total = CSng(Math.Sqrt(total))
        For c As Long = 0 To 49
            vector(c) /= total
        Next
    End Sub

    Private Sub CreateSynApprox()
        '--- builds the sampling table, raising word frequencies to the power 0.75
        Dim set_ As New List(Of String)
        Dim v As Integer

        For Each a As Object In wf
            ' Fix truncates: a count of 16 gives 8 entries, and counts of 1 and 2 each give 1.
            v = CInt(Fix(Math.Pow(a.Value, 0.75)))
            For n As Integer = 0 To v - 1
                set_.Add(a.Key)
            Next
        Next

        WordTable = set_.ToArray()
    End Sub

    Private Sub TrainModel(ByVal TrainFileName As String)
        Dim CurrentWord As String
        Dim wordnumber As Integer
        Dim wordcount As Integer = 0
        Dim WordCountActual As Long = 0
        Dim pos As Integer
        Dim Word As String
        ' The rate falls linearly over all five passes, with a floor of 0.000005.
        Dim alpha As Single = 0.05F
        Dim nm As Integer
        Dim neu1 As Single() = New Single(49) {}

        Dim neu1e As Single() = New Single(49) {}
        Dim StartOfSentence As Integer = 0
        Dim sentence As New List(Of String)
        Dim wordcount0 As Integer = 0
        Dim TimePoint As DateTime = DateTime.Now

        ' --- reads the training file once per iteration
        For iter As Integer = 0 To 4
            Using reader As New StreamReader(TrainFileName)
                Do
                    ' --- computes training alpha
                    If (wordcount - wordcount0 > 10000) Then
                        ' Runs once more than 10000 known words have been read since the last
                        ' refresh.
                        WordCountActual += wordcount - wordcount0
                        wordcount0 = wordcount
                        Dim elapsed As Integer
                        Dim Kwps As Single
                        Dim wpss As Single
                        Dim now As DateTime = DateTime.Now
                        elapsed = CInt((now - TimePoint).TotalSeconds) + 1
                        Kwps = (WordCountActual * 100.0F) / (5 * words)
                        wpss = (WordCountActual / CSng(elapsed)) / 1000

                        ' Example: with words = 1,000,000 and 2,500,000 words counted across
                        ' passes, alpha = 0.05*(1-2500000/5000001), about 0.025.
                        alpha = 0.05F * (1 - (WordCountActual / CSng(5 * words + 1)))

                        If alpha < 0.05F * 0.0001 Then alpha = 0.05F * 0.0001
                    End If

                    If sentence.Count = 0 Then

                        ' --- interrupts processing at the end of the file
                        If reader.EndOfStream Then
                            ' Sets progress to exactly iter+1 full passes, covering words read
                            ' since the last refresh, and restarts the per-pass counters.
                            WordCountActual = words * (iter + 1)
                            wordcount = 0
                            wordcount0 = 0
                            sentence.Clear()
                            Exit Do
                        End If

                        ' --- initializes a new sentence
                        sentence.Clear()
                        StartOfSentence = 0
                        ' Each line is one sentence, so the window never crosses lines; if every
                        ' word is dropped, sentence stays empty and the next loop pass reads
                        ' another line.
                        Dim line As String = reader.ReadLine()
                        Dim lineWords As String() = line.Split(" "c)

                        ' --- skips unknown words and subsamples frequent ones
                        For Each wordObj As Object In lineWords
                            If wordObj.Length = 0 Then
                                Continue For

                            ElseIf Not wf.ContainsKey(wordObj) Then
                                Continue For
                            Else
                                ' Counts every known word, including ones subsampling then drops,
                                ' so progress tracks the file rather than the kept words.
                                wordcount += 1
                                ' f is a keep probability: with 0.001*words = 1000, a word seen
                                ' 1000 times gives (1+1)*1 = 2 and is always kept, while one seen
                                ' 100,000 times gives (10+1)*0.01 = 0.11.
                                Dim f As Double = ((Math.Sqrt(wf(wordObj) / (0.001F * words))) + 1) * (0.001F * words) / wf(wordObj)
                                If f < Rndm.NextDouble() Then
                                    Continue For
                                Else
                                    sentence.Add(wordObj)
                                End If
                            End If

                        Next
                    End If

                    If sentence.Count <> 0 Then
                        ' Each Do loop pass trains one center word, at StartOfSentence, and then
                        ' advances.
                        CurrentWord = sentence(StartOfSentence)

                        ' --- re-initializes
                        For c As Integer = 0 To 49
                            neu1(c) = 0.0F
                        Next

                        For c As Integer = 0 To 49
                            neu1e(c) = 0.0F
                        Next

                        ' --- sums the vectors of the context words around the current word
                        wordnumber = 0
                        ' Offsets -5 to +5 around the center, skipping the center and positions
                        ' outside the sentence; with no context word, nothing is trained for this
                        ' center.
                        For w As Integer = 0 To 10
                            If w = 5 Then
                                Continue For
                            Else
                                pos = StartOfSentence - 5 + w
                                If pos < 0 Then
                                    Continue For
                                ElseIf pos >= sentence.Count Then
                                    Continue For
                                Else
                                    Word = sentence(pos)
                                    Dim Wvv As Single()

                                    Wvv = Wv(Word)
                                    For c As Integer = 0 To 49
                                        neu1(c) += Wvv(c)
                                    Next

                                    wordnumber += 1
                                End If
                            End If
                        Next

                        ' --- computes negative sampling
                        If wordnumber > 0 Then
                            For c As Integer = 0 To 49
                                neu1(c) /= wordnumber
                            Next

                            ' d = 0 scores the true word with label 1; d = 1 to 5 draw negatives
                            ' with label 0, skipping draws equal to the center, so there may be
                            ' fewer than five.
                            For d As Integer = 0 To 5
                                If d = 0 Then
                                    Word = CurrentWord
                                    nm = 1
                                Else
                                    Word = WordTable(Rndm.Next(WordTable.Length))
                                    If Word = CurrentWord Then
                                        Continue For
                                    Else
                                        nm = 0
                                    End If
                                End If
                                Dim Wv0v As Single()
                                Dim sum_ As Single = 0
                                Dim g As Single = 0

                                ' Wv0v refers to the array held in Wv0, so the update below
                                ' changes the output vector in place.
                                Wv0v = Wv0(Word)

                                For c As Integer = 0 To 49
                                    sum_ += neu1(c) * Wv0v(c)
                                Next

                                ' Beyond ±6 the sigmoid is taken as exactly 1 or 0, so g = (label
                                ' - sigmoid)*alpha reduces to (nm-1)*alpha or nm*alpha.
                                If sum_ > 6 Then
                                    g = (nm - 1) * alpha
                                ElseIf sum_ < -6 Then
                                    g = (nm - 0) * alpha
                                Else
                                    ' Index (sum_+6)*83 maps [-6, 6] to 0..996; sum_ = 0 gives
                                    ' index 498, about 0.494, so for the true word g is about
                                    ' 0.506*alpha.
                                    g = (nm - ExpTable(CInt(Math.Truncate((sum_ + 6) * 83)))) * alpha
                                End If

                                ' --- propagates errors output to hidden
                                For c As Integer = 0 To 49
                                    ' Gathers the error from the output vector before this
                                    ' sample's update, which is why this loop precedes the next
                                    ' one.
                                    neu1e(c) += g * Wv0v(c)
                                Next

                                ' --- learns weights hidden to output
                                For c As Integer = 0 To 49
                                    Wv0v(c) += g * neu1(c)
                                Next

                            Next

                            ' --- propagates hidden to input
                            For w As Integer = 0 To 10
                                If w = 5 Then
                                    Continue For
                                Else
                                    pos = StartOfSentence - 5 + w
                                    If pos < 0 Then
                                        Continue For
                                    ElseIf pos >= sentence.Count Then
                                        Continue For
                                    Else
                                        Word = sentence(pos)
                                        Dim wwVvv As Single()
                                        wwVvv = Wv(Word)
                                        For c As Integer = 0 To 49
                                            ' The summed error is added in full to each context
                                            ' word, not divided by the number of context words.
                                            wwVvv(c) += neu1e(c)
                                        Next
                                    End If
                                End If
                            Next
                        End If

                        ' --- moves to the next word and clears the finished sentence
                        StartOfSentence += 1
                        ' After the last word has been the center, emptying the sentence makes the
                        ' next pass read a new line.
                        If StartOfSentence >= sentence.Count Then
                            sentence.Clear()
                        End If

                    End If

                Loop

            End Using
        Next

    End Sub

End Class

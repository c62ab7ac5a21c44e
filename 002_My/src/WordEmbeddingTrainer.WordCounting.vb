Imports System.IO

Partial Friend NotInheritable Class WordEmbeddingTrainer

    Private Sub ReadWordFreq(ByVal TrainFileName As String)
        ' --- counts every word of the training file, split on spaces as TrainModel splits it
        Dim counts As New Dictionary(Of String, Integer)
        Using reader As New StreamReader(TrainFileName)
            Do While Not reader.EndOfStream
                For Each token As String In reader.ReadLine().Split(" "c)
                    If token.Length = 0 Then Continue For
                    If counts.ContainsKey(token) Then
                        counts(token) += 1
                    Else
                        counts.Add(token, 1)
                    End If
                Next
            Loop
        End Using

        ' --- keeps the words seen at least MinCount times; words is the number of kept tokens
        wf.Clear()
        words = 0
        For Each pair As KeyValuePair(Of String, Integer) In counts
            If pair.Value >= MinCount Then
                wf.Add(pair.Key, pair.Value)
                words += pair.Value
            End If
        Next
    End Sub

End Class

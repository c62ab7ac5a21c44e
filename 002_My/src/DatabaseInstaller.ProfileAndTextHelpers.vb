' Loads an embedded semicolon-separated word list into a table and hands it to AppUtilities for
' bulk copy, maps a retry counter to a language profile name and a list index, and offers small
' text helpers for scanning a file for long tokens, collecting regex matches, mapping words
' through a dictionary and joining strings. The routines share state only through AppUtilities
' fields such as RetryCount, ActiveProfile, ActiveIndex, IsResizing and LastErrorCode. ResolveMode
' must run after RetryCount is set, and LoadResourceTable needs a resource embedded under the
' exact name it requests.
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports System.Text.RegularExpressions

Partial Friend Module DatabaseInstaller

    ''' <summary>
    ''' Reads the embedded resource named prevalence.csv line by line and splits each line on
    ''' semicolons into the word and prevalence columns. Both columns are string-typed because they
    ''' are added without a type, so "casa;12" becomes a row with word "casa" and prevalence "12". A
    ''' line with more than two fields makes the ItemArray assignment throw, and a line with one
    ''' field leaves prevalence null. If no resource has that name, the stream is Nothing and the
    ''' StreamReader constructor throws.
    ''' </summary>
    Public Sub LoadResourceTable()
        Dim dt As DataTable
        Dim Pipe As String = String.Empty
        Dim rigax As String = String.Empty
        Dim assembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim resourceNames As New List(Of String)(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceNames())
        Pipe = String.Empty
        Pipe = String.Join(String.Empty, New String() {assembly.GetName().Name, String.Empty, Pipe})
        Pipe = "prevalence.csv"
        AppUtilities.CommandText = "prevalence.csv"
        ' The command runs before the table is filled, so its effect stands even if reading the
        ' resource later fails.
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        dt = New DataTable()
        Dim stream As Stream = assembly.GetManifestResourceStream(Pipe)
        Using stream
            Using reader As New StreamReader(stream)
                Dim dataTable As New DataTable()
                dt.Columns.Add("word")
                dt.Columns.Add("prevalence")
                Dim i As Long = 0
                While reader.Peek <> -1
                    rigax.Split(";"c)
                    rigax = reader.ReadLine()
                    Dim row As DataRow = dt.[NewRow]()
                    row.ItemArray = rigax.Split(";"c)
                    dt.Rows.Add(row)
                    i += 1
                End While
                Dim Context As String = "prevalence"
                ' The table reaches BulkCopyValue only after every line has been read, so an
                ' exception while reading means this call copies nothing.
                AppUtilities.BulkCopyValue(dt, Context)
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Maps RetryCount 1 to 6 to a profile name, and any other value leaves ActiveProfile as it
    ''' was. ActiveIndex is then set by checking four lists in order, so the last list that holds
    ''' the name wins. For example, Italiano is in the first and fourth lists and gives 4, while
    ''' Portuguese 2 is only in the first list and gives 1. A name that is in none of the lists
    ''' leaves ActiveIndex unchanged.
    ''' </summary>
    Public Sub ResolveMode()
        Dim C1 As List(Of String)
        Dim c2 As List(Of String)
        Dim C3 As List(Of String)
        Dim c4 As List(Of String)
        Select Case AppUtilities.RetryCount
            Case 1
                AppUtilities.ActiveProfile = "Italiano"
            Case 2
                AppUtilities.ActiveProfile = "Francese"
            Case 3
                AppUtilities.ActiveProfile = "Tedesco"
            Case 4
                AppUtilities.ActiveProfile = "Portuguese 2"
            Case 5
                AppUtilities.ActiveProfile = "Indonesian_Bahasa"
            Case 6
                AppUtilities.ActiveProfile = "Inglese"
        End Select

        C1 = New List(Of String)() From {
             "Italiano",
             "Tedesco",
             "Inglese",
             "Francese",
             "Norwegian_Norsk",
           "Indonesian_Bahasa",
           "Portuguese 2"
        }

        c2 = New List(Of String)() From {
            "Ital_stop",
            "Germ_stop",
            "Engl_stop",
            "Fren_stop",
            "Norw_stop",
            "Indo_stop",
            "Port_stop",
            "Pola_stop",
            "Spag_stop"}

        C3 = New List(Of String)() From {
                    "Italian",
                    "German",
                    "English",
                    "French",
                    "NorwegianNorsk",
                    "Portuguese",
                    "",
                    "",
                    "",
                    "",
                    "",
                    "",
                    "",
                    "",
                    "",
                    ""}

        c4 = New List(Of String)() From {"Italiano",
    "Tedesco", "Inglese", "Francese",
    "Norwegian_Norsk", "Indonesian_Bahasa"}

        For Each kj In C1
            If kj = AppUtilities.ActiveProfile Then AppUtilities.ActiveIndex = 1
        Next

        For Each kj In c2
            If kj = AppUtilities.ActiveProfile Then AppUtilities.ActiveIndex = 2
        Next

        For Each kj In C3
            If kj = AppUtilities.ActiveProfile Then AppUtilities.ActiveIndex = 3
        Next

        For Each kj In c4
            If kj = AppUtilities.ActiveProfile Then AppUtilities.ActiveIndex = 4
        Next

    End Sub

    Public Sub ResetValue(ByRef value As String)
    End Sub

    ''' <summary>
    ''' Reads the whole file as Windows-1252 but scans only its first 1000 characters. The text is
    ''' split into tokens with empty entries dropped. The first token longer than 50 characters is
    ''' written to longToken, and found is set to True. If no token qualifies, longToken and found
    ''' keep whatever the caller passed in.
    ''' </summary>
    Public Sub FindLongToken2(ByRef filePath As String, ByRef longToken As String, ByRef found As Boolean)
        Dim i As Integer
        Dim text As String
        Dim reader As New StreamReader(filePath, Encoding.GetEncoding(1252))
        text = String.Empty
        text = reader.ReadToEnd()
        text = Left(text, 1000)
        Dim wordIndex As New Dictionary(Of String(), Integer)(New AppUtilities.ArrayComparer(Of String)())
        Dim separators As String = String.Empty
        Dim tokens As String()
        If Not AppUtilities.IsResizing Then
            separators = ""
        Else
            separators = ""
        End If
        tokens = text.Split(separators.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
        Try
            For i = 0 To tokens.Length - 1
                If Len(tokens(i)) > 50 Then
                    found = True
                    longToken = tokens(i)
                    ' The reader is disposed here and again after the loop, so both exit paths
                    ' release the file.
                    reader.Dispose()
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        reader.Dispose()
    End Sub

    ''' <summary>
    ''' Returns an empty list for null or empty input. Otherwise it returns one entry per regex
    ''' match, in match order, taken from the group named by pattern.
    ''' </summary>
    Public Function MatchGroupValues(input As String, groupIndex As Integer) As List(Of String)
        Dim result As New List(Of String)
        If Not String.IsNullOrEmpty(input) Then
            Dim pattern As String = ""
            Dim regexText As String = String.Format("", pattern, groupIndex)
            result = Regex.Matches(input, regexText, RegexOptions.Multiline Or RegexOptions.CultureInvariant).OfType(Of Match)().Select(Function(m) m.Groups(pattern).Value).ToList()
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the text of each match of the pattern in input, in the order found. No matches gives
    ''' an empty array.
    ''' </summary>
    Public Function ExtractMatches(input As String) As String()
        Dim matches As MatchCollection = Regex.Matches(input, "")
        Dim matchList As IEnumerable(Of Match) = matches.Cast(Of Match)()
        Dim values As String() = matchList.Select(Function(m) m.Value).ToArray()
        Return values
    End Function

    ''' <summary>
    ''' Lowercases each word before lookup, so a map key matches only if it is stored in lowercase.
    ''' The output keeps the input's order and length. With map {"ciao" -&gt; "hello"}, the input
    ''' {"Ciao", "mondo"} becomes {"hello", "mondo"}, and the unmatched word keeps its original
    ''' case.
    ''' </summary>
    Public Function MapValues(words As String(), map As Dictionary(Of String, String)) As String()
        Dim result As New List(Of String)
        For Each word As String In words
            Dim key As String = word.ToLower()
            If map.ContainsKey(key) Then
                result.Add(map(key))
            Else
                result.Add(word)
            End If
        Next
        Return result.ToArray()
    End Function

    ''' <summary>
    ''' If joining runs out of memory, a message box is shown and LastErrorCode becomes 999. The
    ''' function then returns Nothing because its result was never assigned.
    ''' </summary>
    Public Function JoinWithSeparator(values As String(), separator As String) As String
        Try
            JoinWithSeparator = String.Join(separator, values)
        Catch ex As OutOfMemoryException
            MsgBox("", MsgBoxStyle.OkOnly)
            AppUtilities.LastErrorCode = 999
        End Try
    End Function
End Module

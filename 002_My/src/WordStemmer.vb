''' <summary>
''' Stemming of words by removal of known prefixes and suffixes
''' </summary>
Public NotInheritable Class WordStemmer
    ''' <summary>
    ''' Every table here is used as a set: only keys are looked up, and each stored value is 1.
    ''' </summary>
    Private Shared hsh_stems_with_alef_ending As New Hashtable
    Private Shared hsh_stems_with_teh_ending As New Hashtable
    Private Shared hsh_stems_with_heh_ending As New Hashtable
    Private Shared hsh_stems_with_yeh_ending As New Hashtable
    Private Shared hsh_other_words As New Hashtable

    Private Shared hsh_suffix_exceptions As New Hashtable
    Private Shared hsh_prefix_exceptions As New Hashtable
    Private Shared hsh_known_stems As New Hashtable

    Private Shared hsh_prefixes As New Hashtable
    Private Shared hsh_suffixes As New Hashtable

    ''' <summary>
    ''' ProcessInputWords fills this with one line per input word, keyed by the word followed by a
    ''' tab and its result.
    ''' </summary>
    Private Shared hsh_stemming_results As New Hashtable
    ''' <summary>
    ''' Only the keys are read, as the words to stem.
    ''' </summary>
    Private Shared hsh_input_words As New Hashtable


    ''' <summary>
    ''' Stemming of a single word
    ''' </summary>
    Public Shared Sub StemWord(ByVal word As String, ByRef prefix As String, ByRef suffix As String, ByRef stem As String)

        Dim word_base As String
        Dim candidate_stem As String
        Dim sb_stem As System.Text.StringBuilder
        Dim word_without_prefix As String = Nothing
        ' All three ByRef results are written on every call. Prefix and suffix stay Nothing when
        ' nothing was stripped, and stem is then the input word.
        prefix = Nothing
        Dim i As Integer
        Dim str_stem As String
        Dim j As Integer
        Dim str_beginning As String
        Dim str_end As String
        Dim sb_pair As System.Text.StringBuilder
        Dim base_length As Integer
        Dim suffix_start As Integer
        Dim prefix_start As Integer = 0
        Dim rest_length As Integer
        Dim stem_length As Integer
        ' Here j is the prefix length, because prefix_start is 0. A word of 12 letters tries
        ' lengths 0 to 8, and a word of 5 letters tries 0 to 2, so at least three letters always
        ' remain. Words shorter than 3 letters skip the loop.
        Dim max_prefix_length As Integer = If(word.Length > 9, 9, word.Length - 2)
        Dim prefix_length As Integer

        'prefix removal
        For j = prefix_start To max_prefix_length - 1

            ' At j = 0 the empty string is tested. The loader drops empty fields, so the first
            ' real test is a one-letter prefix.
            str_beginning = word.Substring(prefix_start, j)

            If hsh_prefixes.Contains(str_beginning) Then

                ' Prefix exceptions are whole words. An exception word rejects every matching
                ' prefix and keeps all its letters.
                If Not hsh_prefix_exceptions.Contains(word) Then

                    prefix = str_beginning
                    rest_length = word.ToString.Length - str_beginning.Length
                    prefix_length = str_beginning.Length

                    If rest_length > 0 Then
                        word_without_prefix = word.Substring(prefix_length, rest_length)
                        ' The first accepted match ends the search, so the shortest listed prefix
                        ' wins.
                        Exit For
                    End If

                    prefix = Nothing
                    word_without_prefix = Nothing
                Else
                    prefix = Nothing
                    word_without_prefix = Nothing
                End If

            End If
        Next

        word_base = If(word_without_prefix Is Nothing, word, word_without_prefix)
        base_length = word_base.Length

        candidate_stem = Nothing
        suffix = Nothing

        ' Here i is the start index of the suffix. A base of 10 letters tries i = 3 to 9, which
        ' are suffixes of 7 down to 1 letter. A base of 5 letters tries i = 2 to 4. The stem
        ' therefore always keeps at least 2 letters, and the longest suffix is tried first.
        suffix_start = base_length - 7
        If suffix_start < 2 Then
            suffix_start = 2
        End If

        'suffix removal
        For i = suffix_start To base_length - 1

            str_end = word_base.Substring(i, base_length - i)

            If hsh_suffixes.Contains(str_end) Then

                ' A base that is already a known stem is never shortened.
                If Not hsh_known_stems.Contains(word_base) Then

                    ' The key is suffix, tab, word. This must match the format LoadResourceLists
                    ' stores for suffix exceptions, or no exception will ever match.
                    sb_pair = New System.Text.StringBuilder
                    sb_pair.Append(str_end)
                    sb_pair.Append(ControlChars.Tab.ToString)
                    sb_pair.Append(word_base.ToString)

                    If Not hsh_suffix_exceptions.Contains(sb_pair.ToString) Then

                        suffix = str_end
                        stem_length = word_base.ToString.Length - str_end.Length

                        If stem_length > 0 Then

                            ' Remove keeps the first stem_length letters. For example, a base of 6
                            ' letters with a 2-letter suffix gives a 4-letter stem.
                            str_stem = word_base.Remove(stem_length)
                            sb_stem = New System.Text.StringBuilder
                            ' At most one letter is restored. The lists are tried in the order
                            ' alef, teh, heh, yeh, and the first list holding the bare stem wins.
                            sb_stem.Append(str_stem)

                            'restoring the ending of the stem
                            If hsh_stems_with_alef_ending.Contains(str_stem.ToString) Then
                                sb_stem.Append("ا"c.ToString)
                            ElseIf hsh_stems_with_teh_ending.Contains(str_stem.ToString) Then
                                sb_stem.Append("ت"c.ToString)
                            ElseIf hsh_stems_with_heh_ending.Contains(str_stem.ToString) Then
                                sb_stem.Append("ہ"c.ToString)
                            ElseIf hsh_stems_with_yeh_ending.Contains(str_stem.ToString) Then
                                sb_stem.Append("ی"c.ToString)
                            End If

                            candidate_stem = sb_stem.ToString

                            ' Only a known stem stops the loop. Otherwise later, shorter matches
                            ' overwrite the result, and a later rejected match clears it, so the
                            ' shortest matching suffix decides.
                            If hsh_known_stems.Contains(candidate_stem) Then
                                Exit For
                            End If
                        Else
                            suffix = Nothing
                            candidate_stem = Nothing
                        End If
                    Else
                        suffix = Nothing
                        candidate_stem = Nothing
                    End If
                Else
                    suffix = Nothing
                    candidate_stem = Nothing
                End If

            End If
        Next

        ' With no accepted suffix the stem is word_base, so a stripped prefix still shortens the
        ' stem.
        If candidate_stem IsNot Nothing Then
            stem = candidate_stem.ToString
        Else
            stem = word_base
        End If

    End Sub


    ''' <summary>
    ''' Stemming of all input words
    ''' </summary>
    Public Shared Sub ProcessInputWords()

        ' The lists are reloaded on every call. The loader adds only keys not yet present, so
        ' repeated calls do not make Hashtable.Add throw on duplicates.
        hsh_stemming_results.Clear()
        LoadResourceLists()

        Dim sb_result As System.Text.StringBuilder
        Dim word As String
        Dim sb_line As System.Text.StringBuilder
        Dim word_base As String
        Dim candidate_stem As String
        Dim suffix As String
        Dim prefix As String
        Dim sb_stem As System.Text.StringBuilder
        Dim word_without_prefix As String
        Dim i As Integer
        Dim str_stem As String
        Dim base_length As Integer
        Dim j As Integer
        Dim str_beginning As String
        Dim str_end As String
        Dim sb_pair As System.Text.StringBuilder
        Dim suffix_start As Integer

        Dim enumerator As IDictionaryEnumerator = hsh_input_words.GetEnumerator

        While enumerator.MoveNext

            word = enumerator.Key.ToString

            word_without_prefix = Nothing
            prefix = Nothing

            Dim prefix_start As Integer = 0
            Dim rest_length As Integer
            Dim stem_length As Integer
            ' This repeats StemWord step for step. A change to either copy needs the same change
            ' in the other so that single and batch results agree.
            Dim max_prefix_length As Integer = If(word.Length > 9, 9, word.Length - 2)
            Dim prefix_length As Integer

            'prefix removal
            For j = prefix_start To max_prefix_length - 1

                str_beginning = word.Substring(prefix_start, j)

                If hsh_prefixes.Contains(str_beginning) Then

                    If Not hsh_prefix_exceptions.Contains(word) Then

                        prefix = str_beginning
                        rest_length = word.ToString.Length - str_beginning.Length
                        prefix_length = str_beginning.Length

                        If rest_length > 0 Then
                            word_without_prefix = word.Substring(prefix_length, rest_length)
                            Exit For
                        End If

                        prefix = Nothing
                        word_without_prefix = Nothing
                    Else
                        prefix = Nothing
                        word_without_prefix = Nothing
                    End If

                End If
            Next

            word_base = If(word_without_prefix Is Nothing, word, word_without_prefix)
            base_length = word_base.Length

            candidate_stem = Nothing
            suffix = Nothing

            suffix_start = base_length - 7
            If suffix_start < 2 Then
                suffix_start = 2
            End If

            'suffix removal
            For i = suffix_start To base_length - 1

                str_end = word_base.Substring(i, base_length - i)

                If hsh_suffixes.Contains(str_end) Then

                    If Not hsh_known_stems.Contains(word_base) Then

                        sb_pair = New System.Text.StringBuilder
                        sb_pair.Append(str_end)
                        sb_pair.Append(ControlChars.Tab.ToString)
                        sb_pair.Append(word_base.ToString)

                        If Not hsh_suffix_exceptions.Contains(sb_pair.ToString) Then

                            suffix = str_end
                            stem_length = word_base.ToString.Length - str_end.Length

                            If stem_length > 0 Then

                                str_stem = word_base.Remove(stem_length)
                                sb_stem = New System.Text.StringBuilder
                                sb_stem.Append(str_stem)

                                'restoring the ending of the stem
                                If hsh_stems_with_alef_ending.Contains(str_stem.ToString) Then
                                    sb_stem.Append("ا"c.ToString)
                                ElseIf hsh_stems_with_teh_ending.Contains(str_stem.ToString) Then
                                    sb_stem.Append("ت"c.ToString)
                                ElseIf hsh_stems_with_heh_ending.Contains(str_stem.ToString) Then
                                    sb_stem.Append("ہ"c.ToString)
                                ElseIf hsh_stems_with_yeh_ending.Contains(str_stem.ToString) Then
                                    sb_stem.Append("ی"c.ToString)
                                End If

                                candidate_stem = sb_stem.ToString

                                If hsh_known_stems.Contains(candidate_stem) Then
                                    Exit For
                                End If
                            Else
                                suffix = Nothing
                                candidate_stem = Nothing
                            End If
                        Else
                            suffix = Nothing
                            candidate_stem = Nothing
                        End If
                    Else
                        suffix = Nothing
                        candidate_stem = Nothing
                    End If

                End If
            Next

            sb_result = New System.Text.StringBuilder
            sb_line = New System.Text.StringBuilder

            ' A result line is written only when a prefix or a suffix was accepted. Otherwise the
            ' word is recorded as its own stem.
            If prefix IsNot Nothing OrElse suffix IsNot Nothing Then

                ' The prefix, stem and suffix fields are each introduced by a value from
                ' EnvironmentProbe.dgh and closed by the value for -354029541.
                sb_result.Append(EnvironmentProbe.dgh(-353855022))
                If prefix IsNot Nothing Then
                    sb_result.Append(prefix.ToString)
                Else
                    ' The same value for -354032587 fills an empty prefix slot and an empty suffix
                    ' slot.
                    sb_result.Append(EnvironmentProbe.dgh(-354032587).ToString)
                End If
                sb_result.Append(EnvironmentProbe.dgh(-354029541).ToString)

                sb_result.Append(EnvironmentProbe.dgh(-353855007))
                ' When only a prefix was stripped, candidate_stem is Nothing and the stem field is
                ' word_base.
                If candidate_stem IsNot Nothing Then
                    sb_result.Append(candidate_stem.ToString)
                Else
                    sb_result.Append(word_base.ToString)
                End If
                sb_result.Append(EnvironmentProbe.dgh(-354029541).ToString)

                sb_result.Append(EnvironmentProbe.dgh(-353854986))
                If suffix IsNot Nothing Then
                    sb_result.Append(suffix.ToString)
                Else
                    sb_result.Append(EnvironmentProbe.dgh(-354032587).ToString)
                End If

                sb_line.Append(word.ToString)
                sb_line.Append(ControlChars.Tab.ToString)
                sb_line.Append(sb_result.ToString)

                If Not hsh_stemming_results.Contains(sb_line.ToString) Then
                    hsh_stemming_results.Add(sb_line.ToString, 1)
                End If
            Else
                ' An unchanged word is stored as word, two tabs, word.
                sb_line.Append(word.ToString)
                sb_line.Append(ControlChars.Tab.ToString)
                sb_line.Append(ControlChars.Tab.ToString)
                sb_line.Append(word.ToString)

                If Not hsh_stemming_results.Contains(sb_line.ToString) Then
                    hsh_stemming_results.Add(sb_line.ToString, 1)
                End If
            End If

        End While

    End Sub


    ''' <summary>
    ''' Load the stemming lists from the embedded resource
    ''' </summary>
    Public Shared Sub LoadResourceLists()

        Dim line As String
        Dim resource_name As String = String.Empty
        line = String.Empty
        Dim sb_pair As System.Text.StringBuilder
        Dim entry As String
        Dim line_splitted() As String
        Dim separators() As Char
        Dim current_suffix As String
        Dim current_assembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly

        ' If no resource has this name, GetManifestResourceStream returns Nothing and the
        ' StreamReader constructor throws ArgumentNullException.
        resource_name = EnvironmentProbe.dgh(-353855098)

        Using resource_stream As System.IO.Stream = current_assembly.GetManifestResourceStream(resource_name)

            Using reader As New System.IO.StreamReader(resource_stream)

                ' The outer loop never reads a line itself and advances only through the section
                ' branches. The first line must therefore contain a section marker.
                line = reader.ReadLine

                While line IsNot Nothing

                    ' Each section runs until the line holding the next section's marker. That
                    ' line is not consumed, so the next pass of the outer loop tests it and enters
                    ' the following section. The sections must appear in this chained order.
                    If line.Contains(EnvironmentProbe.dgh(-353855080)) Then

                        line = reader.ReadLine
                        separators = New Char() {ControlChars.Tab, ControlChars.Lf, ControlChars.Cr}

                        ' If the closing marker never appears, ReadLine returns Nothing at end of
                        ' stream and Contains throws.
                        While Not line.Contains(EnvironmentProbe.dgh(-353855057))
                            ' Only the first tab-separated field of a line is kept. Blank lines
                            ' split to nothing and are skipped.
                            line_splitted = line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            If line_splitted.Length <> 0 Then
                                entry = line_splitted(0)
                                ' Checking before Add keeps duplicate entries, and entries already
                                ' loaded by an earlier call, from throwing.
                                If Not hsh_stems_with_alef_ending.Contains(entry) Then
                                    hsh_stems_with_alef_ending.Add(entry, 1)
                                End If
                            End If
                            line = reader.ReadLine
                        End While

                    ElseIf line.Contains(EnvironmentProbe.dgh(-353855057)) Then

                        line = reader.ReadLine
                        separators = New Char() {ControlChars.Tab, ControlChars.Lf, ControlChars.Cr}

                        While Not line.Contains(EnvironmentProbe.dgh(-353855043))
                            line_splitted = line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            If line_splitted.Length <> 0 Then
                                entry = line_splitted(0)
                                If Not hsh_stems_with_teh_ending.Contains(entry) Then
                                    hsh_stems_with_teh_ending.Add(entry, 1)
                                End If
                            End If
                            line = reader.ReadLine
                        End While

                    ElseIf line.Contains(EnvironmentProbe.dgh(-353855043)) Then

                        line = reader.ReadLine
                        separators = New Char() {ControlChars.Tab, ControlChars.Lf, ControlChars.Cr}

                        While Not line.Contains(EnvironmentProbe.dgh(-353855165))
                            line_splitted = line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            If line_splitted.Length <> 0 Then
                                entry = line_splitted(0)
                                If Not hsh_stems_with_heh_ending.Contains(entry) Then
                                    hsh_stems_with_heh_ending.Add(entry, 1)
                                End If
                            End If
                            line = reader.ReadLine
                        End While

                    ElseIf line.Contains(EnvironmentProbe.dgh(-353855165)) Then

                        line = reader.ReadLine
                        separators = New Char() {ControlChars.Tab, ControlChars.Lf, ControlChars.Cr}

                        While Not line.Contains(EnvironmentProbe.dgh(-353855151))
                            line_splitted = line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            If line_splitted.Length <> 0 Then
                                entry = line_splitted(0)
                                If Not hsh_stems_with_yeh_ending.Contains(entry) Then
                                    hsh_stems_with_yeh_ending.Add(entry, 1)
                                End If
                            End If
                            line = reader.ReadLine
                        End While

                    ElseIf line.Contains(EnvironmentProbe.dgh(-353855151)) Then

                        line = reader.ReadLine
                        separators = New Char() {ControlChars.Tab, ControlChars.Lf, ControlChars.Cr}

                        While Not line.Contains(EnvironmentProbe.dgh(-353855133))
                            line_splitted = line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            If line_splitted.Length <> 0 Then
                                entry = line_splitted(0)
                                If Not hsh_other_words.Contains(entry) Then
                                    hsh_other_words.Add(entry, 1)
                                End If
                            End If
                            line = reader.ReadLine
                        End While

                    ElseIf line.Contains(EnvironmentProbe.dgh(-353855133)) Then

                        line = reader.ReadLine
                        separators = New Char() {ControlChars.Tab, ControlChars.Lf, ControlChars.Cr}

                        While Not line.Contains(EnvironmentProbe.dgh(-353855109))
                            line_splitted = line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            If line_splitted.Length <> 0 Then
                                entry = line_splitted(0)
                                If Not hsh_known_stems.Contains(entry) Then
                                    hsh_known_stems.Add(entry, 1)
                                End If
                            End If
                            line = reader.ReadLine
                        End While

                    ElseIf line.Contains(EnvironmentProbe.dgh(-353855109)) Then

                        line = reader.ReadLine
                        separators = New Char() {ControlChars.Tab, ControlChars.Lf, ControlChars.Cr}

                        While Not line.Contains(EnvironmentProbe.dgh(-353855214))
                            line_splitted = line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            If line_splitted.Length <> 0 Then
                                entry = line_splitted(0)
                                If Not hsh_prefix_exceptions.Contains(entry) Then
                                    hsh_prefix_exceptions.Add(entry, 1)
                                End If
                            End If
                            line = reader.ReadLine
                        End While

                    ElseIf line.Contains(EnvironmentProbe.dgh(-353855214)) Then

                        line = reader.ReadLine
                        separators = New Char() {ControlChars.Tab, ControlChars.Lf, ControlChars.Cr}
                        ' A suffix header must come before the first word in this section.
                        ' Otherwise current_suffix is Nothing and ToString throws.
                        current_suffix = Nothing

                        While Not line.Contains(EnvironmentProbe.dgh(-353855177))
                            line_splitted = line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            If line_splitted.Length <> 0 Then
                                entry = line_splitted(0)
                                ' A line containing this character is a suffix header, and its
                                ' first and last characters are dropped. For example, a
                                ' 5-character entry keeps Substring(1, 3).
                                If entry.Contains(EnvironmentProbe.dgh(-354184715).ToString) Then
                                    current_suffix = entry.Substring(1, entry.Length - 2)
                                Else
                                    ' The words that follow are paired with the current suffix as
                                    ' suffix, tab, word, which is the key StemWord looks up.
                                    sb_pair = New System.Text.StringBuilder
                                    sb_pair.Append(current_suffix.ToString)
                                    sb_pair.Append(ControlChars.Tab.ToString)
                                    sb_pair.Append(entry.ToString)
                                    If Not hsh_suffix_exceptions.Contains(sb_pair.ToString) Then
                                        hsh_suffix_exceptions.Add(sb_pair.ToString, 1)
                                    End If
                                End If
                            End If
                            line = reader.ReadLine
                        End While

                    ElseIf line.Contains(EnvironmentProbe.dgh(-353855177)) Then

                        line = reader.ReadLine
                        separators = New Char() {ControlChars.Tab, ControlChars.Lf, ControlChars.Cr}

                        While Not line.Contains(EnvironmentProbe.dgh(-353855295))
                            line_splitted = line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            If line_splitted.Length <> 0 Then
                                entry = line_splitted(0)
                                If Not hsh_prefixes.Contains(entry) Then
                                    hsh_prefixes.Add(entry, 1)
                                End If
                            End If
                            line = reader.ReadLine
                        End While

                    ElseIf line.Contains(EnvironmentProbe.dgh(-353855295)) Then

                        line = reader.ReadLine
                        separators = New Char() {ControlChars.Tab, ControlChars.Lf, ControlChars.Cr}

                        ' The last section has no closing marker and runs to end of stream, which
                        ' also ends the outer loop.
                        While line IsNot Nothing
                            line_splitted = line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            If line_splitted.Length <> 0 Then
                                entry = line_splitted(0)
                                If Not hsh_suffixes.Contains(entry) Then
                                    hsh_suffixes.Add(entry, 1)
                                End If
                            End If
                            line = reader.ReadLine
                        End While

                    End If

                End While

            End Using

        End Using

    End Sub


End Class

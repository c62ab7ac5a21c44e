''' <summary>
''' Strips Greek uppercase word endings in place, storing the untouched word in original first.
''' TrimSuffixes runs a single-ending pass, then a pass chosen by word length, then the
''' single-ending pass again, so an ending exposed by the length pass can still be removed. Within
''' each list the first match in array order wins. In the length pass, Finish is reached either
''' after a match or after no list matches.
''' </summary>
Public NotInheritable Class SuffixTrimmer

#Region " x Remove Suffixes & prefixes "

	''' <summary>
	''' word must not be Nothing, because every pass reads word.Length.
	''' </summary>
	Public Sub TrimSuffixes(ByRef word As String, ByRef original As String)
		original = word
		RemoveLevel0Suffixes(word)
		RemoveSuffixes(word)
		RemoveLevel0Suffixes(word)
	End Sub

#Region " Private "

	Private Sub RemoveSuffixes(ByRef word As String)
		' The tier is chosen by length: 8 or more characters, exactly 7, exactly 6, or 4 to 5.
		' Words of 3 or fewer characters pass through unchanged.
		Dim lastIndex As Integer = word.Length - 1
		Dim suffixes() As String = New String() {System.String.Empty}
		If (lastIndex > 6) Then

#Region " 7 and more Characters "

			Array.Clear(suffixes, 0, suffixes.Length)
			Array.Resize(suffixes, 15)
			suffixes(0) = "SPHΘΣ"
			suffixes(1) = "ΠΞΑΤΓΟΣ"
			suffixes(2) = "ΞΟΡΩΝ"
			suffixes(3) = "ΑΙΩΝ"
			suffixes(4) = "ΟΠΟΣ"
			suffixes(5) = "ΓΙΝΑΤΑΙ"
			suffixes(6) = "ΓΙΝΕΤΑΙ"
			suffixes(7) = "ΙΟΠΟΙΩΝΤΑΣ"
			suffixes(8) = "ΙΟΠΟΙΗΘΕΙ"
			suffixes(9) = "ΙΟΜΕΝΟΙ"
			suffixes(10) = "ΙΟΜΕΝΟΣ"
			suffixes(11) = "ΩΘΒΗΚΕΣ"
			suffixes(12) = "ΩΘΒΗΚΕ"
			suffixes(13) = "ΠΞΑΤΓΟΣ"
			suffixes(14) = "ΟΙΤΙΝΑΣ"


			For Each suffix As String In suffixes
				If word.EndsWith(suffix) Then
					' Cutting at LastIndexOf removes only the final occurrence, so earlier copies
					' of the ending inside the word stay.
					word = word.Substring(0, word.LastIndexOf(suffix))
					GoTo Finish
				End If
			Next

#End Region

		ElseIf (lastIndex > 5) Then

#Region " 7 Characters "

			Array.Clear(suffixes, 0, suffixes.Length)
			Array.Resize(suffixes, 6)
			suffixes(0) = "ΙΟΠΟΙΩ"
			suffixes(1) = "ΙΟΠΟΙΕ"
			suffixes(2) = "ΙΟΜΕΝΗ"
			suffixes(3) = "ΙΟΜΕΝΗΣ"
			suffixes(4) = "ΩΘΕΙΣΑ"
			suffixes(5) = "ΩΘΕΙΣΕΣ"

			For Each suffix As String In suffixes
				If word.EndsWith(suffix) Then
					word = word.Substring(0, word.LastIndexOf(suffix))
					GoTo Finish
				End If
			Next

#End Region

		ElseIf (lastIndex > 4) Then

#Region " 5 Characters "

			Array.Clear(suffixes, 0, suffixes.Length)
			Array.Resize(suffixes, 1)
			suffixes(0) = "ΣΜΕΝΟΣ"

			For Each suffix As String In suffixes
				If word.EndsWith(suffix) Then
					word = word.Substring(0, word.LastIndexOf(suffix))
					' A word of exactly 6 characters that matched ΣΜΕΝΟΣ is empty at this point,
					' so the level-1 pass finds nothing to do.
					RemoveLevel1Suffixes(word)
					GoTo Finish
				End If
			Next

#End Region

#Region " 4 Characters "

			' In the 6-character branch, this second list is tried only when ΣΜΕΝΟΣ did not match.
			' For example, ΑΜΕΝΟΣ matches ΜΕΝΟΣ and becomes Α.
			Array.Clear(suffixes, 0, suffixes.Length)
			Array.Resize(suffixes, 10)
			suffixes(0) = "ΑΓΜΕΝΗ"
			suffixes(1) = "ΑΓΜΕΝΗΣ"
			suffixes(2) = "ΑΓΜΕΝΗΣ"
			suffixes(3) = "ΜΕΝΗΣΗ"
			suffixes(4) = "ΜΕΝΗΣΕΙ"
			suffixes(5) = "ΜΕΝΟΥΣ"
			suffixes(6) = "ΜΕΝΑΣ"
			suffixes(7) = "ΜΕΝΗΣ"
			suffixes(8) = "ΜΕΝΟΙ"
			suffixes(9) = "ΜΕΝΟΣ"

			For Each suffix As String In suffixes
				If word.EndsWith(suffix) Then
					word = word.Substring(0, word.LastIndexOf(suffix))
					GoTo Finish
				End If
			Next

#End Region

		ElseIf (lastIndex > 2) Then

#Region " 3 Characters "

			Dim endings() As String = New String() {
		"ΙΚΟΥ", 'ικου
		"ΙΚΟΙ", 'ικοι
		"ΙΚΟΣ", 'ικος
		"ΙΚΗ", 'ικη
		"ΙΚΗΣ", 'ικης
		"ΑΓΜΕΝΟ"
		}

			Dim index As Integer
			For index = 0 To endings.Length - 1
				If word.EndsWith(endings(index)) Then
					' Replace removes every occurrence in the word, not just the ending. For
					' example, ΙΚΗΣ matches the fifth entry and becomes empty, which the level-2
					' pass then leaves alone.
					word = word.Replace(endings(index), System.String.Empty)
					RemoveLevel2Suffixes(word)
					GoTo Finish
				End If
			Next

#End Region

		End If
Finish:
	End Sub

	'level 0
	Private Sub RemoveLevel0Suffixes(ByRef word As String)
		Dim lastIndex As Integer = word.Length - 1

		' Only words of 5 or more characters are checked. Every occurrence of the ending is
		' removed.
		If (lastIndex > 3) Then
			Dim suffixes() As String = New String() {
		"ΗΚΑΜΕ"
		}
			Dim index As Integer
			For index = 0 To suffixes.Length - 1
				If word.EndsWith(suffixes(index)) Then
					word = word.Replace(suffixes(index), System.String.Empty)
					Exit Sub
				End If
			Next
		End If
	End Sub

	' Level 1
	Private Sub RemoveLevel1Suffixes(ByRef word As String)
		Dim lastIndex As Integer = word.Length - 1

		' Checks only words of 4 or more characters. A match chains into level 2 on the shortened
		' word.
		If (lastIndex > 2) Then
			Dim suffixes() As String = New String() {
		"ΙΟΥΜΕ", 'ιουμε
		"ΙΟΥΜΑΙ", 'ιουμαι
		"ΙΚΗ", 'ικη
		"ΙΚΗΣ", 'ικης
		"ΟΥΜΑΙ", 'ουμαι
		"ΑΓΜΕΝΟ"
		}
			Dim index As Integer
			For index = 0 To suffixes.Length - 1
				If word.EndsWith(suffixes(index)) Then
					word = word.Replace(suffixes(index), System.String.Empty)
					RemoveLevel2Suffixes(word)
					Exit Sub
				End If
			Next
		End If
	End Sub

	' Level 2
	Private Sub RemoveLevel2Suffixes(ByRef word As String)
		' Στο πρώτο που συναντήσει αντικαθιστά την κατάληξη και φεύγει
		Dim lastIndex As Integer = word.Length - 1

		' Words shorter than 4 characters are returned unchanged.
		If (lastIndex > 2) Then
			Dim suffixes() As String = New String() {
		"ΙΚΟΙ", 'ικοι
		"ΙΚΟΣ"
		}
			Dim index As Integer
			For index = 0 To suffixes.Length - 1
				If word.EndsWith(suffixes(index)) Then
					word = word.Replace(suffixes(index), System.String.Empty)
					Exit Sub
				End If
			Next
		End If
	End Sub

#End Region

#End Region

End Class

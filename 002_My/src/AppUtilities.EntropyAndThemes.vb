' Collects helpers for text statistics, form theming, drive cluster-size reporting and array
' hashing. ComputeEntropy and ComputeLogRatio both split their input on the characters of the same
' EnvironmentProbe.dgh string, so they see identical tokens. ApplyTheme reads the shared
' IsAnimated and DisplayMode settings, picks a color pair and passes it to ApplyColorsRecursive,
' which walks the control tree depth-first; ApplyDarkColorsRecursive is a separate walk that also
' branches on DisplayMode. GetClusterSizeLabel asks GetDiskFreeSpace about the drive that holds
' the local application data folder and returns its result through a ByRef string, and
' ArrayComparer hashes arrays element by element.
Partial Friend Module AppUtilities

#Region "Entropy, VAL and STR"
    '--------------------------------------------------------------------------------------------
    ' Calculates the entropy of a string; returns the entropy in bits for an average string element
    ' Parameter refers to the list of words
    '--------------------------------------------------------------------------------------------
    Function ComputeEntropy(ByVal text As String) As Double

        ' Every character of the separator string acts as a delimiter, and RemoveEmptyEntries
        ' drops the empty tokens that runs of separators would produce, so words.Length counts
        ' only real tokens and later serves as the probability denominator.
        Dim words As String() = text.Split(EnvironmentProbe.dgh(-353596738).ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
        ' The ordinal comparer makes keys case-sensitive and culture-independent, so "Word" and
        ' "word" are counted as two different elements.
        Dim counts As New Dictionary(Of String, Integer)(StringComparer.Ordinal)

        Dim index As Long
        index = 0 ' fill the dictionary with the populations of the elements of the collection
        Try
            Dim lastIndex As Long = words.Length - 1
            index = 0
            While index <= lastIndex

                Dim word As String = words(index)
                Dim count As Integer = 0 ' if the key is already in the dictionary, TryGetValue works and extracts the number of elements into the variable count
                counts.TryGetValue(word, count) ' otherwise, it does not but returns 0 default value
                counts(word) = count + 1 ' This must follow the TryGetValue because the latter sets as output the value of the variable count
                index += 1
            End While
        Catch ex As Exception
            ' A failure while counting is only shown to the user; the entropy is still computed
            ' from whatever counts were gathered.
            MessageBox.Show(ex.Message)
        End Try
        Dim entropy As Double

        entropy = 0.0 ' calculates the entropy
        Dim total As Integer = words.Length
        For Each pair As KeyValuePair(Of String, Integer) In counts
            Dim population As Integer = pair.Value
            ' VB's "/" operator returns a Double even with two Integer operands, so the
            ' probability is never truncated to 0.
            Dim probability As Double = population / total
            ' The change of base gives log2. Example: tokens "a b a" give p = 2/3 and 1/3, so the
            ' entropy is 0.390 + 0.528, about 0.918 bits; with no tokens the dictionary is empty
            ' and the function returns 0.
            entropy -= probability * (Math.Log(probability) / Math.Log(2.0))
        Next
        ComputeEntropy = entropy
    End Function
#End Region

#Region "Themes and Colors"
    ''' <summary>
    ''' Nothing is recolored unless IsAnimated is true. DisplayMode 0 uses the system control
    ''' colors, 1 a pale blue background with black text, and 2 a dim gray background with white
    ''' text; any other value leaves both locals at the default Color value.
    ''' </summary>
    Sub ApplyTheme(ByVal targetForm As Form)
        If IsAnimated Then
            Dim backgroundColor As Color
            Dim textColor As Color

            If DisplayMode = 1 Then
                backgroundColor = Color.FromArgb(240, 248, 255)
                textColor = Color.Black
            ElseIf DisplayMode = 0 Then
                backgroundColor = System.Drawing.SystemColors.Control
                textColor = System.Drawing.SystemColors.ControlText
            ElseIf DisplayMode = 2 Then
                backgroundColor = Color.FromArgb(105, 105, 105)
                textColor = Color.White
            End If
            ' A Form is a Control, so the cast only widens, and the recoloring starts with the
            ' form itself and then reaches every nested control.
            ApplyColorsRecursive(CType(targetForm, Control), backgroundColor, textColor)
        End If
    End Sub

    Sub ApplyColorsRecursive(ByVal parent As Control, ByVal backgroundColor As Color, ByVal textColor As Color)
        ' The parent is colored first; each child then picks its own pair, and containers simply
        ' pass the theme colors further down.
        parent.BackColor = backgroundColor
        parent.ForeColor = textColor

        '-----------------------------
        'for controls which support different colors for borders
        '-----------------------------
        Dim inputBackColor As Color = Color.White
        ' These input colors are fixed at white and black whatever the theme, so editable and list
        ' controls stay readable in every mode.
        Dim inputForeColor As Color = Color.Black
        '-----------------------------

        Dim child As Control

        ' The first TypeOf test that matches decides the colors. Each branch recurses, so the
        ' controls inside an input control also receive the white/black pair.
        For Each child In parent.Controls
            If TypeOf child Is Form Then
                ApplyColorsRecursive(CType(child, Form), backgroundColor, textColor)

            ElseIf TypeOf child Is TextBox Then
                ApplyColorsRecursive(CType(child, TextBox), inputBackColor, inputForeColor)

            ElseIf TypeOf child Is ListBox Then
                ApplyColorsRecursive(CType(child, ListBox), inputBackColor, inputForeColor)

            ElseIf TypeOf child Is RichTextBox Then
                ApplyColorsRecursive(CType(child, RichTextBox), inputBackColor, inputForeColor)

            ElseIf TypeOf child Is ToolStrip Then
                ApplyColorsRecursive(CType(child, ToolStrip), inputBackColor, inputForeColor)

            ElseIf TypeOf child Is ListView Then
                ApplyColorsRecursive(CType(child, ListView), inputBackColor, inputForeColor)

            ElseIf TypeOf child Is TextBox Then
                ApplyColorsRecursive(CType(child, TextBox), inputBackColor, inputForeColor)

            ElseIf TypeOf child Is ComboBox Then
                ApplyColorsRecursive(CType(child, ComboBox), inputBackColor, inputForeColor)

            ElseIf TypeOf child Is DataGridView Then
                ApplyColorsRecursive(CType(child, DataGridView), inputBackColor, inputForeColor)

            ElseIf TypeOf child Is Button Then
                ApplyColorsRecursive(CType(child, Control), inputBackColor, inputForeColor)

            Else
                ' Any other control, such as panels, labels or group boxes, takes the theme colors
                ' and hands them on to its own children.
                ApplyColorsRecursive(child, backgroundColor, textColor)

            End If
        Next
    End Sub

    ''' <summary>
    ''' Colors the parent with the given pair, then chooses each child's colors from DisplayMode and
    ''' recurses, so the choice is made again at every level of the tree.
    ''' </summary>
    Sub ApplyDarkColorsRecursive(ByVal parent As Control, ByVal backgroundColor As Color, ByVal textColor As Color)
        'this function is for text that must be written over an image 
        'then in dark mode the elements must be written in WHITE
        'otherwise; some elements are written in BLACK

        parent.BackColor = backgroundColor
        parent.ForeColor = textColor

        '-----------------------------
        'for controls which support different colors for borders
        '-----------------------------
        Dim inputBackColor As Color = Color.White
        ' Both branches below set this to Black before any child is visited.
        Dim inputForeColor As Color = Color.DarkSlateGray
        '------------

        Dim child As Control

        ' In mode 2, textColor is changed to White before the loop, so ToolStrip, Form and generic
        ' children get white text, while input controls get black text on a white background.
        If DisplayMode = 2 Then
            textColor = Color.White
            inputForeColor = Color.Black

            For Each child In parent.Controls
                If TypeOf child Is Button Then
                    ApplyDarkColorsRecursive(CType(child, Control), inputBackColor, inputForeColor)
                ElseIf TypeOf child Is TextBox Then
                    ApplyDarkColorsRecursive(CType(child, Control), inputBackColor, inputForeColor)
                ElseIf TypeOf child Is ListBox Then
                    ApplyDarkColorsRecursive(CType(child, Control), inputBackColor, inputForeColor)
                ElseIf TypeOf child Is RichTextBox Then
                    ApplyDarkColorsRecursive(CType(child, Control), inputBackColor, inputForeColor)
                ElseIf TypeOf child Is ToolStrip Then
                    ApplyDarkColorsRecursive(CType(child, Control), inputBackColor, textColor)
                ElseIf TypeOf child Is ListView Then
                    ApplyDarkColorsRecursive(CType(child, Control), inputBackColor, inputForeColor)
                ElseIf TypeOf child Is ComboBox Then
                    ApplyDarkColorsRecursive(CType(child, Control), inputBackColor, inputForeColor)
                ElseIf TypeOf child Is DataGridView Then
                    ApplyDarkColorsRecursive(CType(child, Control), inputBackColor, inputForeColor)
                ElseIf (TypeOf child Is Form) Then
                    ApplyDarkColorsRecursive(CType(child, Control), inputBackColor, textColor)
                Else
                    ApplyDarkColorsRecursive(child, backgroundColor, textColor)

                End If
            Next

        Else
            ' Outside mode 2, ToolStrip children get black on white like the input controls. There
            ' is no Form case here, so a nested form falls to the Else branch and keeps the
            ' caller's colors.
            inputForeColor = Color.Black
            Dim otherChild As Control

            For Each otherChild In parent.Controls
                If TypeOf otherChild Is Button Then
                    ApplyDarkColorsRecursive(CType(otherChild, Control), inputBackColor, inputForeColor)
                ElseIf TypeOf otherChild Is TextBox Then
                    ApplyDarkColorsRecursive(CType(otherChild, Control), inputBackColor, inputForeColor)
                ElseIf TypeOf otherChild Is ListBox Then
                    ApplyDarkColorsRecursive(CType(otherChild, Control), inputBackColor, inputForeColor)
                ElseIf TypeOf otherChild Is RichTextBox Then
                    ApplyDarkColorsRecursive(CType(otherChild, Control), inputBackColor, inputForeColor)
                ElseIf TypeOf otherChild Is ToolStrip Then
                    ApplyDarkColorsRecursive(CType(otherChild, Control), inputBackColor, inputForeColor)
                ElseIf TypeOf otherChild Is DataGridView Then
                    ApplyDarkColorsRecursive(CType(otherChild, Control), inputBackColor, inputForeColor)
                ElseIf TypeOf otherChild Is ListView Then
                    ApplyDarkColorsRecursive(CType(otherChild, Control), inputBackColor, inputForeColor)
                ElseIf TypeOf otherChild Is ComboBox Then
                    ApplyDarkColorsRecursive(CType(otherChild, Control), inputBackColor, inputForeColor)
                Else
                    ApplyDarkColorsRecursive(otherChild, backgroundColor, textColor)

                End If
            Next
        End If

    End Sub

#End Region

    '-------------------------------------------------------------------------------------------------------------
    ' Calculates a conditional entropy of a text; returns one single value for an average item. 
    ' Conditional entropy takes into account the sequence of the items in a string. 
    ' It could be used to measure the degree of "order" or "disorder" of the string.
    '
    ' The parameter of the function is a string and it refers to the list of items of a text.
    ' --------------------------------------------------------------------------------------------------------------
    Function ComputeLogRatio(ByVal text As String) As Double
        ' calculates the PDF i.e. the Probability Density Function
        ' for the sequence of elements in the string
        Dim items As String() = text.Split(EnvironmentProbe.dgh(-353596738).ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
        ' Rows of the arrays below run from 0 to lastIndex, but every loop starts at 1, so row 0
        ' and column 0 stay zero.
        Dim lastIndex As Integer = items.Length - 1

        Dim pairs As Double(,) = New Double(lastIndex, 2) {} ' PDF for the the words (1-word-pdf)
        Dim triples As Double(,) = New Double(lastIndex, 3) {}


        ' Val reads the leading numeric part of a token and gives 0 for non-numeric text. Row i
        ' holds tokens i and i+1.
        For i As Integer = 1 To items.Length - 2
            pairs(i, 1) = Val(items(i))
            pairs(i, 2) = Val(items(i + 1))
        Next


        ' Row j holds three consecutive token values, starting at token j.
        For j As Integer = 1 To items.Length - 3
            triples(j, 1) = Val(items(j))
            triples(j, 2) = Val(items(j + 1))
            triples(j, 3) = Val(items(j + 2))
        Next

        Dim k As Long = 0


        ' Math.Max keeps each upper bound at -1 or more, so very short inputs produce empty arrays
        ' instead of an invalid array size.
        Dim pairUpper As Integer = Math.Max(lastIndex - 1, -1)
        Dim tripleUpper As Integer = Math.Max(lastIndex - 2, -1)


        Dim pairMatches As Double() = New Double(pairUpper) {}
        Dim tripleMatches As Double() = New Double(tripleUpper) {}
        Dim row As Integer


        ' For each pair row, counts the rows k in 1..lastIndex-1 whose two values both lie within
        ' 1 of it. The row always matches itself, so every count is at least 1. Example: tokens "0
        ' 1 2 9 9" give rows (1,2), (2,9) and (9,9), and each row matches only itself, so each
        ' count is 1.
        For row = 1 To lastIndex - 1


            Dim upper As Long = lastIndex - 1
            k = 1


            While k <= upper
                If (Math.Abs(pairs(row, 1) - pairs(k, 1)) <= 1 And Math.Abs(pairs(row, 2) - pairs(k, 2)) <= 1) Then
                    pairMatches(row) += 1
                End If
                k += 1
            End While
        Next

        ' Counts, for each triple row in 1..lastIndex-2, the rows k in the same range that pass
        ' all three tolerance tests below.
        For row = 1 To lastIndex - 2

            Dim upper As Long = lastIndex - 2
            k = 1


            While k <= upper
                If (Math.Abs(triples(row, 1) - pairs(k, 1)) <= 1 And Math.Abs(triples(row, 2) - triples(k, 2)) <= 1 And Math.Abs(triples(row, 3) - triples(k, 3)) <= 1) Then
                    tripleMatches(row) += 1
                End If
                k += 1
            End While
        Next

        ' These histograms map a match count to the number of rows that have that count.
        Dim pairHistogram As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)()
        Dim tripleHistogram As Dictionary(Of Integer, Integer) = New Dictionary(Of Integer, Integer)()
        ' counts how many elements share each PDF value:
        ' for instance if three elements have PDF = 4 then the key 4 gets the value 3

        For m As Integer = 1 To lastIndex - 1
            ' The count is converted to a string and back to an Integer key; counts are whole
            ' numbers, so the key equals the count.
            Dim key As String = CStr(pairMatches(m))
            Dim occurrences As Integer = 0
            pairHistogram.TryGetValue(CInt(key), occurrences)
            pairHistogram(CInt(key)) = occurrences + 1
        Next

        For m As Integer = 1 To lastIndex - 2
            Dim key As String = CStr(tripleMatches(m))
            Dim occurrences As Integer = 0
            tripleHistogram.TryGetValue(CInt(key), occurrences)
            tripleHistogram(CInt(key)) = occurrences + 1
        Next

        k = 0


        Dim pairSum As Double = 0.0
        Dim tripleSum As Double = 0.0

        For Each pair As KeyValuePair(Of Integer, Integer) In pairHistogram
            ' Summing key times frequency gives the total of all match counts, which is then
            ' divided by the row count. In the "0 1 2 9 9" example the histogram is {1: 3}, so
            ' pairSum becomes 3 * (1/3) = 1.
            pairSum += CDbl(pair.Value) * (CDbl(pair.Key) / CDbl(lastIndex - 1))
        Next

        For Each triple As KeyValuePair(Of Integer, Integer) In tripleHistogram
            tripleSum += CDbl(triple.Value) * (CDbl(triple.Key) / CDbl(lastIndex - 2))
        Next

        ' Dividing by the row count a second time gives the share of row pairs that match; the
        ' example ends at 1/3.
        pairSum = pairSum / (lastIndex - 1)
        tripleSum = tripleSum / (lastIndex - 2)

        Dim result As Double = 0
        ' The result is the natural log of the pair share over the triple share. All of this is
        ' Double arithmetic, so with too few tokens the divisions yield NaN or infinity rather
        ' than throwing.
        result = Math.Log(pairSum / tripleSum)
        ComputeLogRatio = result
    End Function


#Region "Disk space and dimension for images"
    ''' <summary>
    ''' The label is the only output and is always assigned, on success and on failure alike.
    ''' </summary>
    Sub GetClusterSizeLabel(ByRef label As String)

        Dim isroot As Boolean
        Dim sectorsPerCluster As UInt32
        Dim bytesPerSector As UInt32
        Dim freeClusters As UInt32
        Dim totalClusters As UInt32
        Dim dataPath As String = IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData), EnvironmentProbe.dgh(-353395445))
        ' GetPathRoot reduces the data folder path to its drive root, for example "C:\", which is
        ' the form GetDiskFreeSpace is given here.
        Dim rootPath As String = IO.Path.GetPathRoot(dataPath)

        ' A True result means the four ByRef outputs were filled; only then are they used.
        isroot = GetDiskFreeSpace(rootPath, sectorsPerCluster, bytesPerSector, freeClusters, totalClusters)
        If isroot Then
            ' Both factors are widened to UInt64 before multiplying, so the product cannot
            ' overflow UInt32. Example: 8 sectors of 512 bytes give 4096.
            Dim clusterSize As UInt64 = CULng(sectorsPerCluster) * CULng(bytesPerSector)
            ' The order matters: exactly 65536 is tested first, then anything larger, then 4096-
            ' or 512-byte sectors, which give an empty label. Any other geometry falls to the last
            ' label, so a 4096-byte cluster on 512-byte sectors yields an empty string.
            If clusterSize = 65536 Then
                label = EnvironmentProbe.dgh(-353395492)
            ElseIf clusterSize >= 65536 Then
                Dim sizeText As String = clusterSize.ToString
                ' The decimal cluster size is placed between two fixed pieces of text.
                label = EnvironmentProbe.dgh(-353395641) + sizeText + EnvironmentProbe.dgh(-353395597)
            ElseIf bytesPerSector = 4096 OrElse bytesPerSector = 512 Then
                label = String.Empty
            Else
                label = EnvironmentProbe.dgh(-353395660)
            End If
        Else
            'if the function fails
            label = EnvironmentProbe.dgh(-353394689)
        End If
    End Sub
#End Region

    Public NotInheritable Class FormatterHost
    End Class

    Partial Public NotInheritable Class ArrayComparer(Of T)
        Implements IEqualityComparer(Of T())

        ''' <summary>
        ''' Supplies the per-element hash codes that GetHashCode combines.
        ''' </summary>
        Private ReadOnly _elementComparer As IEqualityComparer(Of T)

        Public Sub New()
            ' Without an argument, the comparer falls back to the default comparer for T.
            Me.New(EqualityComparer(Of T).Default)
        End Sub

        Public Sub New(ByVal elementComparer As IEqualityComparer(Of T))
            _elementComparer = elementComparer
        End Sub

        ''' <summary>
        ''' Starts at 17 and, for each element, shifts left by 5, subtracts 1 and XORs in the
        ''' element's hash. Example: a single element whose hash is 0 gives (17 &lt;&lt; 5) - 1 =
        ''' 543. If the loop throws, for instance on a Nothing array, the message goes to the
        ''' console and the hash computed so far is returned.
        ''' </summary>
        Public Overloads Function GetHashCode(ByVal values As T()) As Integer Implements IEqualityComparer(Of T()).GetHashCode
            Dim hash As Integer = 17
            Try
                For Each value As T In values
                    hash = ((hash << 5) - 1) Xor _elementComparer.GetHashCode(value)
                Next
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
            Return hash
        End Function
    End Class

End Module

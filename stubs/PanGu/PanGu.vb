' Stands in for the PanGu Chinese word segmenter (PanGu.dll): Segment, WordInfo, WordAttribute,
' Match.MatchOptions, Match.MatchParameter and Setting.PanGuSettings, with the members that the
' program calls. The segmenting is handed on to jieba.NET (NuGet 0.42.2), which reads its
' dictionary, its model files and its stop-word list from the Resources folder of its package;
' PanGu.vbproj copies that folder beside the program that runs (jieba.NET looks for it in
' AppDomain.BaseDirectory\Resources).
Imports JiebaNet.Segmenter

Namespace PanGu

    ''' <summary>
    ''' The segmenter. Init loads the dictionaries once; DoSegment cuts a text into its words.
    ''' </summary>
    Public Class Segment
        Private Shared _segmenter As JiebaSegmenter
        Private Shared _stopWords As HashSet(Of String)

        Public Shared Sub Init()
            If _segmenter IsNot Nothing Then Exit Sub
            _segmenter = New JiebaSegmenter()
            ' Stop words are compared without case, so "The" and "the" are both dropped.
            _stopWords = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each line As String In File.ReadAllLines(ConfigManager.StopWordsFile)
                If line.Trim() <> String.Empty Then _stopWords.Add(line.Trim())
            Next
        End Sub

        ''' <summary>
        ''' Returns the words of text in their order. MultiDimensionality also gives the shorter
        ''' words that a long word holds; FilterStopWords drops the words of the stop-word list.
        ''' Blanks and line breaks are no words and are left out.
        ''' </summary>
        Public Function DoSegment(ByVal text As String, ByVal options As Match.MatchOptions, ByVal parameters As Match.MatchParameter) As ICollection(Of WordInfo)
            Dim words As New List(Of WordInfo)
            Dim pieces As IEnumerable(Of String)
            Init()
            If String.IsNullOrEmpty(text) Then Return words
            If options IsNot Nothing AndAlso options.MultiDimensionality Then
                pieces = _segmenter.CutForSearch(text)
            Else
                pieces = _segmenter.Cut(text)
            End If
            For Each piece As String In pieces
                If piece.Trim() = String.Empty Then Continue For
                If options IsNot Nothing AndAlso options.FilterStopWords AndAlso _stopWords.Contains(piece.Trim()) Then Continue For
                words.Add(New WordInfo(piece))
            Next
            Return words
        End Function
    End Class

    Public Class WordAttribute
        Public Property Word As String
    End Class

    ''' <summary>
    ''' One word of the segmented text.
    ''' </summary>
    Public Class WordInfo
        Inherits WordAttribute

        Public Sub New(ByVal word As String)
            Me.Word = word
        End Sub
    End Class

End Namespace

Namespace PanGu.Match

    ''' <summary>
    ''' How DoSegment cuts. TraditionalChineseEnabled and OutputSimplifiedTraditional are kept
    ''' as set: jieba.NET's dictionary holds simplified and traditional words alike and gives each
    ''' word as it stands in the text.
    ''' </summary>
    Public Class MatchOptions
        Public Property FilterStopWords As Boolean
        Public Property MultiDimensionality As Boolean
        Public Property TraditionalChineseEnabled As Boolean
        Public Property OutputSimplifiedTraditional As Boolean

        Public Function Clone() As MatchOptions
            Return CType(MemberwiseClone(), MatchOptions)
        End Function
    End Class

    ''' <summary>
    ''' The segmenter's parameters; the program only copies them and hands them back.
    ''' </summary>
    Public Class MatchParameter
        Public Function Clone() As MatchParameter
            Return CType(MemberwiseClone(), MatchParameter)
        End Function
    End Class

End Namespace

Namespace PanGu.Setting

    ''' <summary>
    ''' The segmenter's settings: one shared Config with the default options and parameters.
    ''' </summary>
    Public Class PanGuSettings
        Private Shared _config As New PanGuSettings

        Public Shared ReadOnly Property Config As PanGuSettings
            Get
                Return _config
            End Get
        End Property

        Public Property MatchOptions As New Match.MatchOptions
        Public Property Parameters As New Match.MatchParameter
    End Class

End Namespace

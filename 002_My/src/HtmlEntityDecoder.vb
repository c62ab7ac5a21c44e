''' <summary>
''' Decodes numeric and named character codes in a string into the characters they stand for, in one
''' Shared method that runs a fixed series of passes over a working copy. A list of preliminary
''' rules is applied first. Then decimal codes, then hexadecimal codes, then named codes found in a
''' lookup table are each turned into characters. A last pattern removes whatever it still matches.
''' Each pass works on the output of the one before, so their order decides what every later pattern
''' can see. The lookup table and rule list are rebuilt on each call, so no state is kept or shared
''' between calls.
''' </summary>
Public NotInheritable Class HtmlEntityDecoder

    ''' <summary>
    ''' The only constructor is Private, so the class cannot be instantiated and DecodeEntities is
    ''' reached only through the type name.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Runs every stage in a fixed order on the working string and returns it. A Nothing argument
    ''' fails in the first rule, which is a Regex.Replace and throws ArgumentNullException on a null
    ''' input. Because the table and rules are local, repeated or concurrent calls do not affect
    ''' each other, but each call pays for the roughly 254 Add calls below.
    ''' </summary>
    Public Shared Function DecodeEntities(ByVal text As String) As String

        ' Mappa dei caratteri unicode
        Dim entities As New Dictionary(Of String, Integer)
        ' Dictionary.Add throws ArgumentException on a repeated key, so every dgh argument in this
        ' block must yield a distinct string or the whole method fails before decoding anything.
        ' The default comparer is case-sensitive, although the regex that later finds candidate
        ' names uses IgnoreCase. The largest value stored is 9830, so each entry fits in a single
        ' Char for Convert.ToChar in the named-code pass.
        entities.Add(EnvironmentProbe.dgh(-353855268), 193)
        entities.Add(EnvironmentProbe.dgh(-353855261), 225)
        entities.Add(EnvironmentProbe.dgh(-353855246), 194)
        entities.Add(EnvironmentProbe.dgh(-353855360), 226)
        entities.Add(EnvironmentProbe.dgh(-353855338), 180)
        entities.Add(EnvironmentProbe.dgh(-353855324), 198)
        entities.Add(EnvironmentProbe.dgh(-353855318), 230)
        entities.Add(EnvironmentProbe.dgh(-353855304), 192)
        entities.Add(EnvironmentProbe.dgh(-353855409), 224)
        entities.Add(EnvironmentProbe.dgh(-353855394), 8501)
        entities.Add(EnvironmentProbe.dgh(-353855378), 913)
        entities.Add(EnvironmentProbe.dgh(-353855364), 945)
        entities.Add(EnvironmentProbe.dgh(-353855486), 38)
        entities.Add(EnvironmentProbe.dgh(-353855466), 8743)
        entities.Add(EnvironmentProbe.dgh(-353855462), 8736)
        entities.Add(EnvironmentProbe.dgh(-353855442), 197)
        entities.Add(EnvironmentProbe.dgh(-353855428), 229)
        entities.Add(EnvironmentProbe.dgh(-353854526), 8776)
        entities.Add(EnvironmentProbe.dgh(-353854512), 195)
        entities.Add(EnvironmentProbe.dgh(-353854489), 227)
        entities.Add(EnvironmentProbe.dgh(-353854474), 196)
        entities.Add(EnvironmentProbe.dgh(-353854469), 228)
        entities.Add(EnvironmentProbe.dgh(-353854584), 8222)
        entities.Add(EnvironmentProbe.dgh(-353854562), 914)
        entities.Add(EnvironmentProbe.dgh(-353854557), 946)
        entities.Add(EnvironmentProbe.dgh(-353854544), 166)
        entities.Add(EnvironmentProbe.dgh(-353854649), 8226)
        entities.Add(EnvironmentProbe.dgh(-353854636), 8745)
        entities.Add(EnvironmentProbe.dgh(-353854632), 199)
        entities.Add(EnvironmentProbe.dgh(-353854609), 231)
        entities.Add(EnvironmentProbe.dgh(-353854594), 184)
        entities.Add(EnvironmentProbe.dgh(-353854708), 162)
        entities.Add(EnvironmentProbe.dgh(-353854703), 935)
        entities.Add(EnvironmentProbe.dgh(-353854683), 967)
        entities.Add(EnvironmentProbe.dgh(-353854679), 710)
        entities.Add(EnvironmentProbe.dgh(-353854658), 9827)
        entities.Add(EnvironmentProbe.dgh(-353854772), 8773)
        entities.Add(EnvironmentProbe.dgh(-353854767), 169)
        entities.Add(EnvironmentProbe.dgh(-353854746), 8629)
        entities.Add(EnvironmentProbe.dgh(-353854732), 8746)
        entities.Add(EnvironmentProbe.dgh(-353854728), 164)
        entities.Add(EnvironmentProbe.dgh(-353854833), 8224)
        entities.Add(EnvironmentProbe.dgh(-353854818), 8225)
        entities.Add(EnvironmentProbe.dgh(-353854803), 8595)
        entities.Add(EnvironmentProbe.dgh(-353854798), 8659)
        entities.Add(EnvironmentProbe.dgh(-353854905), 176)
        entities.Add(EnvironmentProbe.dgh(-353854901), 916)
        entities.Add(EnvironmentProbe.dgh(-353854887), 948)
        entities.Add(EnvironmentProbe.dgh(-353854865), 9830)
        entities.Add(EnvironmentProbe.dgh(-353854851), 247)
        entities.Add(EnvironmentProbe.dgh(-353854964), 201)
        entities.Add(EnvironmentProbe.dgh(-353854957), 233)
        entities.Add(EnvironmentProbe.dgh(-353854942), 202)
        entities.Add(EnvironmentProbe.dgh(-353854928), 234)
        entities.Add(EnvironmentProbe.dgh(-353854010), 200)
        entities.Add(EnvironmentProbe.dgh(-353853995), 232)
        ' Values may repeat: 8212 here and again below, and 8211 twice, so two different keys
        ' decode to the same character. Only the keys must be unique.
        entities.Add(EnvironmentProbe.dgh(-353853980), 8212)
        entities.Add(EnvironmentProbe.dgh(-353853973), 8709)
        entities.Add(EnvironmentProbe.dgh(-353853959), 8195)
        entities.Add(EnvironmentProbe.dgh(-353854066), 8211)
        entities.Add(EnvironmentProbe.dgh(-353854051), 8194)
        entities.Add(EnvironmentProbe.dgh(-353854046), 917)
        entities.Add(EnvironmentProbe.dgh(-353854030), 949)
        entities.Add(EnvironmentProbe.dgh(-353854142), 8801)
        entities.Add(EnvironmentProbe.dgh(-353854128), 919)
        entities.Add(EnvironmentProbe.dgh(-353854108), 951)
        entities.Add(EnvironmentProbe.dgh(-353854104), 208)
        entities.Add(EnvironmentProbe.dgh(-353854084), 240)
        entities.Add(EnvironmentProbe.dgh(-353854208), 203)
        entities.Add(EnvironmentProbe.dgh(-353854187), 235)
        entities.Add(EnvironmentProbe.dgh(-353854182), 8364)
        entities.Add(EnvironmentProbe.dgh(-353854161), 8707)
        entities.Add(EnvironmentProbe.dgh(-353854147), 402)
        entities.Add(EnvironmentProbe.dgh(-353854270), 8704)
        entities.Add(EnvironmentProbe.dgh(-353854255), 189)
        entities.Add(EnvironmentProbe.dgh(-353854240), 188)
        entities.Add(EnvironmentProbe.dgh(-353854217), 190)
        entities.Add(EnvironmentProbe.dgh(-353854330), 8260)
        entities.Add(EnvironmentProbe.dgh(-353854316), 915)
        entities.Add(EnvironmentProbe.dgh(-353854310), 947)
        entities.Add(EnvironmentProbe.dgh(-353854296), 8805)
        entities.Add(EnvironmentProbe.dgh(-353854285), 62)
        entities.Add(EnvironmentProbe.dgh(-353854394), 8596)
        entities.Add(EnvironmentProbe.dgh(-353854389), 8660)
        entities.Add(EnvironmentProbe.dgh(-353854376), 9829)
        entities.Add(EnvironmentProbe.dgh(-353854353), 8230)
        entities.Add(EnvironmentProbe.dgh(-353854338), 205)
        entities.Add(EnvironmentProbe.dgh(-353854451), 237)
        entities.Add(EnvironmentProbe.dgh(-353854436), 206)
        entities.Add(EnvironmentProbe.dgh(-353854430), 238)
        entities.Add(EnvironmentProbe.dgh(-353854416), 161)
        entities.Add(EnvironmentProbe.dgh(-353853498), 204)
        entities.Add(EnvironmentProbe.dgh(-353853483), 236)
        entities.Add(EnvironmentProbe.dgh(-353853468), 8465)
        entities.Add(EnvironmentProbe.dgh(-353853462), 8734)
        entities.Add(EnvironmentProbe.dgh(-353853448), 8747)
        entities.Add(EnvironmentProbe.dgh(-353853556), 921)
        entities.Add(EnvironmentProbe.dgh(-353853551), 953)
        entities.Add(EnvironmentProbe.dgh(-353853530), 191)
        entities.Add(EnvironmentProbe.dgh(-353853515), 8712)
        entities.Add(EnvironmentProbe.dgh(-353853510), 207)
        entities.Add(EnvironmentProbe.dgh(-353853617), 239)
        entities.Add(EnvironmentProbe.dgh(-353853604), 922)
        entities.Add(EnvironmentProbe.dgh(-353853598), 954)
        entities.Add(EnvironmentProbe.dgh(-353853584), 923)
        entities.Add(EnvironmentProbe.dgh(-353853689), 955)
        entities.Add(EnvironmentProbe.dgh(-353853674), 9001)
        entities.Add(EnvironmentProbe.dgh(-353853669), 171)
        entities.Add(EnvironmentProbe.dgh(-353853655), 8592)
        entities.Add(EnvironmentProbe.dgh(-353853634), 8656)
        entities.Add(EnvironmentProbe.dgh(-353853757), 8968)
        entities.Add(EnvironmentProbe.dgh(-353853743), 8220)
        entities.Add(EnvironmentProbe.dgh(-353853721), 8804)
        entities.Add(EnvironmentProbe.dgh(-353853718), 8970)
        entities.Add(EnvironmentProbe.dgh(-353853703), 8727)
        entities.Add(EnvironmentProbe.dgh(-353853816), 9674)
        entities.Add(EnvironmentProbe.dgh(-353853796), 8206)
        entities.Add(EnvironmentProbe.dgh(-353853792), 8249)
        entities.Add(EnvironmentProbe.dgh(-353853769), 8216)
        entities.Add(EnvironmentProbe.dgh(-353853883), 60)
        entities.Add(EnvironmentProbe.dgh(-353853880), 175)
        entities.Add(EnvironmentProbe.dgh(-353853859), 8212)
        entities.Add(EnvironmentProbe.dgh(-353853853), 181)
        entities.Add(EnvironmentProbe.dgh(-353853839), 183)
        entities.Add(EnvironmentProbe.dgh(-353853952), 8722)
        entities.Add(EnvironmentProbe.dgh(-353853930), 924)
        entities.Add(EnvironmentProbe.dgh(-353853927), 956)
        entities.Add(EnvironmentProbe.dgh(-353853908), 8711)
        ' The same dgh argument is reused as the pattern of the one literal rule in the
        ' replacements array. That rule runs before the named-code pass, so text it rewrites there
        ' no longer reaches this entry in its original form.
        entities.Add(EnvironmentProbe.dgh(-353853902), 32)
        entities.Add(EnvironmentProbe.dgh(-353861177), 8211)
        entities.Add(EnvironmentProbe.dgh(-353861163), 8800)
        entities.Add(EnvironmentProbe.dgh(-353861160), 8715)
        entities.Add(EnvironmentProbe.dgh(-353861149), 172)
        entities.Add(EnvironmentProbe.dgh(-353861129), 8713)
        entities.Add(EnvironmentProbe.dgh(-353861243), 8836)
        entities.Add(EnvironmentProbe.dgh(-353861238), 209)
        entities.Add(EnvironmentProbe.dgh(-353861223), 241)
        entities.Add(EnvironmentProbe.dgh(-353861208), 925)
        entities.Add(EnvironmentProbe.dgh(-353861197), 957)
        entities.Add(EnvironmentProbe.dgh(-353861306), 211)
        entities.Add(EnvironmentProbe.dgh(-353861291), 243)
        entities.Add(EnvironmentProbe.dgh(-353861276), 212)
        entities.Add(EnvironmentProbe.dgh(-353861270), 244)
        entities.Add(EnvironmentProbe.dgh(-353861256), 338)
        entities.Add(EnvironmentProbe.dgh(-353861362), 339)
        entities.Add(EnvironmentProbe.dgh(-353861348), 210)
        entities.Add(EnvironmentProbe.dgh(-353861341), 242)
        entities.Add(EnvironmentProbe.dgh(-353861326), 8254)
        entities.Add(EnvironmentProbe.dgh(-353861440), 937)
        entities.Add(EnvironmentProbe.dgh(-353861418), 969)
        entities.Add(EnvironmentProbe.dgh(-353861404), 927)
        entities.Add(EnvironmentProbe.dgh(-353861388), 959)
        entities.Add(EnvironmentProbe.dgh(-353861500), 8853)
        entities.Add(EnvironmentProbe.dgh(-353861494), 8744)
        entities.Add(EnvironmentProbe.dgh(-353861475), 170)
        entities.Add(EnvironmentProbe.dgh(-353861470), 186)
        entities.Add(EnvironmentProbe.dgh(-353861449), 216)
        entities.Add(EnvironmentProbe.dgh(-353861562), 248)
        entities.Add(EnvironmentProbe.dgh(-353861547), 213)
        entities.Add(EnvironmentProbe.dgh(-353861532), 245)
        entities.Add(EnvironmentProbe.dgh(-353861525), 8855)
        entities.Add(EnvironmentProbe.dgh(-353861510), 214)
        entities.Add(EnvironmentProbe.dgh(-353861617), 246)
        entities.Add(EnvironmentProbe.dgh(-353861604), 182)
        entities.Add(EnvironmentProbe.dgh(-353861599), 8706)
        entities.Add(EnvironmentProbe.dgh(-353861578), 8240)
        entities.Add(EnvironmentProbe.dgh(-353860667), 8869)
        entities.Add(EnvironmentProbe.dgh(-353860662), 934)
        entities.Add(EnvironmentProbe.dgh(-353860642), 966)
        entities.Add(EnvironmentProbe.dgh(-353860638), 928)
        entities.Add(EnvironmentProbe.dgh(-353860619), 960)
        entities.Add(EnvironmentProbe.dgh(-353860616), 982)
        entities.Add(EnvironmentProbe.dgh(-353860724), 177)
        entities.Add(EnvironmentProbe.dgh(-353860717), 163)
        entities.Add(EnvironmentProbe.dgh(-353860703), 8242)
        entities.Add(EnvironmentProbe.dgh(-353860681), 8243)
        entities.Add(EnvironmentProbe.dgh(-353860795), 8719)
        entities.Add(EnvironmentProbe.dgh(-353860790), 8733)
        entities.Add(EnvironmentProbe.dgh(-353860769), 936)
        entities.Add(EnvironmentProbe.dgh(-353860765), 968)
        entities.Add(EnvironmentProbe.dgh(-353860745), 34)
        entities.Add(EnvironmentProbe.dgh(-353860860), 8730)
        entities.Add(EnvironmentProbe.dgh(-353860854), 9002)
        entities.Add(EnvironmentProbe.dgh(-353860833), 187)
        entities.Add(EnvironmentProbe.dgh(-353860819), 8594)
        entities.Add(EnvironmentProbe.dgh(-353860814), 8658)
        entities.Add(EnvironmentProbe.dgh(-353860921), 8969)
        entities.Add(EnvironmentProbe.dgh(-353860907), 8221)
        entities.Add(EnvironmentProbe.dgh(-353860901), 8476)
        entities.Add(EnvironmentProbe.dgh(-353860888), 174)
        entities.Add(EnvironmentProbe.dgh(-353860868), 8971)
        entities.Add(EnvironmentProbe.dgh(-353860989), 929)
        entities.Add(EnvironmentProbe.dgh(-353860969), 961)
        entities.Add(EnvironmentProbe.dgh(-353860965), 8207)
        entities.Add(EnvironmentProbe.dgh(-353860945), 8250)
        entities.Add(EnvironmentProbe.dgh(-353860930), 8217)
        entities.Add(EnvironmentProbe.dgh(-353861044), 8218)
        entities.Add(EnvironmentProbe.dgh(-353861038), 352)
        entities.Add(EnvironmentProbe.dgh(-353861023), 353)
        entities.Add(EnvironmentProbe.dgh(-353861008), 8901)
        entities.Add(EnvironmentProbe.dgh(-353861115), 167)
        entities.Add(EnvironmentProbe.dgh(-353861110), 173)
        entities.Add(EnvironmentProbe.dgh(-353861090), 931)
        entities.Add(EnvironmentProbe.dgh(-353861076), 963)
        entities.Add(EnvironmentProbe.dgh(-353861070), 962)
        entities.Add(EnvironmentProbe.dgh(-353860159), 8764)
        entities.Add(EnvironmentProbe.dgh(-353860139), 9824)
        entities.Add(EnvironmentProbe.dgh(-353860124), 8834)
        entities.Add(EnvironmentProbe.dgh(-353860120), 8838)
        entities.Add(EnvironmentProbe.dgh(-353860099), 8721)
        entities.Add(EnvironmentProbe.dgh(-353860223), 8835)
        entities.Add(EnvironmentProbe.dgh(-353860203), 185)
        entities.Add(EnvironmentProbe.dgh(-353860198), 178)
        entities.Add(EnvironmentProbe.dgh(-353860177), 179)
        entities.Add(EnvironmentProbe.dgh(-353860164), 8839)
        entities.Add(EnvironmentProbe.dgh(-353860287), 223)
        entities.Add(EnvironmentProbe.dgh(-353860265), 932)
        entities.Add(EnvironmentProbe.dgh(-353860261), 964)
        entities.Add(EnvironmentProbe.dgh(-353860241), 8756)
        entities.Add(EnvironmentProbe.dgh(-353860226), 920)
        entities.Add(EnvironmentProbe.dgh(-353860340), 952)
        entities.Add(EnvironmentProbe.dgh(-353860334), 977)
        entities.Add(EnvironmentProbe.dgh(-353860317), 8201)
        entities.Add(EnvironmentProbe.dgh(-353860302), 222)
        entities.Add(EnvironmentProbe.dgh(-353860416), 254)
        entities.Add(EnvironmentProbe.dgh(-353860394), 732)
        entities.Add(EnvironmentProbe.dgh(-353860380), 215)
        entities.Add(EnvironmentProbe.dgh(-353860374), 8482)
        entities.Add(EnvironmentProbe.dgh(-353860360), 218)
        entities.Add(EnvironmentProbe.dgh(-353860465), 250)
        entities.Add(EnvironmentProbe.dgh(-353860450), 8593)
        entities.Add(EnvironmentProbe.dgh(-353860445), 8657)
        entities.Add(EnvironmentProbe.dgh(-353860432), 219)
        entities.Add(EnvironmentProbe.dgh(-353860538), 251)
        entities.Add(EnvironmentProbe.dgh(-353860524), 217)
        entities.Add(EnvironmentProbe.dgh(-353860517), 249)
        entities.Add(EnvironmentProbe.dgh(-353860502), 168)
        entities.Add(EnvironmentProbe.dgh(-353860482), 978)
        entities.Add(EnvironmentProbe.dgh(-353860596), 933)
        entities.Add(EnvironmentProbe.dgh(-353860580), 965)
        entities.Add(EnvironmentProbe.dgh(-353860564), 220)
        entities.Add(EnvironmentProbe.dgh(-353860559), 252)
        entities.Add(EnvironmentProbe.dgh(-353859642), 8472)
        entities.Add(EnvironmentProbe.dgh(-353859627), 926)
        entities.Add(EnvironmentProbe.dgh(-353859624), 958)
        entities.Add(EnvironmentProbe.dgh(-353859613), 221)
        entities.Add(EnvironmentProbe.dgh(-353859598), 253)
        entities.Add(EnvironmentProbe.dgh(-353859711), 165)
        entities.Add(EnvironmentProbe.dgh(-353859691), 255)
        entities.Add(EnvironmentProbe.dgh(-353859686), 376)
        entities.Add(EnvironmentProbe.dgh(-353859665), 918)
        entities.Add(EnvironmentProbe.dgh(-353859652), 950)
        entities.Add(EnvironmentProbe.dgh(-353859775), 8205)
        entities.Add(EnvironmentProbe.dgh(-353859755), 8204)

        ' result is the single working copy. Each later stage reassigns it with a new string
        ' rather than editing it in place.
        Dim result As String
        Dim matches As System.Text.RegularExpressions.MatchCollection
        Dim i As Integer, entityIndex As Integer, decimalIndex As Integer, hexIndex As Integer

        ' Array delle sostituzioni preliminari (testo semplice o espressione regolare)
        Dim replacements() As TextReplacement = {New TextReplacement(EnvironmentProbe.dgh(-353859750), EnvironmentProbe.dgh(-354032587), ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353859741), EnvironmentProbe.dgh(-354032587), ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353859721), EnvironmentProbe.dgh(-354032587), ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353859828), String.Empty, ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353859786), String.Empty, ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353859867), String.Empty, ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353859958), EnvironmentProbe.dgh(-354029541), ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353859932), EnvironmentProbe.dgh(-354119777), ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353859912), EnvironmentProbe.dgh(-354033414), ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353860007), String.Empty, ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353853902), EnvironmentProbe.dgh(-354032587), ReplacementKind.Char), New TextReplacement(EnvironmentProbe.dgh(-353859985), EnvironmentProbe.dgh(-354119777), ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353859970), EnvironmentProbe.dgh(-353860093), ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353860076), EnvironmentProbe.dgh(-353860071), ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353860062), EnvironmentProbe.dgh(-353860071), ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353860047), EnvironmentProbe.dgh(-354033414), ReplacementKind.Normal), New TextReplacement(EnvironmentProbe.dgh(-353859130), EnvironmentProbe.dgh(-353859125), ReplacementKind.Normal)}
        ' The caller's string is never changed. All passes operate on result, which starts as the
        ' same reference and is replaced by each new string produced.
        result = text

        ' Applicazione delle sostituzioni preliminari
        For i = 0 To replacements.Length - 1
            ' A Kind value other than ReplacementKind.Char or ReplacementKind.Normal matches no Case
            ' and leaves result unchanged.
            Select Case replacements(i).Kind
                ' The Char kind uses String.Replace. This is a literal, case-sensitive match with
                ' no regex meaning, so special characters in its pattern are taken as ordinary
                ' text.
                Case ReplacementKind.[Char]
                    result = result.Replace(replacements(i).Pattern, replacements(i).Replacement)
                ' The Normal kind treats Pattern as a regular expression and matches it without
                ' regard to case. A malformed pattern would throw ArgumentException here, on every
                ' call.
                Case ReplacementKind.Normal
                    result = System.Text.RegularExpressions.Regex.Replace(result, replacements(i).Pattern, replacements(i).Replacement, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            End Select
        Next

        ' Sostituzione codici decimali
        matches = System.Text.RegularExpressions.Regex.Matches(result, EnvironmentProbe.dgh(-353859106), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        ' Matches are found once on the current string and then replaced from last to first. A
        ' replacement is usually shorter than its code, so it shifts everything after it. Going
        ' backwards keeps the stored Index of each earlier match valid. For example, with matches
        ' at 0 and 10, splicing at 10 first leaves position 0 untouched, whereas splicing at 0
        ' first would move the second match to a wrong offset.
        For decimalIndex = (matches.Count - 1) To 0 Step -1
            Dim matchValue As String = matches(decimalIndex).Value
            ' Substring(2, Length - 3) drops two leading characters and one trailing character of
            ' the match; a 6-character match yields the 3 characters at positions 2 to 4. A number
            ' above Integer.MaxValue makes Integer.Parse throw OverflowException, and a value
            ' above 65535 is produced as a surrogate pair, since code points beyond the Basic
            ' Multilingual Plane cannot be held in one Char.
            Dim codePoint As Integer = Integer.Parse(matchValue.Substring(2, matchValue.Length - 3))
            ' The text before the match and the text after it are joined around the new character
            ' or pair. Convert.ToChar throws OverflowException for a negative codePoint.
            ' Char.ConvertFromUtf32 throws ArgumentOutOfRangeException above 10FFFF hex. Values in
            ' the surrogate range at or below FFFF become a lone Char unchecked.
            result = result.Substring(0, matches(decimalIndex).Index) & If(codePoint > &HFFFF, Char.ConvertFromUtf32(codePoint), Convert.ToChar(codePoint)) & result.Substring(matches(decimalIndex).Index + matches(decimalIndex).Length)
        Next

        ' Sostituzione caratteri esadecimali con x con punto e virgola alla fine
        matches = System.Text.RegularExpressions.Regex.Matches(result, EnvironmentProbe.dgh(-353859089), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        ' Iterates backwards for the same reason as the decimal loop, so each stored Index still
        ' points at its match when it is spliced.
        For hexIndex = (matches.Count - 1) To 0 Step -1
            Dim matchValue As String = matches(hexIndex).Value
            ' Substring(3, Length - 4) drops three leading characters and one trailing character.
            ' A 7-character match yields the 3 characters at positions 3 to 5. AllowHexSpecifier
            ' reads them as hexadecimal digits without any prefix. Eight digits starting above 7
            ' give a negative Integer, and more than eight throw OverflowException.
            Dim codePoint As Integer = Integer.Parse(matchValue.Substring(3, matchValue.Length - 4), System.Globalization.NumberStyles.AllowHexSpecifier)
            ' The splice and the split at FFFF match the decimal pass. A value up to FFFF becomes
            ' one Char, and anything larger becomes a two-Char surrogate pair, so the result can
            ' grow or shrink by a different amount than in the decimal case.
            result = result.Substring(0, matches(hexIndex).Index) & If(codePoint > &HFFFF, Char.ConvertFromUtf32(codePoint), Convert.ToChar(codePoint)) & result.Substring(matches(hexIndex).Index + matches(hexIndex).Length)
        Next

        ' Sostituzione entità con nome
        matches = System.Text.RegularExpressions.Regex.Matches(result, EnvironmentProbe.dgh(-353859193), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        ' Walks the matches from last to first so that replacing one match does not shift the
        ' Index of any match still waiting to be processed.
        For entityIndex = (matches.Count - 1) To 0 Step -1
            ' The lookup uses the exact matched text and the dictionary's case-sensitive comparer.
            ' A candidate the IgnoreCase regex found but spelled in a different case than its key
            ' is left as it is. Any candidate missing from the table is left unchanged for the
            ' final pass.
            If entities.ContainsKey(matches(entityIndex).Value) = True Then
                ' The stored value goes straight through Convert.ToChar with no surrogate
                ' handling. This is enough because every value in the table is at or below 9830. A
                ' new entry above FFFF would throw OverflowException here, unlike the numeric
                ' passes.
                result = result.Substring(0, matches(entityIndex).Index) & Convert.ToChar(entities(matches(entityIndex).Value)) & result.Substring(matches(entityIndex).Index + matches(entityIndex).Length)
            End If
        Next

        ' Whatever this pattern still matches after all decoding passes is deleted, not decoded.
        ' Text left in place by the named pass, such as unknown names, can be removed here if the
        ' pattern covers it.
        result = System.Text.RegularExpressions.Regex.Replace(result, EnvironmentProbe.dgh(-353859189), String.Empty, System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        ' Assegno il risultato
        Dim output As String = result
        ' Returns the fully processed string. When no rule, code or name matches, it has the same
        ' content as the input.
        Return output

    End Function

End Class

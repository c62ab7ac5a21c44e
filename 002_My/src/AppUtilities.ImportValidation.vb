' Decides, through two helpers, how the main window starts up and whether a file may be imported.
' RestoreModeSelection reads a stored mode string from the registry and copies it into the
' module-level DisplayMode and IsAnimated values and a checked radio item on MainWindow.
' ValidateImportFile uses the value in Fields(3) to pick one known format and fills a table of
' expected header lines for it. It then matches the end of DatabaseFilePath against that format's
' name and reads the file to confirm each expected header sits on its expected line. Files that
' match no known format are accepted unless a size check, run only when DomainName is set, finds
' them larger than a threshold; each rejection clears OutputPath2 before returning False.
Imports System.IO

Partial Module AppUtilities


    ''' <summary>
    ''' Restores DisplayMode from the registry and checks the matching radio item on MainWindow. Every
    ''' branch sets IsAnimated to True, so only the mode and the checked item depend on the stored
    ''' value.
    ''' </summary>
    Sub RestoreModeSelection()

        ' Holds the raw registry value; it stays a String so it can be compared directly against
        ' the stored mode strings below.
        Dim nf As String

        ' Registry.GetValue returns Nothing when the key is absent, and returns the default passed
        ' here (also Nothing) when the value name is absent. CStr turns the returned Object into
        ' the String the Select compares.
        nf = CStr(My.Computer.Registry.GetValue(EnvironmentProbe.GetString(-353903253), EnvironmentProbe.GetString(-354325024), Nothing))

        ' Maps each recognised string to one DisplayMode and one radio item: the first to mode 0
        ' and item 17, the second to mode 1 and item 18, the third to mode 2 and item 19.
        Select Case nf

            Case EnvironmentProbe.GetString(-354101569)
                IsAnimated = True
                DisplayMode = 0
                My.Forms.MainWindow.RadioMenuItem17.Checked = True

            Case EnvironmentProbe.GetString(-354325004)
                IsAnimated = True
                DisplayMode = 1
                My.Forms.MainWindow.RadioMenuItem18.Checked = True

            Case EnvironmentProbe.GetString(-354324993)
                DisplayMode = 2
                My.Forms.MainWindow.RadioMenuItem19.Checked = True
                IsAnimated = True


            ' Any value matching none of the three strings restores the same state as the first
            ' case, so DisplayMode always ends in the range 0 to 2.
            Case Else
                IsAnimated = True
                DisplayMode = 0
                My.Forms.MainWindow.RadioMenuItem17.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Returns True when DatabaseFilePath may be imported as the format named in Fields(3), or as a
    ''' generic file. On rejection it clears OutputPath2 and, apart from the early size rejection,
    ''' shows Messages(516).
    ''' </summary>
    Function ValidateImportFile() As Boolean

        Dim i As Integer
        Dim tipofile As Integer
        Dim pe As String
        Dim t As Short
        Dim k As Integer

        Dim fLen As Long
        Dim fInfo As System.IO.FileInfo
        Dim eho As Double = 0

        ' Per-format table: slot (row, 0, 0) holds the format name, (row, j, 1) holds the line
        ' number of the j-th header as text, and (row, j, 2) holds the text expected on that line,
        ' for j from 1 to 4.
        Dim filter(,,) As String

        Dim su As String
        Dim medico As String

        Dim textBoxContents As String

        ' The format key is compared against upper-cased names, so only an upper-case value in
        ' Fields(3) can select a known format.
        su = Fields(3)


        Dim f1 As Integer = 33  ' max date-object
        Dim f2 As Integer = 4  ' max number of column

        ' ReDim bounds are inclusive, giving indices 0 to 33, 0 to 4 and 0 to 2. The array is
        ' fresh on each call, so only the row written by the chosen case holds values and every
        ' other row stays Nothing.
        ReDim filter(f1, f2, 2)

        Select Case su

            ' Each case fills exactly one row: the name in its original casing, then four pairs of
            ' line number and expected header. Most formats use row 1.
            Case UCase(EnvironmentProbe.GetString(-354175363)) 'uk-uk, yy-yy-y-mm
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354175363)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-353600028)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353600019)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353600077)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353600188)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353600241)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353600240)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353600296)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353600286)

            Case UCase(EnvironmentProbe.GetString(-354175479)) 'naz
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354175479)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-354411378)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353600336)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353599724)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353599715)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353599927)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353599918)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353599959)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353599950)

            Case UCase(EnvironmentProbe.GetString(-354175461)) 'nazz
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354175461)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-353607282)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353607273)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353607249)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353607248)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353607333)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353607315)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353607394)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353607392)

            ' This format writes row 5 rather than row 1. The lookup loop scans every row up to
            ' f1, so the entry is still reached.
            Case UCase(EnvironmentProbe.GetString(-354175437)) 'medline
                filter(5, 0, 0) = EnvironmentProbe.GetString(-354175437)
                filter(5, 1, 1) = EnvironmentProbe.GetString(-353607471)
                filter(5, 1, 2) = EnvironmentProbe.GetString(-353607462)
                filter(5, 2, 1) = EnvironmentProbe.GetString(-354169221)
                filter(5, 2, 2) = EnvironmentProbe.GetString(-353606715)
                filter(5, 3, 1) = EnvironmentProbe.GetString(-353606796)
                filter(5, 3, 2) = EnvironmentProbe.GetString(-353606787)
                filter(5, 4, 1) = EnvironmentProbe.GetString(-353607099)
                filter(5, 4, 2) = EnvironmentProbe.GetString(-353607090)

            Case UCase(EnvironmentProbe.GetString(-354174519)) 'bri
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354174519)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-354411378)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353606312)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353606455)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353606446)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353606402)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353606521)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353606589)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353606571)

            Case UCase(EnvironmentProbe.GetString(-353605691)) 'ingentaconnect
                filter(1, 0, 0) = EnvironmentProbe.GetString(-353605691)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-354169332)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353605674)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353605741)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353605724)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353605771)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353605761)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353605849)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353605847)

            Case UCase(EnvironmentProbe.GetString(-354174503)) 'wos
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354174503)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-354169221)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353605941)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353606007)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353605998)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353605959)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353606077)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353606030)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353606140)

            Case UCase(EnvironmentProbe.GetString(-354174473)) 'WoS tab-delimetered file
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354174473)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-354411419)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353606117)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-354169230)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353605154)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353605232)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353605223)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353605194)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353605192)

            Case UCase(EnvironmentProbe.GetString(-354174577))
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354174577)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-353605266)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353605257)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353605341)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353605323)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353605423)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353605413)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353605504)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353605494)

            Case UCase(EnvironmentProbe.GetString(-354174565)) 'ds file ok 
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354174565)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-353991321)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353605462)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-354169230)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353605538)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353605614)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353605605)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353605574)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353604660)

            Case UCase(EnvironmentProbe.GetString(-354174549))
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354174549)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-353604617)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353604616)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353604681)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353604680)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353604742)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353604852)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353604822)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353604804)

            Case UCase(EnvironmentProbe.GetString(-354174651))
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354174651)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-353604867)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353604986)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353605041)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353605039)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353605113)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353605111)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353604138)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353604136)

            Case UCase(EnvironmentProbe.GetString(-354174635)) ' ds 3 colonne 
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354174635)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-354411117)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353604187)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353604867)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353604287)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353604230)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353604349)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353604302)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353604412)

            Case UCase(EnvironmentProbe.GetString(-354174620))
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354174620)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-353604382)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353604373)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353604422)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353604541)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353604597)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353604579)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353603632)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353603622)

            Case UCase(EnvironmentProbe.GetString(-354174608))
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354174608)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-353603680)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353603671)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353603760)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353603751)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353603803)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353603794)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353603887)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353603877)

            Case UCase(EnvironmentProbe.GetString(-354174708)) ' cas
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354174708)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-354411160)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353603946)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353603935)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353603926)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353604681)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353604010)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353603990)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353603972)

            Case UCase(EnvironmentProbe.GetString(-354174695))
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354174695)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-353603680)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353604071)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353604045)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353611324)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353611286)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353611277)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353611363)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353611353)


            Case UCase(EnvironmentProbe.GetString(-354174668))
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354174668)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-354169332)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353611419)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353611570)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353611561)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353611642)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353611639)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353611682)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353611679)

            Case UCase(EnvironmentProbe.GetString(-354174781))
                filter(1, 0, 0) = EnvironmentProbe.GetString(-354174781)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-353607282)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353611772)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353611765)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353611747)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353611731)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353611721)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353610760)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353610878)

            Case UCase(EnvironmentProbe.GetString(-353610844)) ' springerlink 
                filter(1, 0, 0) = EnvironmentProbe.GetString(-353610844)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-354041232)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353610913)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353611002)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353610993)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353603887)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353611052)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353611011)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353611129)

            Case UCase(EnvironmentProbe.GetString(-353611080))
                filter(1, 0, 0) = EnvironmentProbe.GetString(-353611080)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-354041232)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353611171)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353604382)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353611264)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353610299)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353610289)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353610350)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353610332)


            Case UCase(EnvironmentProbe.GetString(-353610397))
                filter(1, 0, 0) = EnvironmentProbe.GetString(-353610397)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-354041232)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353610494)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353604045)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353610433)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353610562)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353610687)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353610626)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353610751)

            Case UCase(EnvironmentProbe.GetString(-353609748)) 'cinala 
                filter(1, 0, 0) = EnvironmentProbe.GetString(-353609748)
                filter(1, 1, 1) = EnvironmentProbe.GetString(-354411160)
                filter(1, 1, 2) = EnvironmentProbe.GetString(-353609852)
                filter(1, 2, 1) = EnvironmentProbe.GetString(-353609915)
                filter(1, 2, 2) = EnvironmentProbe.GetString(-353609905)
                filter(1, 3, 1) = EnvironmentProbe.GetString(-353609895)
                filter(1, 3, 2) = EnvironmentProbe.GetString(-353609885)
                filter(1, 4, 1) = EnvironmentProbe.GetString(-353609964)
                filter(1, 4, 2) = EnvironmentProbe.GetString(-353609953)

            ' Stored in row 2; the table layout is the same as for the other formats.
            Case UCase(EnvironmentProbe.GetString(-353609935)) 'cinahl1 
                filter(2, 0, 0) = EnvironmentProbe.GetString(-353609935)
                filter(2, 1, 1) = EnvironmentProbe.GetString(-354411160)
                filter(2, 1, 2) = EnvironmentProbe.GetString(-353610037)
                filter(2, 2, 1) = EnvironmentProbe.GetString(-353610015)
                filter(2, 2, 2) = EnvironmentProbe.GetString(-353610005)
                filter(2, 3, 1) = EnvironmentProbe.GetString(-353610158)
                filter(2, 3, 2) = EnvironmentProbe.GetString(-353610140)
                filter(2, 4, 1) = EnvironmentProbe.GetString(-353610186)
                filter(2, 4, 2) = EnvironmentProbe.GetString(-353610184)

            ' Stored in row 3; the table layout is the same as for the other formats.
            Case UCase(EnvironmentProbe.GetString(-353609243))   ' psyinfo 
                filter(3, 0, 0) = EnvironmentProbe.GetString(-353609243)
                filter(3, 1, 1) = EnvironmentProbe.GetString(-353609219)
                filter(3, 1, 2) = EnvironmentProbe.GetString(-353609338)
                filter(3, 2, 1) = EnvironmentProbe.GetString(-353609300)
                filter(3, 2, 2) = EnvironmentProbe.GetString(-353609290)
                filter(3, 3, 1) = EnvironmentProbe.GetString(-353609374)
                filter(3, 3, 2) = EnvironmentProbe.GetString(-353609356)
                filter(3, 4, 1) = EnvironmentProbe.GetString(-353609448)
                filter(3, 4, 2) = EnvironmentProbe.GetString(-353609438)

            ' Stored in row 4; the table layout is the same as for the other formats.
            Case UCase(EnvironmentProbe.GetString(-353609505))
                filter(4, 0, 0) = EnvironmentProbe.GetString(-353609505)
                filter(4, 1, 1) = EnvironmentProbe.GetString(-353607471)
                filter(4, 1, 2) = EnvironmentProbe.GetString(-353609482)
                filter(4, 2, 1) = EnvironmentProbe.GetString(-353609595)
                filter(4, 2, 2) = EnvironmentProbe.GetString(-353609585)
                filter(4, 3, 1) = EnvironmentProbe.GetString(-353609566)
                filter(4, 3, 2) = EnvironmentProbe.GetString(-353609548)
                filter(4, 4, 1) = EnvironmentProbe.GetString(-353609542)
                filter(4, 4, 2) = EnvironmentProbe.GetString(-353609652)

            ' Runs for any Fields(3) value that names no known format. It leaves the table empty,
            ' so the header checks below are not reached through a name match.
            Case Else   ' generic file

                ' The size check runs only when DomainName is set; otherwise eho stays 0 and the
                ' later size comparison cannot reject.
                If DomainName <> String.Empty Then
                    Try
                        fInfo = New System.IO.FileInfo(DatabaseFilePath)
                        ' FileInfo.Length throws if the file does not exist. The Catch below
                        ' reports the error and validation continues with eho still 0.
                        fLen = fInfo.Length

                        ' Converts bytes to thousands of bytes; for example, 2,500,000 bytes gives
                        ' eho = 2500.
                        eho = fLen / 1000

                        ' Val parses the leading number of the threshold string. If it parsed to
                        ' 2000, the 2500 from the example above would exceed it, and the file
                        ' would be rejected here without a message box.
                        If eho > Val(EnvironmentProbe.GetString(-354174802)) Then
                            tipofile = 0
                            ' Marks this size rejection in medico, the value the final branch
                            ' compares against.
                            medico = EnvironmentProbe.GetString(-354307425)
                            OutputPath2 = String.Empty
                            ' Restores the default cursor because this path returns before the
                            ' normal end of validation.
                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                            Return False
                        End If
                    Catch ex As Exception
                        ' The error is shown and execution falls through to the lookup below
                        ' instead of rejecting the file.
                        System.Windows.Forms.MessageBox.Show(ex.Message)
                    End Try
                End If
        End Select

        ' Reset so that only a name match in the loop below can switch to header validation.
        tipofile = 0

        ' Scans rows 1 to f1 and stops at the first row whose name matches the file path's ending.
        For i = 1 To f1
            ' For a name of n characters, Right takes the last n + 1 characters of the upper-cased
            ' path. These must equal the prefix string followed by the upper-cased name, so a
            ' match needs a one-character prefix. For example, a 7-character name is checked
            ' against the path's last 8 characters.
            If EnvironmentProbe.GetString(-354318697) + UCase(filter(i, 0, 0)) = UCase(Right(DatabaseFilePath, Len(filter(i, 0, 0)) + 1)) Then
                tipofile = 1
                ' t remembers the matched row for the header checks; a Short is enough because
                ' rows never exceed f1.
                t = i
                Exit For
            End If
        Next

        If tipofile = 1 Then

            ' Checks all four header rows in order, and the first mismatch rejects the file.
            For j = 1 To f2

                ' A new reader per header restarts counting at the file's first line, so the four
                ' line numbers are independent. Using closes the reader even when the Return below
                ' leaves the loop.
                Using mysr As New StreamReader(DatabaseFilePath)

                For k = 1 To Val(filter(t, j, 1)) - 1
                    textBoxContents = mysr.ReadLine()
                Next

                ' Past the end of the file ReadLine returns Nothing, so a file shorter than the
                ' expected line fails against any non-empty expected header.
                textBoxContents = mysr.ReadLine()  ' nome colonna
                pe = Trim(filter(t, j, 2))

                ' Both sides are trimmed, so only surrounding spaces are tolerated; case and inner
                ' text must match exactly.
                If Trim(textBoxContents) <> pe Then

                    tipofile = 0
                    OutputPath2 = String.Empty
                    ' Messages(516) is the same rejection message used by every rejection that
                    ' shows a box.
                    MsgBox(Messages(516), MsgBoxStyle.OkOnly)
                    Return False
                End If

                End Using

            Next
        End If


        ' Rejects when no format matched and medico carries the size-rejection marker set in the
        ' generic branch.
        If tipofile = 0 And medico = EnvironmentProbe.GetString(-354307425) Then

            OutputPath2 = String.Empty
            MsgBox(Messages(516), MsgBoxStyle.OkOnly)
            Return False

        ElseIf tipofile = 0 And medico <> EnvironmentProbe.GetString(-354307425) Then

            ' Compares eho against the same threshold as the generic branch. When the size was
            ' never measured, eho is 0, so this cannot reject.
            If eho > Val(EnvironmentProbe.GetString(-354174802)) Then
                tipofile = 0
                OutputPath2 = String.Empty
                MsgBox(Messages(516), MsgBoxStyle.OkOnly)
                Return False
            Else
                ' A file of no known format is accepted here. medico receives the acceptance
                ' marker instead of the rejection marker.
                tipofile = 1
                medico = EnvironmentProbe.GetString(-354307434)
                Return True
            End If
        Else
            ' Reached after a format matched and all four of its header lines checked out.
            medico = EnvironmentProbe.GetString(-354307434)
            Return True
        End If

    End Function


End Module

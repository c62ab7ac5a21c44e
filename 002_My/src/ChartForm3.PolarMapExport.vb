Option Strict Off
Option Explicit On
Imports AppUtilities
Imports EnvironmentProbe

Partial Friend NotInheritable Class ChartForm3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Computes plotted positions for the terms linked to the term held in Labels(4) and writes two
    ''' text files: the first line by line through s, the second as the single string dimes, which
    ''' is built up in step with the first from mostly different pieces. Each file is chosen in its
    ''' own save dialog, and several database work tables are filled, updated and copied into along
    ''' the way.
    ''' </summary>
    Private Sub ExportReport()

        Dim cha1, riga1 As Integer
        ' nomar is spliced into the queries below, into both default file names and into the
        ' central node's label.
        Dim nomar As String = UCase(Labels(4))
        '
        CommandText = dgh(-354082995) & nomar & dgh(-354083155)
        FileSizeBytes = 0
        ' FileSizeBytes is shared, so it is reset to 0 before each count and copied out at once;
        ' the second count reuses it.
        CountRows(CommandText, FileSizeBytes)
        cha1 = FileSizeBytes
        '
        CommandText = dgh(-354083281) & nomar & dgh(-354090694)
        FileSizeBytes = 0
        CountRows(CommandText, FileSizeBytes)
        riga1 = FileSizeBytes

        ' Nothing is written unless both counts find at least one row; if either finds none, only
        ' the warning from Messages(345) is shown.
        If cha1 < 1 Or riga1 < 1 Then
            MsgBox(Messages(345), vbExclamation, dgh(-354033533))
        Else
            '
            ' ******************************* CANCELLA TABELLE IN USO 
            Dim comando As String
            '
            comando = dgh(-354090775) : RunConditionalUpdate(comando)
            ' This second name is also the destination of the bulk copies of tabella2, fogli1 and
            ' fogli2, and it is passed to the update again at the end.
            comando = dgh(-354090753) : RunConditionalUpdate(comando)
            '
            CommandText = dgh(-354090871) : ExecuteNonQuery(CommandText)
            ' ********************************************************************************* 
            '
            Dim Tabe As DataTable
            Dim rile As DataRow
            '
            Dim ford2, tabella2 As DataTable
            Dim for2 As String
            '
            Dim xterm As Integer
            '
            nomar = UCase(Labels(4))
            '
            CommandText = dgh(-354090904) & nomar & dgh(-354083155)
            ' Tabe's column 1 goes to the first new column and its column 0 to the third, so the
            ' value column is filled from the second query's column 1 further on.
            Tabe = FillDataTable(CommandText)
            '
            xterm = Tabe.Rows.Count

            ' Only the first ten rows of each query are used, so tabella2 ends with at most 20
            ' rows: up to ten with nomar in the second column, then up to ten with nomar in the
            ' first.
            If xterm > 10 Then xterm = 10
            '
            tabella2 = New DataTable
            tabella2.Columns.Add(dgh(-354090153))
            tabella2.Columns.Add(dgh(-354090151))
            tabella2.Columns.Add(dgh(-354025857))
            '
            For _rowIndex = 0 To xterm - 1
                '
                rile = tabella2.NewRow
                '
                rile.Item(dgh(-354090153)) = Tabe.Rows(_rowIndex).Item(1)
                rile.Item(dgh(-354090151)) = nomar
                rile.Item(dgh(-354025857)) = Tabe.Rows(_rowIndex).Item(0)
                '
                tabella2.Rows.Add(rile)
                '
            Next _rowIndex
            '
            CommandText = dgh(-354090134) & nomar & dgh(-354090694)
            ford2 = FillDataTable(CommandText)
            '
            xterm = ford2.Rows.Count
            If xterm > 10 Then xterm = 10
            '
            For _rowIndex = 0 To xterm - 1
                '
                rile = tabella2.NewRow
                ' For the second query nomar moves to the first column, and the row's own term
                ' takes the second.
                rile.Item(dgh(-354090153)) = nomar
                rile.Item(dgh(-354090151)) = ford2.Rows(_rowIndex).Item(0)
                rile.Item(dgh(-354025857)) = ford2.Rows(_rowIndex).Item(1)
                '
                tabella2.Rows.Add(rile)
                '
            Next _rowIndex
            '
            for2 = dgh(-354090753)
            ' Both groups of rows go into one table, the same name that was cleared at the start
            ' of this branch.
            BulkCopyValue(tabella2, for2)
            '
            CommandText = dgh(-354090483) : ExecuteNonQuery(CommandText)
            comando = dgh(-354089534) : RunConditionalUpdate(comando)
            CommandText = dgh(-354089514) : ExecuteNonQuery(CommandText)
            '
            CommandText = dgh(-354089559)
            ford2 = FillDataTable(CommandText)

            tabella2 = New DataTable
            ' A one-column table is rebuilt from column 0 of the query result and copied into the
            ' table passed to the update just before.
            tabella2.Columns.Add(dgh(-354079288))
            '
            For _rowIndex = 0 To ford2.Rows.Count - 1
                '
                rile = tabella2.NewRow
                rile.Item(dgh(-354079288)) = ford2.Rows(_rowIndex).Item(0)
                tabella2.Rows.Add(rile)
                '
            Next _rowIndex
            '
            for2 = dgh(-354089534)
            BulkCopyValue(tabella2, for2)
            ' *************************************************************************************
            CommandText = dgh(-354089713) : ExecuteNonQuery(CommandText)
            CommandText = dgh(-354089758) : ExecuteNonQuery(CommandText)
            CommandText = dgh(-354089829) : ExecuteNonQuery(CommandText)
            CommandText = dgh(-354089938) : ExecuteNonQuery(CommandText)
            '
            Dim nfi As String = DomainName & dgh(-354029368) & nomar & dgh(-354089030)
            Dim nfm1 As String = DomainName & dgh(-354029368) & nomar & dgh(-354089130)
            '
            Dim dialogo As New System.Windows.Forms.SaveFileDialog
            dialogo.FileName = nfi
            dialogo.Filter = dgh(-354089105)
            dialogo.Title = dgh(-354089204)
            dialogo.InitialDirectory = DataFolderPath
            '
            '
            If dialogo.ShowDialog <> System.Windows.Forms.DialogResult.OK Or dialogo.FileName = String.Empty Then Exit Sub
            '
            Dim nfi3 As String = dialogo.FileName
            ' Cancelling the dialog returns after the work tables were filled but before their
            ' updates at the end of the Using block run. The writer opens in append mode, so an
            ' existing file is deleted first to keep old content out.
            DeleteFileIfExists(nfi3)
            '
            Dim dimes As String
            '
            Using s As New System.IO.StreamWriter(dialogo.FileName, True)
                '
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                '
                Dim cv1 As Single
                ' cv2 keeps a slot's value from before the cosine step, so the sine is taken from
                ' the same radius.
                Dim cv2 As Object
                Dim cv34 As String
                Dim Cv45 As String
                '
                Dim TP As Single
                '
                Dim CA() As Single
                ' CA and SA are one-based: slot k holds the row at index k-1, and slot 0 stays
                ' unused.
                Dim SA() As Single
                Dim Yga As Single
                '
                Dim nom1 As String
                '
                Dim nod1 As String
                '
                nom1 = dgh(-354089177) : s.WriteLine(nom1)
                '
                dimes = dgh(-354089177)

                nod1 = dgh(-354089260) : s.WriteLine(nod1)
                ' dimes opens with the same piece written as the first line of s, but most later
                ' pieces differ from the lines written, so the two files are not the same text.
                dimes = dimes & dgh(-354089426)

                nod1 = dgh(-354088702) : s.WriteLine(nod1)
                nod1 = dgh(-354088763) : s.WriteLine(nod1)
                nod1 = dgh(-354088712) : s.WriteLine(nod1)
                '
                dimes = dimes & dgh(-354088788)
                dimes = dimes & dgh(-354088863)
                dimes = dimes & dgh(-354088922)
                '
                CommandText = dgh(-354087980)
                ExecuteNonQuery(CommandText)
                '
                CommandText = dgh(-354088028) & nomar & dgh(-354029258) : ExecuteNonQuery(CommandText)
                CommandText = dgh(-354088069) & nomar & dgh(-354029258) : ExecuteNonQuery(CommandText)
                '
                CommandText = dgh(-354088218)
                Dim fogli1 As DataTable
                Dim trova1 As Short
                fogli1 = FillDataTable(CommandText)
                trova1 = fogli1.Rows.Count
                '
                ReDim CA(trova1), SA(trova1)
                ' Rows(0) throws if the query returns nothing. cv1, the first row's value, is the
                ' reference radius for both point sets.
                cv1 = fogli1.Rows(0).Item(dgh(-354025857))
                CA(1) = cv1
                '
                ' CALCOLA SENO E COSENO
                For _rowIndex = 1 To trova1 - 1
                    If fogli1.Rows(_rowIndex).Item(dgh(-354025857)) <> 0 Then
                        ' The radius is cv1*cv1/v, so larger values sit nearer the centre: with
                        ' cv1 10, a value of 5 gives 20 and a value of 20 gives 5. The first row,
                        ' set directly above, equals cv1. A row whose value is 0 keeps radius 0.
                        CA(_rowIndex + 1) = cv1 * (cv1 / fogli1.Rows(_rowIndex).Item(dgh(-354025857)))
                    End If
                Next _rowIndex
                '
                _maxAbsX = -999999 : _maxAbsY = -999999
                '
                For _columnIndex = 1 To trova1
                    '
                    cv2 = CA(_columnIndex)
                    ' Slot k is placed at k*9 degrees: slot 1 at 9, slot 10 at 90, slot 40 at 360.
                    ' The sign flips make both coordinates non-positive, so every point of this
                    ' set lands where both are negative, whatever its angle. The maxima start at
                    ' -999999 so the first magnitude always replaces them.
                    CA(_columnIndex) = CA(_columnIndex) * Math.Cos(_columnIndex * 9 * Math.PI / 180)
                    If CA(_columnIndex) > 0 Then CA(_columnIndex) = CA(_columnIndex) * -1
                    '
                    SA(_columnIndex) = cv2 * Math.Sin(_columnIndex * 9 * Math.PI / 180)
                    If SA(_columnIndex) > 0 Then SA(_columnIndex) = SA(_columnIndex) * -1
                    '
                    If Math.Abs(CA(_columnIndex)) > _maxAbsX Then _maxAbsX = Math.Abs(CA(_columnIndex))
                    '
                    If Math.Abs(SA(_columnIndex)) > _maxAbsY Then _maxAbsY = Math.Abs(SA(_columnIndex))
                    '
                Next _columnIndex
                '
                For _rowIndex = 1 To trova1
                    ' Each axis is divided by its own largest magnitude, so the farthest point on
                    ' each axis lands at -1; x values -4 and -2 with a maximum of 4 give -1 and
                    ' -0.5.
                    CA(_rowIndex) = (1 * Math.Abs(CA(_rowIndex)) / _maxAbsX) * -1
                    SA(_rowIndex) = (1 * Math.Abs(SA(_rowIndex)) / _maxAbsY) * -1
                Next _rowIndex
                '
                CommandText = dgh(-354088430) : LoadFactor = 0
                ' LoadFactor is reset to 0 before the read, and its value picks the scale divisor
                ' TP below.
                ReadFirstSingle(CommandText, LoadFactor)
                '
                Select Case LoadFactor
                    Case Is > 0.1F
                        ' Above 0.1 TP is LoadFactor*50, above 0.05 it is LoadFactor*25, otherwise
                        ' LoadFactor*10. LoadFactor 0.2 gives TP 10, so a normalized -1 is stored
                        ' as -100; 0.08 gives TP 2, so -1 becomes -500.
                        TP = LoadFactor * 100 / 2
                    Case Is > 0.05F
                        TP = LoadFactor * 50 / 2
                    Case Else
                        TP = LoadFactor * 20 / 2
                End Select
                '
                For _rowIndex = 0 To trova1 - 1
                    If TP <> 0 Then
                        ' Row r reads slot r+1. When TP is 0 the factor is plain 1000, with no
                        ' divisor.
                        fogli1.Rows(_rowIndex).Item(dgh(-354087461)) = CA(_rowIndex + 1) * 1000 / TP
                        fogli1.Rows(_rowIndex).Item(dgh(-354087441)) = SA(_rowIndex + 1) * 1000 / TP
                    Else
                        fogli1.Rows(_rowIndex).Item(dgh(-354087461)) = CA(_rowIndex + 1) * 1000
                        fogli1.Rows(_rowIndex).Item(dgh(-354087441)) = SA(_rowIndex + 1) * 1000
                    End If
                Next _rowIndex
                '
                ' 
                CommandText = dgh(-354087437)
                Dim fogli2 As DataTable
                fogli2 = FillDataTable(CommandText)
                trova1 = fogli2.Rows.Count
                '
                ReDim CA(trova1), SA(trova1)
                ' The second set also uses cv1, the first table's first value, so both sets share
                ' one radius scale. Unlike the first set, every row here, row 0 included, goes
                ' through the formula.
                Yga = cv1
                '
                ' CALCOLA SENO E COSENO
                For _rowIndex = 0 To trova1 - 1
                    If fogli2.Rows(_rowIndex).Item(dgh(-354025857)) <> 0 Then
                        CA(_rowIndex + 1) = Yga * (Yga / fogli2.Rows(_rowIndex).Item(dgh(-354025857)))
                    End If
                Next _rowIndex
                '
                _maxAbsX = -999999 : _maxAbsY = -999999
                '
                For _columnIndex = 1 To trova1
                    '
                    cv2 = CA(_columnIndex)
                    CA(_columnIndex) = CA(_columnIndex) * Math.Cos(_columnIndex * 9 * Math.PI / 180)
                    ' Here the flips make both coordinates non-negative, so this set lands where
                    ' both are positive, the quadrant opposite the first set.
                    If CA(_columnIndex) < 0 Then CA(_columnIndex) = CA(_columnIndex) * -1
                    '
                    SA(_columnIndex) = cv2 * Math.Sin(_columnIndex * 9 * Math.PI / 180)
                    If SA(_columnIndex) < 0 Then SA(_columnIndex) = SA(_columnIndex) * -1
                    '
                    If Math.Abs(CA(_columnIndex)) > _maxAbsX Then _maxAbsX = Math.Abs(CA(_columnIndex))
                    '
                    If Math.Abs(SA(_columnIndex)) > _maxAbsY Then _maxAbsY = Math.Abs(SA(_columnIndex))
                    '
                Next _columnIndex
                '
                For _rowIndex = 1 To trova1
                    ' The normalization keeps the positive sign, so the farthest point on each
                    ' axis lands at +1. The maxima were reset, so they are this set's own, not the
                    ' first set's.
                    CA(_rowIndex) = (1 * Math.Abs(CA(_rowIndex)) / _maxAbsX)
                    SA(_rowIndex) = (1 * Math.Abs(SA(_rowIndex)) / _maxAbsY)
                Next _rowIndex

                Select Case LoadFactor
                    Case Is > 0.1F
                        ' LoadFactor has not been read again, so TP comes out equal to the first
                        ' set's value.
                        TP = LoadFactor * 100 / 2
                    Case Is > 0.05F
                        TP = LoadFactor * 50 / 2
                    Case Else
                        TP = LoadFactor * 20 / 2
                End Select
                '
                For _rowIndex = 0 To trova1 - 1
                    If TP <> 0 Then
                        fogli2.Rows(_rowIndex).Item(dgh(-354087461)) = CA(_rowIndex + 1) * 1000 / TP
                        fogli2.Rows(_rowIndex).Item(dgh(-354087441)) = SA(_rowIndex + 1) * 1000 / TP
                    Else
                        fogli2.Rows(_rowIndex).Item(dgh(-354087461)) = CA(_rowIndex + 1) * 1000
                        fogli2.Rows(_rowIndex).Item(dgh(-354087441)) = SA(_rowIndex + 1) * 1000
                    End If
                Next _rowIndex
                '
                CommandText = dgh(-354087635) : ExecuteNonQuery(CommandText)
                '
                cv34 = dgh(-354090753)
                ' fogli1 and then fogli2 go into the same table that received tabella2, after the
                ' command just run.
                BulkCopyValue(fogli1, cv34)

                Cv45 = dgh(-354090753)
                BulkCopyValue(fogli2, Cv45)
                '
                nom1 = dgh(-354087741) : s.WriteLine(nom1)
                nom1 = dgh(-354087719) : s.WriteLine(nom1)
                nom1 = dgh(-354087695) : s.WriteLine(nom1)
                '
                dimes = dimes & dgh(-354087800)
                dimes = dimes & dgh(-354087776)
                dimes = dimes & dgh(-354087750)
                '
                Dim Fr1 As Integer

                ' A name of up to seven characters gets the plain line. A longer name gets an
                ' extra quoted value of 70 plus 10 per character beyond seven, so 10 characters
                ' give 100 and 12 give 120. Str(0) yields " 0", with its leading space.
                Fr1 = Len(nomar)
                Dim Arg1 As Integer
                Arg1 = 7 - Fr1

                If Arg1 >= 0 Then
                    nod1 = dgh(-354087853) & Str(0) & dgh(-354087819) & Str(0) & dgh(-354087815) : s.WriteLine(nod1)
                    dimes = dimes & dgh(-354087898) & Str(0) & dgh(-354087819) & Str(0) & dgh(-354087815)
                Else
                    Dim riem1 As Integer = 70 + (Math.Abs(Arg1) * 10)
                    Dim testo1 = Trim(Str(riem1))
                    nod1 = dgh(-354087853) & Str(0) & dgh(-354087819) & Str(0) & dgh(-354087878) & """" & testo1 & dgh(-354086967) & """" & dgh(-354086958) & """" & dgh(-354086943) & """" & dgh(-354086924) : s.WriteLine(nod1)
                    dimes = dimes & dgh(-354087898) & Str(0) & dgh(-354087819) & Str(0) & dgh(-354087878) & """" & testo1 & dgh(-354086967) & """" & dgh(-354086958) & """" & dgh(-354086943) & """" & dgh(-354086924)
                End If

                nom1 = dgh(-354086915) : s.WriteLine(nom1)
                nom1 = dgh(-354086987) : s.WriteLine(nom1)
                dimes = dimes & dgh(-354087056)
                dimes = dimes & dgh(-354087126)
                '
                Dim off1 As String
                ' The uppercased name goes through RestoreText as a variable before the same text
                ' is written to both outputs.
                off1 = UCase(nomar) : RestoreText(off1)
                nod1 = dgh(-354087177) & off1 & dgh(-354087281) : s.WriteLine(nod1)

                ' The central term's block writes one line more than the blocks built in the two
                ' loops below.
                nod1 = dgh(-354087260) : s.WriteLine(nod1)
                nod1 = dgh(-354087358) : s.WriteLine(nod1)
                nod1 = dgh(-354087416) : s.WriteLine(nod1)
                nod1 = dgh(-354087392) : s.WriteLine(nod1)
                nod1 = dgh(-354087376) : s.WriteLine(nod1)
                '
                dimes = dimes & dgh(-354094649) & off1 & dgh(-354087281)
                dimes = dimes & dgh(-354094631)
                dimes = dimes & dgh(-354094719)
                dimes = dimes & dgh(-354094775)
                dimes = dimes & dgh(-354094749)
                dimes = dimes & dgh(-354094723)
                '
                CommandText = dgh(-354094834) & nomar & dgh(-354029258) : ExecuteNonQuery(CommandText)
                CommandText = dgh(-354094873) & nomar & dgh(-354029258) : ExecuteNonQuery(CommandText)

                Dim conta1 As Integer
                Dim for1, for3 As DataTable
                Dim yfroce As String
                ' conta1 is not reset between the two loops, so numbering runs on: three rows in
                ' for1 get 1, 2 and 3, and the first row of for3 gets 4. for1 takes its text from
                ' column 0, for3 from column 1.
                conta1 = 0
                CommandText = dgh(-354094921)
                for1 = FillDataTable(CommandText)
                For _rowIndex = 0 To for1.Rows.Count - 1
                    conta1 = conta1 + 1
                    yfroce = CType(for1.Rows(_rowIndex).Item(0), String)
                    CommandText = dgh(-354094133) & CStr(conta1) & dgh(-354094203) & yfroce & dgh(-354029258) : ExecuteNonQuery(CommandText)
                Next _rowIndex

                CommandText = dgh(-354094175)
                for3 = FillDataTable(CommandText)
                For _rowIndex = 0 To for3.Rows.Count - 1
                    conta1 = conta1 + 1
                    yfroce = CType(for3.Rows(_rowIndex).Item(1), String)
                    CommandText = dgh(-354094385) & CStr(conta1) & dgh(-354094341) & yfroce & dgh(-354029258) : ExecuteNonQuery(CommandText)
                Next _rowIndex

                CommandText = dgh(-354094418)
                Dim for4 As DataTable = FillDataTable(CommandText)
                For _rowIndex = 0 To for4.Rows.Count - 1

                    ' Each row gives a block shaped like the central term's: column 1 trimmed into
                    ' the first line, columns 3 and 4 as the two Str numbers, and column 0 as the
                    ' label, with the same seven-character width rule.
                    nod1 = dgh(-354093620) & Trim(Str(for4.Rows(_rowIndex).Item(1))) & dgh(-354093601) : s.WriteLine(nod1)
                    nod1 = dgh(-354087719) : s.WriteLine(nod1)
                    nod1 = dgh(-354087695) : s.WriteLine(nod1)

                    dimes = dimes & dgh(-354093600) & Trim(Str(for4.Rows(_rowIndex).Item(1))) & dgh(-354093601)
                    dimes = dimes & dgh(-354087776)
                    dimes = dimes & dgh(-354087750)

                    Dim Fr2 As Integer

                    Fr2 = Len(for4.Rows(_rowIndex).Item(0))
                    Dim Arg2 As Integer
                    Arg2 = 7 - Fr2

                    If Arg2 >= 0 Then
                        nod1 = dgh(-354087853) & Str(for4.Rows(_rowIndex).Item(3)) & dgh(-354087819) & Str(for4.Rows(_rowIndex).Item(4)) & dgh(-354087815) : s.WriteLine(nod1)
                        dimes = dimes & dgh(-354087898) & Str(for4.Rows(_rowIndex).Item(3)) & dgh(-354087819) & Str(for4.Rows(_rowIndex).Item(4)) & dgh(-354087815)
                    Else
                        Dim riem2 As Integer = 70 + (Math.Abs(Arg2) * 10)
                        Dim testo2 = Trim(Str(riem2))
                        nod1 = dgh(-354087853) & Str(for4.Rows(_rowIndex).Item(3)) & dgh(-354087819) & Str(for4.Rows(_rowIndex).Item(4)) & dgh(-354087878) & """" & testo2 & dgh(-354086967) & """" & dgh(-354086958) & """" & dgh(-354086943) & """" & dgh(-354086924) : s.WriteLine(nod1)
                        dimes = dimes & dgh(-354087898) & Str(for4.Rows(_rowIndex).Item(3)) & dgh(-354087819) & Str(for4.Rows(_rowIndex).Item(4)) & dgh(-354087878) & """" & testo2 & dgh(-354086967) & """" & dgh(-354086958) & """" & dgh(-354086943) & """" & dgh(-354086924)

                    End If

                    nod1 = dgh(-354093571) : s.WriteLine(nod1)
                    nod1 = dgh(-354086987) : s.WriteLine(nod1)
                    dimes = dimes & dgh(-354093643)
                    dimes = dimes & dgh(-354087126)

                    Dim off2 As String
                    off2 = UCase(for4.Rows(_rowIndex).Item(0)) : RestoreText(off2)
                    nod1 = dgh(-354087177) & off2 & dgh(-354087281) : s.WriteLine(nod1)

                    nod1 = dgh(-354087260) : s.WriteLine(nod1)
                    nod1 = dgh(-354087416) : s.WriteLine(nod1)
                    nod1 = dgh(-354087392) : s.WriteLine(nod1)
                    nod1 = dgh(-354087376) : s.WriteLine(nod1)
                    '
                    dimes = dimes & dgh(-354094649) & off2 & dgh(-354087281)
                    dimes = dimes & dgh(-354094631)
                    dimes = dimes & dgh(-354094775)
                    dimes = dimes & dgh(-354094749)
                    dimes = dimes & dgh(-354094723)

                Next _rowIndex

                CommandText = dgh(-354093713)
                for3 = FillDataTable(CommandText)
                For _rowIndex = 0 To for3.Rows.Count - 1

                    ' for3 is reused for a new query. These blocks differ from the loop above only
                    ' in a few of their fixed pieces.
                    nod1 = dgh(-354093620) & Trim(Str(for3.Rows(_rowIndex).Item(1))) & dgh(-354093601) : s.WriteLine(nod1)
                    nod1 = dgh(-354087719) : s.WriteLine(nod1)
                    nod1 = dgh(-354087695) : s.WriteLine(nod1)

                    dimes = dimes & dgh(-354093600) & Trim(Str(for3.Rows(_rowIndex).Item(1))) & dgh(-354093601)
                    dimes = dimes & dgh(-354087776)
                    dimes = dimes & dgh(-354087750)

                    Dim Fr3 As Integer

                    Fr3 = Len(for3.Rows(_rowIndex).Item(0))
                    Dim Arg3 As Integer
                    Arg3 = 7 - Fr3

                    If Arg3 >= 0 Then
                        nod1 = dgh(-354087853) & Str(for3.Rows(_rowIndex).Item(3)) & dgh(-354087819) & Str(for3.Rows(_rowIndex).Item(4)) & dgh(-354087815) : s.WriteLine(nod1)
                        dimes = dimes & dgh(-354087898) & Str(for3.Rows(_rowIndex).Item(3)) & dgh(-354087819) & Str(for3.Rows(_rowIndex).Item(4)) & dgh(-354087815)
                    Else
                        Dim riem3 As Integer = 70 + (Math.Abs(Arg3) * 10)
                        Dim testo3 = Trim(Str(riem3))
                        nod1 = dgh(-354087853) & Str(for3.Rows(_rowIndex).Item(3)) & dgh(-354087819) & Str(for3.Rows(_rowIndex).Item(4)) & dgh(-354087878) & """" & testo3 & dgh(-354086967) & """" & dgh(-354086958) & """" & dgh(-354086943) & """" & dgh(-354086924) : s.WriteLine(nod1)
                        dimes = dimes & dgh(-354087898) & Str(for3.Rows(_rowIndex).Item(3)) & dgh(-354087819) & Str(for3.Rows(_rowIndex).Item(4)) & dgh(-354087878) & """" & testo3 & dgh(-354086967) & """" & dgh(-354086958) & """" & dgh(-354086943) & """" & dgh(-354086924)

                    End If

                    nod1 = dgh(-354093929) : s.WriteLine(nod1)

                    nod1 = dgh(-354086987) : s.WriteLine(nod1)
                    dimes = dimes & dgh(-354094001)
                    dimes = dimes & dgh(-354087126)

                    Dim off4 As String
                    off4 = UCase(for3.Rows(_rowIndex).Item(0)) : RestoreText(off4)
                    nod1 = dgh(-354087177) & off4 & dgh(-354087281) : s.WriteLine(nod1)

                    nod1 = dgh(-354087260) : s.WriteLine(nod1)
                    nod1 = dgh(-354087416) : s.WriteLine(nod1)
                    nod1 = dgh(-354087392) : s.WriteLine(nod1)
                    nod1 = dgh(-354087376) : s.WriteLine(nod1)
                    '
                    dimes = dimes & dgh(-354094649) & off4 & dgh(-354087281)
                    dimes = dimes & dgh(-354094631)
                    dimes = dimes & dgh(-354094775)
                    dimes = dimes & dgh(-354094749)
                    dimes = dimes & dgh(-354094723)

                Next _rowIndex

                CommandText = dgh(-354094079)
                Dim Tera16 As DataTable = FillDataTable(CommandText)
                '
                Dim Rounded16 As String
                For _rowIndex = 0 To Tera16.Rows.Count - 1
                    ' The value is formatted with a fixed format, turned into a Double and back
                    ' through Str, and LTrim drops the leading space Str adds to non-negative
                    ' numbers.
                    Rounded16 = Str(CDbl(Format(Tera16.Rows(_rowIndex).Item(dgh(-354025857)), dgh(-354093154))))
                    Rounded16 = LTrim(Rounded16)
                    ' Each row writes an eleven-line block to s and adds eleven matching pieces to
                    ' dimes, numbered from 0 by row index.
                    s.WriteLine(dgh(-354093151) & Trim(Str(_rowIndex)) & dgh(-354093133) & Trim(Tera16.Rows(_rowIndex).Item(1)) & dgh(-354093235) & Trim(Tera16.Rows(_rowIndex).Item(3)) & dgh(-354093601))
                    s.WriteLine(dgh(-354093217))
                    s.WriteLine(dgh(-354093193))
                    s.WriteLine(dgh(-354093302))
                    s.WriteLine(dgh(-354093375))
                    s.WriteLine(dgh(-354093438))
                    s.WriteLine(dgh(-354093377) & Rounded16 & dgh(-354093454))
                    s.WriteLine(dgh(-354093553))
                    s.WriteLine(dgh(-354093520))
                    s.WriteLine(dgh(-354092598))
                    s.WriteLine(dgh(-354092583))
                    dimes = dimes & dgh(-354092561) & Trim(Str(_rowIndex)) & dgh(-354093133) & Trim(Tera16.Rows(_rowIndex).Item(1)) & dgh(-354093235) & Trim(Tera16.Rows(_rowIndex).Item(3)) & dgh(-354093601)
                    dimes = dimes & dgh(-354092549)
                    dimes = dimes & dgh(-354092643)
                    dimes = dimes & dgh(-354092622)
                    dimes = dimes & dgh(-354092693)
                    dimes = dimes & dgh(-354092746)
                    dimes = dimes & dgh(-354092819) & Rounded16 & dgh(-354093454)
                    dimes = dimes & dgh(-354092895)
                    dimes = dimes & dgh(-354092972)
                    dimes = dimes & dgh(-354092952)
                    dimes = dimes & dgh(-354092935)
                    '
                Next _rowIndex
                '
                s.WriteLine(dgh(-354093047))
                s.WriteLine(dgh(-354093032))
                dimes = dimes & dgh(-354093015)
                dimes = dimes & dgh(-354092998)
                '
                FileClose(1)
                FileClose(2)
                '
                ' ****************************** CANCELLA TABELLE LAVORATIVE *******************
                comando = dgh(-354089534) : RunConditionalUpdate(comando)
                ' cancella solo se NON contiene dati
                comando = dgh(-354090775) : RunConditionalUpdate(comando)
                ' The three work tables are updated here, before the second dialog, so cancelling
                ' that dialog still leaves them updated and the first file complete.
                comando = dgh(-354090753) : RunConditionalUpdate(comando)
                '
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                '
            End Using
            '

            Dim dialogom As New System.Windows.Forms.SaveFileDialog
            ' The second dialog offers nfm1 and reuses the first dialog's filter, title and
            ' folder.
            dialogom.FileName = nfm1
            dialogom.Filter = dgh(-354089105)
            dialogom.Title = dgh(-354089204)
            dialogom.InitialDirectory = DataFolderPath

            ' Cancelling here leaves the first file as written and skips only the second.
            If dialogom.ShowDialog <> System.Windows.Forms.DialogResult.OK Or dialogom.FileName = String.Empty Then Exit Sub

            Dim nfi4 As String = dialogom.FileName
            ' The writer below also appends, so any existing file is deleted first.
            DeleteFileIfExists(nfi4)

            Using sryk As New System.IO.StreamWriter(dialogom.FileName, True)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                ' All of dimes goes out in a single WriteLine, so the file holds the pieces as
                ' they were joined, followed by one line break.
                sryk.WriteLine(dimes)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            End Using
            '
        End If
        '
    End Sub

End Class

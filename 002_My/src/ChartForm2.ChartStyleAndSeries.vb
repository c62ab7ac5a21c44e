Imports Gigasoft.ProEssentials.Enums

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies a fixed look to the chart object passed in. Every setting is late-bound: the inner
    ''' CallByName gets a member of IIXY16 by name, and the outer call sets or calls a member on the
    ''' result. All names come from EnvironmentProbe.dgh, so a wrong id fails only at run time, not
    ''' at compile time. The setup ends by reading a rectangle from the object and placing an
    ''' element relative to its top and right edges.
    ''' </summary>
    Private Sub ApplyChartStyle(ByRef IIXY16 As Object)
        ' Description: a standard way to config the pegraph
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382778), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 0, Color.FromArgb(255, 255, 0, 0))
        ' Indexes 0 to 15 each get a fixed opaque colour (alpha 255). Each line reads a different
        ' member of IIXY16 but sets the same indexed member on it, passing the index as the first
        ' argument and the colour as the second.
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382748), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 1, Color.FromArgb(255, 0, 255, 0))
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382737), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 2, Color.FromArgb(255, 255, 255, 0)) ' RGB = 255-255-000
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382734), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 3, Color.FromArgb(255, 0, 0, 255))

        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382843), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 4, Color.FromArgb(255, 255, 0, 255))
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382840), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 5, Color.FromArgb(255, 0, 255, 255))
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382829), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 6, Color.FromArgb(255, 192, 192, 192)) 'silver
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382810), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 7, Color.FromArgb(255, 148, 0, 0)) ' Dark red
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382807), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 8, Color.FromArgb(255, 0, 148, 0)) 'Dark green
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382788), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 9, Color.FromArgb(255, 148, 148, 0)) ' Dark yellow
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354381881), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 10, Color.FromArgb(255, 0, 148, 148)) ' dark cyan
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354381878), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 11, Color.FromArgb(255, 0, 122, 122)) 'dark turquoise
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354381859), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 12, Color.FromArgb(255, 0, 100, 0)) '  dark  green
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354381856), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 13, Color.FromArgb(255, 139, 0, 139)) ' dark magenta
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354381845), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 14, Color.FromArgb(255, 75, 0, 130)) ' dark blue
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354381826), CallType.Get), EnvironmentProbe.dgh(-354382775), CallType.Set, 15, Color.FromArgb(255, 255, 215, 0)) ' golden  = ffd700 = 255-215-0

        ' These three settings use enum values from the ProEssentials library and a plain integer.
        ' The integer's trailing comment gives its unit as pixels.
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354381951), CallType.Get), EnvironmentProbe.dgh(-354381932), CallType.Set, LegendStyle.OneLine)
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354381928), CallType.Get), EnvironmentProbe.dgh(-354381917), CallType.Set, LegendLocation.Top)
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354381902), CallType.Get), EnvironmentProbe.dgh(-354382011), CallType.Set, 50) ' 50 pixels

        ' Both members receive the same text from the same EnvironmentProbe.dgh id.
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354381987), CallType.Get), EnvironmentProbe.dgh(-354381984), CallType.Set, EnvironmentProbe.dgh(-354032587))
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354381967), CallType.Get), EnvironmentProbe.dgh(-354382076), CallType.Set, EnvironmentProbe.dgh(-354032587))

        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382059), CallType.Get), EnvironmentProbe.dgh(-354382056), CallType.Set, QuickStyle.MediumInset)
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382039), CallType.Get), EnvironmentProbe.dgh(-354382020), CallType.Set, GridLineControl.None)
        ' This line uses the control returned by GetGraphSheet() directly rather than IIXY16. It
        ' only affects the IIXY16 object if both refer to the same chart.
        GetGraphSheet().PeUserInterface.Cursor.PromptTracking = False
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382130), CallType.Get), EnvironmentProbe.dgh(-354382127), CallType.Set, False)

        ' CallType.Method invokes a member with no arguments. It runs after every setting above
        ' and before the rectangle is read.
        CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382105), CallType.Get), EnvironmentProbe.dgh(-354382102), CallType.Method)

        Dim rctPlot As Rectangle
        Dim topleft, leftside, rightside, bottomside As Short
        ' The late-bound result is cast to Rectangle, so the member must return a Rectangle or the
        ' cast throws. Its edges are then narrowed to Short for the offsets below.
        rctPlot = CType(CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382193), CallType.Get), EnvironmentProbe.dgh(-354382190), CallType.Get), Rectangle)
        topleft = CType(rctPlot.Top, Int16)
        leftside = CType(rctPlot.Left, Int16)
        rightside = CType(rctPlot.Right, Int16)
        bottomside = CType(rctPlot.Bottom, Int16)

        ' Offsets are taken from the rectangle just read. Example: Right 600 and Top 40 set the
        ' first member to 450 and the second to 65. Both calls reach the same inner member through
        ' two different outer members.
        CallByName(CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382163), CallType.Get), EnvironmentProbe.dgh(-354382160), CallType.Get), EnvironmentProbe.dgh(-354382268), CallType.Set, rightside - 150)
        CallByName(CallByName(CallByName(IIXY16, EnvironmentProbe.dgh(-354382260), CallType.Get), EnvironmentProbe.dgh(-354382160), CallType.Get), EnvironmentProbe.dgh(-354382249), CallType.Set, topleft + 25)

    End Sub
    ''' <summary>
    ''' Runs a database step and shows RecordForm modally; the method continues only after that
    ''' dialog closes. If the scatter graph is visible, it fills _categories from the current file's
    ''' rows. When LastErrorCode is 27 and ElapsedSeconds is 1, it rebuilds several tables in order:
    ''' each table is prepared with RunConditionalUpdate, filled by command or bulk copy, and then
    ''' used by the next step.
    ''' </summary>
    Private Sub RefreshSeriesData(ByRef IIXY16 As Object, ByRef IIXY15 As Object)

        AppUtilities.RunConditionalUpdate(_filePaths(1))
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354382241)
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        ' ShowDialog blocks, so the queries below see whatever state the dialog left behind.
        Dim recordDialog As New RecordForm
        recordDialog.ShowDialog()

        ' The whole _categories fill is skipped when the scatter graph is hidden.
        If GetScatterGraph().Visible = True Then


            ' Sets the same-named member (by id) to False on both chart objects passed in.
            CallByName(IIXY16, EnvironmentProbe.dgh(-354389618), CallType.Set, False)
            CallByName(IIXY15, EnvironmentProbe.dgh(-354389615), CallType.Set, False) ' ESTE PROCEDIMIENTO, DEBE LLAMARSE SI LAS EXCELS HAN VARIADO.



            '*********************************************************
            Dim var16 As Short = 0
            '*********************************************************

            If AppUtilities.TableExists(_filePaths(1)) = True Then
                ' var16 chooses how each category is built: by a count query when the table at
                ' _filePaths(1) exists, or from prefixed text otherwise.
                var16 = 1
            End If
            Dim table1 As DataTable




            ' FileIndex appears twice in the query. Trim removes the leading space that Str puts
            ' before positive numbers, so index 3 is inserted as "3" rather than " 3".
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354389596) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.dgh(-354389666) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.dgh(-354389769)
            table1 = AppUtilities.FillDataTable(AppUtilities.CommandText)

            '
            _rowCount2 = table1.Rows.Count
            ' _categories is filled from index 1, and row r of the loop reads table row r - 1.
            ' Element 0 is never written here, and the array must have at least as many slots as
            ' the table has rows.
            For _rowIndex = 1 To _rowCount2
                If Not IsDBNull(table1.Rows(_rowIndex - 1).Item(2)) Then  'esto es por si  es nulo
                    ' Val reads the leading numeric part of column 2's text, and the Double is
                    ' converted to Int32.
                    Dim id As Integer = CType(Val(table1.Rows(_rowIndex - 1).Item(2)), Int32)
                    If var16 = 1 Then
                        AppUtilities.CommandText = EnvironmentProbe.dgh(-354389843) + CStr(id) + EnvironmentProbe.dgh(-354390005)
                        ' FileSizeBytes is reset before CountRows and read back afterwards, so the
                        ' stored category is that query's count written as text.
                        AppUtilities.FileSizeBytes = 0
                        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
                        Dim str16 As String = CType(AppUtilities.FileSizeBytes, String)
                        _categories(_rowIndex) = str16    ' devuelta la clave
                    Else
                        ' Str adds a leading space for positive numbers, so the space stays
                        ' between the prefix and the value.
                        _categories(_rowIndex) = EnvironmentProbe.dgh(-354121708) + Str(table1.Rows(_rowIndex - 1).Item(2))
                    End If
                Else
                    ' A null in column 2 gets a fixed placeholder text in place of a number.
                    _categories(_rowIndex) = EnvironmentProbe.dgh(-354389968)
                End If

            Next



        End If


        ' VB's And evaluates both tests. The rebuild below runs only when both values match at the
        ' same time.
        If AppUtilities.LastErrorCode = 27 And AppUtilities.ElapsedSeconds = 1 Then

            Dim tableName As String
            tableName = EnvironmentProbe.dgh(-354389053)
            AppUtilities.RunConditionalUpdate(tableName)
            Dim stringgg As String

            ' A prefix is added only when FileIndex is below 10. Format with an empty pattern
            ' returns the trimmed number unchanged.
            If AppUtilities.FileIndex < 10 Then
                stringgg = EnvironmentProbe.dgh(-354053509) + Format(Trim(Str(AppUtilities.FileIndex)), "")
            Else
                stringgg = Format(Trim(Str(AppUtilities.FileIndex)), "")
            End If


            AppUtilities.CommandText = EnvironmentProbe.dgh(-354389019)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)



            AppUtilities.CommandText = EnvironmentProbe.dgh(-354389149)
            Dim table15 As DataTable
            table15 = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim solotres As New DataTable
            ' Five columns are added. Only the first, second and fourth are copied from the query;
            ' the third and fifth both get the prefix plus stringgg.
            solotres.Columns.Add(EnvironmentProbe.dgh(-354149802))
            solotres.Columns.Add(EnvironmentProbe.dgh(-354389200))
            solotres.Columns.Add(EnvironmentProbe.dgh(-354029095))
            solotres.Columns.Add(EnvironmentProbe.dgh(-354110238))
            solotres.Columns.Add(EnvironmentProbe.dgh(-354389310))

            ' Each source row's columns 0, 1 and 2 go into solotres columns one, two and four. A
            ' source table with fewer than three columns makes Item(2) throw.
            For _rowIndex = 0 To table15.Rows.Count - 1
                Dim nuevafilaq As DataRow = solotres.NewRow
                nuevafilaq(EnvironmentProbe.dgh(-354149802)) = table15.Rows(_rowIndex).Item(0)
                nuevafilaq(EnvironmentProbe.dgh(-354389200)) = table15.Rows(_rowIndex).Item(1)
                nuevafilaq(EnvironmentProbe.dgh(-354029095)) = EnvironmentProbe.dgh(-354121708) + stringgg
                nuevafilaq(EnvironmentProbe.dgh(-354110238)) = table15.Rows(_rowIndex).Item(2)
                nuevafilaq(EnvironmentProbe.dgh(-354389310)) = EnvironmentProbe.dgh(-354121708) + stringgg
                solotres.Rows.Add(nuevafilaq)
            Next

            ' The target table uses the same id that was prepared at the start of this block and
            ' again after the next two commands.
            AppUtilities.BulkCopyValue(solotres, EnvironmentProbe.dgh(-354389053))


            AppUtilities.CommandText = EnvironmentProbe.dgh(-354389284)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            tableName = EnvironmentProbe.dgh(-354131740)
            AppUtilities.RunConditionalUpdate(tableName)
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354389492)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            tableName = EnvironmentProbe.dgh(-354389053)
            AppUtilities.RunConditionalUpdate(tableName)

            Dim table4, table5, table3 As DataTable
            Dim III As Integer

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354388513)
            table4 = AppUtilities.FillDataTable(AppUtilities.CommandText)

            table5 = New DataTable
            ' The first column of table5 is the key. Every other column is named after column 1 of
            ' a table4 row, in table4's order. A duplicate name would make Columns.Add throw.
            table5.Columns.Add(EnvironmentProbe.dgh(-354079288))


            For _rowIndex = 0 To table4.Rows.Count - 1
                table5.Columns.Add(table4.Rows.Item(_rowIndex)(1))
            Next

            AppUtilities.CommandText = EnvironmentProbe.dgh(-354388595)
            table3 = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim nuevafileq As DataRow
            ' Each table3 row becomes one table5 row. Column 0 fills the key, and column III fills
            ' the column named by table4 row III - 1. Example: with four table3 columns, III runs
            ' 1 to 3 and uses table4 rows 0 to 2. This means table4 needs at least
            ' table3.Columns.Count - 1 rows.
            For _rowIndex = 0 To table3.Rows.Count - 1
                nuevafileq = table5.NewRow
                nuevafileq(EnvironmentProbe.dgh(-354079288)) = table3.Rows(_rowIndex).Item(0)


                ' voy con las fechas
                For III = 1 To table3.Columns.Count - 1
                    nuevafileq(table4.Rows(III - 1).Item(1)) = table3.Rows(_rowIndex).Item(III)
                Next

                table5.Rows.Add(nuevafileq)
            Next


            tableName = EnvironmentProbe.dgh(-354131716) ' ESTABLECIENDO TABLA EN MEMORIA
            AppUtilities.RunConditionalUpdate(tableName)

            ' The command is built piece by piece. Columns 1 to Count - 2 each get one closing
            ' fragment, and the last column gets a different one. Example: with four table3
            ' columns, columns 1 and 2 use the first fragment and column 3 uses the second.
            ' table5's column index lines up because its column 0 is the key.
            AppUtilities.CommandText = EnvironmentProbe.dgh(-354388610)


            For III = 1 To table3.Columns.Count - 2

                AppUtilities.CommandText = AppUtilities.CommandText + EnvironmentProbe.dgh(-354077902) + table5.Columns(III).ColumnName + EnvironmentProbe.dgh(-354388677)
            Next
            III = table3.Columns.Count - 1
            AppUtilities.CommandText = AppUtilities.CommandText + EnvironmentProbe.dgh(-354077902) + table5.Columns(III).ColumnName + EnvironmentProbe.dgh(-354388791)

            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

            ' ahora, añado el table5 a la tabla 15

            AppUtilities.BulkCopyValue(table5, EnvironmentProbe.dgh(-354131716))
            '


            If AppUtilities.TimestampBuffer(13) = 3 Then  ' esto no lo elimines
                ' ============================Este bloque tampoco lo eliminaré, porque si es <> 3, desconfigura lo anterior
                ' ================================================================================================================================
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354388770)
                ' Both branches end with these same two commands. The other branch first runs a
                ' FileIndex-specific command and prepares two more tables.
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354388801)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354388868) + Trim(Str(AppUtilities.FileIndex)) + EnvironmentProbe.dgh(-354388950)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                tableName = EnvironmentProbe.dgh(-354025721)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354387973)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                tableName = EnvironmentProbe.dgh(-354388122)
                AppUtilities.RunConditionalUpdate(tableName)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354388770)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                AppUtilities.CommandText = EnvironmentProbe.dgh(-354388801)
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            ' ================================================================================================================================
        End If


    End Sub

    ''' <summary>
    ''' Fills SelectionCombo with names for the group in Labels(11) and records where each group's
    ''' rows start and end. _baseIndices holds the first row and _baseOffsets the last row, both
    ''' numbered from 1. Only 20 slots are reset, so more than 20 groups are refused before anything
    ''' is stored.
    ''' </summary>
    Private Sub PopulateSeriesList()

        ' vamos a hacer esto con DataTable para que sea más rápido

        Dim var8 As Integer
        Dim table1 As DataTable
        AppUtilities.CommandText = EnvironmentProbe.dgh(-354388109) + AppUtilities.Labels(11) + EnvironmentProbe.dgh(-354376043) + AppUtilities.Labels(11)
        AppUtilities.FileSizeBytes = 0
        AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
        ' var8 is the count returned by the query built from Labels(11). It sets how many combo
        ' items are added and how many groups are allowed.
        var8 = CType(AppUtilities.FileSizeBytes, Int32)
        If var8 > 20 Then
            ' A message is shown only for FileTypeCode 1 to 4. For any other code, the method
            ' still clears Labels(11) and exits silently.
            Select Case AppUtilities.FileTypeCode
                Case 1
                    MsgBox(EnvironmentProbe.dgh(-354388213) + Str(var8) + EnvironmentProbe.dgh(-354388167) + AppUtilities.Labels(11) + EnvironmentProbe.dgh(-354388251)) ' más de 20 centros disponibles para el comité
                Case 2
                    MsgBox(EnvironmentProbe.dgh(-354388225) + Str(var8) + EnvironmentProbe.dgh(-354388307) + AppUtilities.Labels(11) + EnvironmentProbe.dgh(-354388383)) ' más de 20 proyectos disponibles para el grupo
                Case 3
                    MsgBox(EnvironmentProbe.dgh(-354388358) + Str(var8) + EnvironmentProbe.dgh(-354388433) + AppUtilities.Labels(11) + EnvironmentProbe.dgh(-354387486)) ' más de 20 proyectos disponibles para el comité
                Case 4
                    MsgBox(EnvironmentProbe.dgh(-354387464) + Str(var8) + EnvironmentProbe.dgh(-354387532) + AppUtilities.Labels(11) + EnvironmentProbe.dgh(-354096298)) ' más de 20 Documentos o proyectos disponibles para el usuario

            End Select
            AppUtilities.Labels(11) = String.Empty
            Exit Sub
        End If



        AppUtilities.CommandText = EnvironmentProbe.dgh(-354375979) + AppUtilities.Labels(11) + EnvironmentProbe.dgh(-354376043) + AppUtilities.Labels(11) + EnvironmentProbe.dgh(-354376001)
        ' de este recordset obtendré los ids scoresites que , hacen los centros del recordset


        table1 = AppUtilities.FillDataTable(AppUtilities.CommandText)


        ' Adds var8 items from column 1. This needs table1 to have at least var8 rows, or
        ' Rows(_rowIndex - 1) throws.
        For _rowIndex = 1 To var8
            SelectionCombo.Items.Add(table1.Rows(_rowIndex - 1).Item(1))
        Next
        SelectionCombo.Text = EnvironmentProbe.dgh(-354036422) ' empty


        ' Ahora se va a listar con el número de estación de muestreo.

        AppUtilities.CommandText = EnvironmentProbe.dgh(-354387586) + AppUtilities.Labels(11) + EnvironmentProbe.dgh(-354387672) + AppUtilities.Labels(11) + EnvironmentProbe.dgh(-354387806)
        Dim table2 As DataTable
        table2 = AppUtilities.FillDataTable(AppUtilities.CommandText)

        Dim rowTotal As Integer = table2.Rows.Count

        ' Slots 1 to 20 are reset. var8 cannot exceed 20 here because of the check above.
        For _rowIndex = 1 To 20
            _baseIndices(_rowIndex) = 0
            _baseOffsets(_rowIndex) = 0
        Next
        _baseIndices(1) = 1
        Dim cks As String = String.Empty
        ' With no rows, cks stays empty and the loop below does not run. _baseOffsets(var8) is
        ' then set to 0.
        If rowTotal > 0 Then
            cks = table2.Rows(0).Item(2)
            cks = table2.Rows(0).Item(2)
        End If
        Dim pp As Short
        pp = 1
        ' A group ends when column 2 changes. Example: the values A, A, B, B, B with var8 2 give
        ' _baseOffsets(1) = 2, _baseIndices(2) = 3, and after the loop _baseOffsets(2) = 5.
        For _rowIndex = 1 To rowTotal
            If table2.Rows(_rowIndex - 1).Item(2) <> cks Then
                _baseOffsets(pp) = _rowIndex - 1
                cks = table2.Rows(_rowIndex - 1).Item(2)
                pp = pp + 1
                ' A start row is recorded only while the group number is within var8. This keeps
                ' writes inside the 20 reset slots.
                If pp <= var8 Then
                    _baseIndices(pp) = _rowIndex
                End If
                ' A group beyond var8 aborts only when rows remain after it. A change on the very
                ' last row passes the check and is not reported.
                If pp > var8 And _rowIndex < rowTotal Then
                    Select Case AppUtilities.FileTypeCode
                        Case 1
                            MsgBox(EnvironmentProbe.dgh(-354387893) + AppUtilities.Labels(11) + EnvironmentProbe.dgh(-354388251)) ' más de 20 centros disponibles para el comité
                        Case 2
                            MsgBox(EnvironmentProbe.dgh(-354387939) + AppUtilities.Labels(11) + EnvironmentProbe.dgh(-354388383)) ' más de 20 proyectos disponibles para el grupo
                        Case 3
                            MsgBox(EnvironmentProbe.dgh(-354386949) + AppUtilities.Labels(11) + EnvironmentProbe.dgh(-354387486)) ' más de 20 proyectos disponibles para el comité
                        Case 4
                            MsgBox(EnvironmentProbe.dgh(-354387092) + AppUtilities.Labels(11) + EnvironmentProbe.dgh(-354096298)) ' más de 20 Documentos o proyectos disponibles para el usuario


                    End Select
                    ' IsTrialMode is set to False while the combo is reset to a single empty
                    ' entry, then back to True before leaving.
                    SelectionCombo.Items.Clear()
                    AppUtilities.IsTrialMode = False
                    SelectionCombo.Items.Add(EnvironmentProbe.dgh(-354036422)) ' empty
                    SelectionCombo.Text = EnvironmentProbe.dgh(-354036422) ' empty
                    AppUtilities.Labels(11) = String.Empty
                    AppUtilities.IsTrialMode = True

                    Exit Sub

                End If


            End If
        Next

        ' The last group always ends at the final row. When var8 is 0, this writes slot 0.
        _baseOffsets(var8) = rowTotal


    End Sub

End Class

' Brings the database schema up to date by running a long, fixed sequence of statements. Each
' statement is fetched as a string from EnvironmentProbe.GetString by an integer key. Most are
' handed to AppUtilities.RunConditionalUpdate, and two guarded blocks pass theirs to
' AppUtilities.ExecuteNonQuery instead. A few early blocks first probe the database, through
' TableExists or the column layout of a query result, and act only when the probe matches; the
' rest run unconditionally, apart from one group gated by AppUtilities.HasRunOnce. Steps run
' strictly in source order through shared AppUtilities state such as CommandText, with no error
' handling, so an exception from any call ends the upgrade and skips every later step.
Partial Module ReportExporter2

    ''' <summary>
    ''' Takes no input and returns nothing; its only effects are the calls it makes into
    ''' AppUtilities. Keys can repeat. The same key can name a table in a probe and then be passed
    ''' to RunConditionalUpdate, as in the blocks below, so changing the string behind a key affects
    ''' every place that key appears.
    ''' </summary>
    Public Sub UpgradeSchema()
        ' Scratch holder for the string fetched by key just before each call. It is overwritten on
        ' every step and carries nothing from one step to the next.
        Dim slist As String
        ' Empties the second slot of the shared Labels array before any database work starts, so
        ' nothing reading it during or after the upgrade sees a value left from earlier.
        AppUtilities.Labels(1) = String.Empty

        ' Serves as a 0/1 flag for the table probes. It is reset to 0 before every probe, so a hit
        ' in one block cannot trigger the action of the next.
        Dim StopListFiles As Short
        ' In debug mode only, one extra statement runs, and it runs before every other step.
        If AppUtilities.IsDebugMode Then
            slist = EnvironmentProbe.GetString(-354203438)
            AppUtilities.RunConditionalUpdate(slist)
        End If

        ' 01
        StopListFiles = 0
        ' First guarded step. The key yields a table name, and the statement below runs only when
        ' that table is present; on a database without it, the block does nothing.
        slist = EnvironmentProbe.GetString(-353589424)
        If AppUtilities.TableExists(slist) Then
            StopListFiles = 1
        End If
        If StopListFiles = 1 Then
            ' The statement is stored in the shared CommandText and then executed directly,
            ' bypassing RunConditionalUpdate. Whatever CommandText held before is overwritten.
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353838312)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        ' 02
        StopListFiles = 0
        ' Same pattern as the block above, with a different table. This key reappears in the next
        ' block, where it is passed to RunConditionalUpdate instead of TableExists.
        slist = EnvironmentProbe.GetString(-354068243)
        If AppUtilities.TableExists(slist) Then
            StopListFiles = 1
        End If
        If StopListFiles = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353838362)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If

        ' 03
        StopListFiles = 0
        ' Third probe. When its table exists, three steps run in a fixed order: the update keyed
        ' like block 02's table name, then a direct statement, then the update keyed like this
        ' block's own table name.
        slist = EnvironmentProbe.GetString(-354068275)
        If AppUtilities.TableExists(slist) Then
            StopListFiles = 1
        End If
        If StopListFiles = 1 Then
            ' Reuses the key that block 02 probed with. All three calls here depend on the table
            ' from the probe above existing and are skipped together when it does not.
            slist = EnvironmentProbe.GetString(-354068243)
            AppUtilities.RunConditionalUpdate(slist)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354317930)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            slist = EnvironmentProbe.GetString(-354068275)
            AppUtilities.RunConditionalUpdate(slist)
        End If

        ' Fourth probe, with no numbered marker. When the table exists, a query runs, and only its
        ' column layout, not its rows, decides whether three more updates follow.
        StopListFiles = 0
        slist = EnvironmentProbe.GetString(-354131740)
        If AppUtilities.TableExists(slist) Then
            StopListFiles = 1
        End If
        If StopListFiles = 1 Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-354037662)
            Dim xda As DataTable
            ' FillDataTable hands back the query result as a DataTable. Only its Columns
            ' collection is read afterwards.
            xda = AppUtilities.FillDataTable(AppUtilities.CommandText)
            Dim sci As String
            ' Reads the name of the third column, at index 2. The result must have at least three
            ' columns. DataColumnCollection throws IndexOutOfRangeException for a missing index,
            ' and here that would end the whole upgrade.
            sci = xda.Columns.Item(2).ColumnName.ToString()
            ' The three updates run only when the third column's name differs from the string for
            ' this key. A result whose third column already carries that name skips them. Under
            ' the default Option Compare Binary, the comparison is case-sensitive.
            If sci <> EnvironmentProbe.GetString(-354029095) Then
                ' The first update reuses the probe's own table key from above, and two further
                ' keys follow in that order.
                slist = EnvironmentProbe.GetString(-354131740)
                AppUtilities.RunConditionalUpdate(slist)
                slist = EnvironmentProbe.GetString(-354131716)
                AppUtilities.RunConditionalUpdate(slist)
                slist = EnvironmentProbe.GetString(-354037537)
                AppUtilities.RunConditionalUpdate(slist)
            End If
        End If

        ' From here on, each step is unconditional: fetch a string by key, then pass it to
        ' RunConditionalUpdate. No return value is inspected, so the sequence never branches on
        ' earlier results; only an exception would stop it.
        slist = EnvironmentProbe.GetString(-354068902)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354069958)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354069033)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354069012)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354052725)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353934970)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354068998)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354041298)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354105863)
        AppUtilities.RunConditionalUpdate(slist)

        ' This group of eight steps runs only while HasRunOnce is False. This method reads the
        ' flag but never sets it, so two calls in a row with the flag False run the group twice.
        If Not AppUtilities.HasRunOnce Then
            slist = EnvironmentProbe.GetString(-354028685)
            AppUtilities.RunConditionalUpdate(slist)
            slist = EnvironmentProbe.GetString(-354028360)
            AppUtilities.RunConditionalUpdate(slist)
            slist = EnvironmentProbe.GetString(-354028110)
            AppUtilities.RunConditionalUpdate(slist)
            slist = EnvironmentProbe.GetString(-354028174)
            AppUtilities.RunConditionalUpdate(slist)
            slist = EnvironmentProbe.GetString(-354027885)
            AppUtilities.RunConditionalUpdate(slist)

            ' These are the last three of the eight gated steps. They sit inside the same If, so
            ' they are skipped together with the five above.
            slist = EnvironmentProbe.GetString(-353971938)
            AppUtilities.RunConditionalUpdate(slist)
            slist = EnvironmentProbe.GetString(-354040357)
            AppUtilities.RunConditionalUpdate(slist)
            slist = EnvironmentProbe.GetString(-354040427)
            AppUtilities.RunConditionalUpdate(slist)
        End If

        ' After the gated group, the unconditional sequence resumes. It runs whichever way the
        ' HasRunOnce test went.
        slist = EnvironmentProbe.GetString(-354026286)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354416809)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354041315)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354060321)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353838404)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354068834)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353838518)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354068863)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354105863)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353935087)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353971914)
        AppUtilities.RunConditionalUpdate(slist)

        ' Each step here depends only on its own key. No later step reads an earlier result, so
        ' removing or adding a step changes only the order in which statements reach
        ' RunConditionalUpdate.
        slist = EnvironmentProbe.GetString(-353957576)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353838489)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354068812)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354366199)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353935158)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354252421)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354068959)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354068929)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353934941)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354068879)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354068984)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354070391)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353965472)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354070374)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354069111)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069086)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069180)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353838478)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354068052)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069153)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069143)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354326932)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353934980)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353939043)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069128)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354069237)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353838590)
        AppUtilities.RunConditionalUpdate(slist)

        ' Blank lines split the sequence into groups, but the groups share no state beyond call
        ' order. A new step must go where its position relative to the existing keys is the one it
        ' needs.
        slist = EnvironmentProbe.GetString(-354193050)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069216)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353838556)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353935132)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354069195)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353934953)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354068011)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354067979)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354047420)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353838541)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354068033)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353837622)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353538938)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354070345)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353965817)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353943562)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069309)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353935004)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354070462)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354070435)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353528913)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069279)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069372)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354069361)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354069348)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354070421)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354068915)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354068552)
        AppUtilities.RunConditionalUpdate(slist)

        ' A run of eight calls back to back. Each pair assigns slist before the call, so a missing
        ' assignment would not fail; it would silently send the previous step's string a second
        ' time.
        slist = EnvironmentProbe.GetString(-354068574)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354068626)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354060942)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354068621)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354070405)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354041154)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354041272)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354041244)
        AppUtilities.RunConditionalUpdate(slist)

        ' GetString is called afresh for every step, even for a key fetched earlier in the method,
        ' so nothing here caches the looked-up strings.
        slist = EnvironmentProbe.GetString(-354041672)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353572113)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354066139)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354026948)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354069343)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353996046)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353957533)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354185542)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354067577)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069315)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354069437)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354069423)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354069401)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354355176)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354355145)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353957551)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-353957568)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354127196)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353948196)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354270636)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069387)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354069531)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354068724)
        AppUtilities.RunConditionalUpdate(slist)

        ' From here the groups are mostly single calls. The blank lines are only layout, and the
        ' calls still run back to back with no check between them.
        slist = EnvironmentProbe.GetString(-353901444)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354033216)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354355187)
        AppUtilities.RunConditionalUpdate(slist)
        slist = EnvironmentProbe.GetString(-354355074)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354107802)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069381)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353949605)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353935060)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354068700)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354068512)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354025732)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354059588)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069493)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353957508)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353837596)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353474140)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353957624)
        AppUtilities.RunConditionalUpdate(slist)

        ' Each call in these single-step groups passes slist by value from the line just above it.
        ' Inserting a step between an assignment and its call would change which string that call
        ' receives.
        slist = EnvironmentProbe.GetString(-354414630)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354026382)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069472)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354124029)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354068603)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354069443)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353837570)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354068656)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354041336)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353943600)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353943577)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354068534)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354068073)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354089534)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354090775)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354090753)
        AppUtilities.RunConditionalUpdate(slist)

        ' If GetString or RunConditionalUpdate throws in these final steps, every earlier step
        ' stays applied, because this method opens no transaction of its own.
        slist = EnvironmentProbe.GetString(-353837681)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353935017)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353934913)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353935113)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353803872)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353837660)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354256753)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-353935053)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354417543)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354068779)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354366075)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354164484)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354040462)
        AppUtilities.RunConditionalUpdate(slist)

        slist = EnvironmentProbe.GetString(-354341860)
        AppUtilities.RunConditionalUpdate(slist)

        ' Last step of the upgrade. A step that must run after everything else belongs after this
        ' call, just before End Sub.
        slist = EnvironmentProbe.GetString(-354062544)
        AppUtilities.RunConditionalUpdate(slist)

    End Sub

End Module

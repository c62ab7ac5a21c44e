' Turns pairwise node scores from the database into a normalised similarity matrix and a condensed
' distance vector for clustering. It also keeps the form's keyword-cluster list and list view in
' step with the working tables. AppUtilities.LevelIndex picks which score table and which
' occurrence column feed the matrix, while WarningCount and _isBusy decide which messages and
' counts RefreshList produces. The reset, clear and cluster buttons all end in RefreshList, which
' empties APP_TXT and APP_CLUSTER first and then rebuilds the list box, the total label and the
' list view's check marks. Closing the form empties the working tables, and at level 5 or when
' WarningCount is 4 it also empties the threshold and chart-choice tables.
Partial Friend NotInheritable Class MainForm5
    Inherits Form

    ' Crea matrice adiacenze
    Private Sub BuildSimilarityMatrix(ByRef dev As Integer,
                    ByRef dex As Integer,
                    ByRef Out_Matr_Adiacenze(,) As Double,
                    ByRef adj() As Double,
                    ByRef appmininout(,) As Long,
                    ByRef names() As String,
                    ByRef appx() As Integer)

        ' names gets dex+1 slots and appmininout is square over 0..dex, because node ids read from
        ' the tables below are used directly as indices; an id above dex raises
        ' IndexOutOfRangeException.
        ReDim names(dex)
        ReDim appmininout(dex, dex)
        Dim j As Long
        Dim Dtb_Nodi1 As DataTable
        Dim Dtb_AppMIn As DataTable
        Dim Dtb_AppMIn1 As DataTable
        Dim Dtb_AppMIn2 As DataTable
        Dim Dtb_AppMOUT As DataTable
        Dim ab As Single
        Dim mes_100 As String

        mes_100 = "-------------------------------- 100%"
        AppUtilities.RunConditionalUpdate(mes_100)
        AppUtilities.CommandText = "  0%  10%   20%   30%   40%   50%   60%   70%   80%   90%  100%"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        AppUtilities.CommandText = "|----|----| |----|----| |----|----| |----|----| |----|----|"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

        AppUtilities.CommandText = "SELECT ID_NODO, NOME_NODO FROM NODI1_PAROLE ORDER BY ID_NODO"
        Dtb_Nodi1 = AppUtilities.FillDataTable(AppUtilities.CommandText)

        ' Names are taken by row position, not by ID_NODO value, so names(i) matches node i only
        ' when ids run 0, 1, 2... without gaps; fewer than dex rows raises an exception, and slot
        ' dex is never filled.
        For _rowIndex = 0 To dex - 1
            names(_rowIndex) = Dtb_Nodi1.Rows(_rowIndex)(1)
        Next

        ' At level 5 the flag is forced to 0, so the APRIORI branch can never be taken there and
        ' the compatibility scores below are used instead.
        If AppUtilities.LevelIndex = 5 Then AppUtilities.StateCodes(17) = 0

        ' Each branch fills appmininout(node id, other id) with one score per pair from a single
        ' table; pairs absent from the table stay 0, and if a pair appears twice the row that
        ' comes later in the ORDER BY wins.
        If AppUtilities.StateCodes(17) = 12 Then
            AppUtilities.CommandText = "SELECT ID_NODO, ID_APRIORIORI, MINIMO FROM APRIORI ORDER BY ID_NODO, ID_APRIORIORI"
            Dtb_AppMIn = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For _rowIndex = 0 To Dtb_AppMIn.Rows.Count - 1
                appmininout(Dtb_AppMIn.Rows(_rowIndex)(0), Dtb_AppMIn.Rows(_rowIndex)(1)) = Dtb_AppMIn.Rows(_rowIndex)(2)
            Next
        Else
            ' Level 3 has Statistics recompute co-occurrences immediately before CO_OCCORRENZE is
            ' read.
            If AppUtilities.LevelIndex = 3 Then
                Statistics.ComputeCoOccurrences()
                AppUtilities.CommandText = "SELECT ID_NODO, ID_CO_OCCORRENZE, CO_OCCORRENZE FROM CO_OCCORRENZE ORDER BY ID_NODO, ID_CO_OCCORRENZE"
                Dtb_AppMIn1 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                For _rowIndex = 0 To Dtb_AppMIn1.Rows.Count - 1
                    appmininout(Dtb_AppMIn1.Rows(_rowIndex)(0), Dtb_AppMIn1.Rows(_rowIndex)(1)) = Dtb_AppMIn1.Rows(_rowIndex)(2)
                Next
            Else
                ' Level 5 recomputes compatibility scores with the False argument, then reads
                ' COMPATIB.
                If AppUtilities.LevelIndex = 5 Then
                    Statistics.ComputeCompatibility(False)
                    AppUtilities.CommandText = "SELECT ID_NODO, ID_COMPATIB, COMPATIB FROM COMPATIB ORDER BY ID_NODO, ID_COMPATIB"
                    Dtb_AppMIn2 = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    For _rowIndex = 0 To Dtb_AppMIn2.Rows.Count - 1
                        appmininout(Dtb_AppMIn2.Rows(_rowIndex)(0), Dtb_AppMIn2.Rows(_rowIndex)(1)) = Dtb_AppMIn2.Rows(_rowIndex)(2)
                    Next
                    mes_100 = "-------------------------------- 100%"
                    AppUtilities.RunConditionalUpdate(mes_100)
                Else
                    mes_100 = "-------------------------------- 100%"
                    AppUtilities.RunConditionalUpdate(mes_100)
                    AppUtilities.CommandText = "  0%  10%   20%   30%   40%   50%   60%   70%   80%   90%  100%"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    AppUtilities.CommandText = "|----|----| |----|----| |----|----| |----|----| |----|----|"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)

                    ' SELECT * relies on the first three columns of OCC_CICLI_ID_IS being node id,
                    ' other id and score; at level 4 with BlueValue 0 the rows are ordered by
                    ' IS_PAROLE_CHIAVE first, which only changes which duplicate pair is written
                    ' last.
                    If AppUtilities.LevelIndex = 4 And AppUtilities.BlueValue = 0 Then
                        AppUtilities.CommandText = "SELECT * FROM OCC_CICLI_ID_IS ORDER BY IS_PAROLE_CHIAVE,ID_NODO, ID_CO_OCCORRENZE"
                    Else
                        AppUtilities.CommandText = "SELECT * FROM OCC_CICLI_ID_IS ORDER BY ID_NODO, ID_CO_OCCORRENZE"
                    End If
                    Dtb_AppMOUT = AppUtilities.FillDataTable(AppUtilities.CommandText)
                    For _rowIndex = 0 To Dtb_AppMOUT.Rows.Count - 1
                        appmininout(Dtb_AppMOUT.Rows(_rowIndex)(0), Dtb_AppMOUT.Rows(_rowIndex)(1)) = Dtb_AppMOUT.Rows(_rowIndex)(2)
                    Next
                    mes_100 = "-------------------------------- 100%"
                    AppUtilities.RunConditionalUpdate(mes_100)
                End If

            End If
        End If


        ' appx holds one occurrence count per node, 1-based: result row i goes to appx(i+1), so
        ' nodes must be 1..n in ID_NODO order with n no larger than dev.
        ReDim appx(dev)
        If Not AppUtilities.LevelIndex = 5 Then
            If AppUtilities.LevelIndex = 1 Then
                AppUtilities.CommandText = "SELECT ID_NODO, OCC_CICLI_ID_I_S FROM OCC_CICLI_ID_IS ORDER BY ID_NODO"
            Else
                AppUtilities.CommandText = "SELECT ID_NODO, OCC_CICLI_ID_I FROM OCC_CICLI_ID_IS ORDER BY ID_NODO"
            End If
            ' Levels 1 and 3 read OCC_CICLI_ID_I_S (level 3 first gets OCC_CICLI_ID_I from the
            ' Else and is overwritten here); every other level, including 5, reads OCC_CICLI_ID_I.
            If AppUtilities.LevelIndex = 3 Then
                AppUtilities.CommandText = "SELECT ID_NODO, OCC_CICLI_ID_I_S FROM OCC_CICLI_ID_IS ORDER BY ID_NODO"
            End If
        Else
            AppUtilities.CommandText = "SELECT ID_NODO, OCC_CICLI_ID_I FROM OCC_CICLI_ID_IS ORDER BY ID_NODO"
        End If
        Dtb_AppMOUT = AppUtilities.FillDataTable(AppUtilities.CommandText)

        For _rowIndex = 0 To Dtb_AppMOUT.Rows.Count - 1
            appx(_rowIndex + 1) = Dtb_AppMOUT.Rows(_rowIndex)(1)
        Next

        ' Only a lower triangle is filled, shifted up one row: the score for pair (r, j) with j <
        ' r is stored at (r-1, j). Rows 1..dev-1 therefore hold columns 1..row, while row 0,
        ' column 0 and the rest stay 0. The r = j branch cannot occur because j stops at r-1.
        ReDim Out_Matr_Adiacenze(dev, dev)
        For _rowIndex = 2 To dev
            For j = 1 To _rowIndex - 1
                If _rowIndex = j Then
                    Out_Matr_Adiacenze(_rowIndex - 1, j) = 0
                Else
                    ' The score is divided by the geometric mean of the two occurrence counts:
                    ' score 6 with counts 4 and 9 gives 6 / (2 * 3) = 1.0, and score 3 gives 0.5.
                    ' A zero count makes the Double division yield Infinity or NaN rather than an
                    ' exception.
                    Out_Matr_Adiacenze(_rowIndex - 1, j) = (appmininout(_rowIndex, j)) / ((Math.Sqrt(CDbl(appx(_rowIndex)))) * Math.Sqrt(CDbl(appx(j))))

                End If
            Next
        Next

        ' crea vettore per cluster
        ab = dev * (dev - 1) / 2
        Dim k As Single
        k = 0
        Dim hu As Single
        hu = 1
        ' adj is 1-based with ab = dev*(dev-1)/2 slots, one per unordered pair of nodes.
        ReDim adj(ab)
        ' k always equals j, so for column j the inner loop reads rows j..dev-1, which are pairs
        ' (j+1, j) to (dev, j), and stores 1 - similarity as a distance. With dev = 3 this gives
        ' adj(1) for pair (2,1), adj(2) for (3,1) and adj(3) for (3,2); the counts dev-1 + dev-2 +
        ' ... + 1 add up to ab, so each slot is written once.
        For j = 1 To dev - 1
            k = k + 1
            For _rowIndex = k To dev - 1
                adj(hu) = 1 - CDbl(Out_Matr_Adiacenze(_rowIndex, j))
                hu = hu + 1
                If _rowIndex = dev Then Exit For
            Next
            If j = dev Then Exit For
        Next

    End Sub

    ''' <summary>
    ''' Converts a rectangular Double matrix into a jagged Single array of the same shape, working
    ''' on a copy from CopyMatrix. Each value is narrowed with CSng, so precision beyond Single is
    ''' lost. mes_100 here is only the row count, and an empty first dimension returns an empty
    ''' outer array.
    ''' </summary>
    Private Function ToFloatJagged(ByVal cdn1(,) As Double) As Single()()

        Dim jkl As Integer
        Dim uz(,) As Double = CopyMatrix(cdn1)
        Dim ar((CInt(uz.GetLongLength(0) - 1)))() As Single
        Dim cc, ab, mes_100 As Integer
        mes_100 = uz.GetLength(0)
        cc = uz.GetLength(1)
        For jkl = 0 To mes_100 - 1
            ar(jkl) = New Single(uz.GetLength(1) - 1) {}

            For ab = 0 To cc - 1
                ar(jkl)(ab) = CSng(uz(jkl, ab))
            Next
        Next
        ToFloatJagged = ar
    End Function

    Private Sub OnRefreshRequested(ByVal mittente As Object, ByVal e As EventArgs)

        ' Only level 5 clears temporary statistics data; other levels do nothing here.
        If AppUtilities.LevelIndex = 5 Then
            Statistics.ClearTemporaryData()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the cluster display: the list box gets cluster names from APP_CLUSTER, the title
    ''' label gets the count of COS_CUSTOM nodes not marked 'Alternativa', and the list view is
    ''' reloaded with rows checked according to a hidden third column.
    ''' </summary>
    Private Sub RefreshList()

        Dim frequenza_parole_chiave As Integer
        Dim app_txt As String
        Dim app_id As String

        app_txt = "DELETE FROM APP_TXT"
        AppUtilities.RunConditionalUpdate(app_txt)
        app_txt = "DELETE FROM APP_CLUSTER"
        AppUtilities.RunConditionalUpdate(app_txt)

        If AppUtilities.WarningCount = 0 Then
            ' frequency threshold
            If AppUtilities.ColumnCount >= 3 Then
                ' Labels(20) is concatenated unquoted into the WHERE clause, so the query parses
                ' only when it holds a numeric id; when it is empty, the count covers all
                ' non-stopword syllables.
                If Not AppUtilities.Labels(20) = String.Empty Then
                    AppUtilities.CommandText = "SELECT COUNT (ID_SILBA) FROM SILBE_USATE WHERE ID_SILBA = " + AppUtilities.Labels(20) + " AND (RUOLO IS NULL OR RUOLO <> 'Stopword')"
                Else
                    AppUtilities.CommandText = "SELECT COUNT (ID_SILBA) FROM SILBE_USATE WHERE (RUOLO IS NULL OR RUOLO <> 'Stopword')"
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                ' With fewer than three columns, level 4 counts syllables whose role is 'Parola
                ' chiave', and other levels count syllables with no role.
                If AppUtilities.LevelIndex = 4 Then
                    AppUtilities.CommandText = "SELECT COUNT (ID_SILBA) FROM SILBE_USATE WHERE RUOLO = 'Parola chiave'"
                Else
                    AppUtilities.CommandText = "SELECT COUNT (ID_SILBA) FROM SILBE_USATE WHERE RUOLO IS NULL"
                End If
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

            ' included nodes
            If AppUtilities.LevelIndex = 4 And _isBusy = False Then
                ' Level 4, when _isBusy is False, warns if more than 100 included nodes are
                ' expected; TotalBytes is zeroed on both paths so the > 100 test starts from 0.
                app_txt = "SELECT COUNT(*) FROM APP_TXT"
                If AppUtilities.TableExists(app_txt) Then
                    AppUtilities.CommandText = "SELECT COUNT(ID_NODO) FROM COS_CUSTOM WHERE CONDIZIONE <> 'Alternativa'"
                    AppUtilities.TotalBytes = 0
                    AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
                Else
                    AppUtilities.TotalBytes = 0
                End If
                If AppUtilities.TotalBytes > 100 Then
                    app_txt = "--------------------------------------------------------------------------------------------------"
                    AppUtilities.RunConditionalUpdate(app_txt)
                    AppUtilities.CommandText = "--------- NOTA BENE: previsti numerosi nodi in uscita"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    app_txt = "SELECT COUNT(*) FROM APP_TXT"
                    AppUtilities.RunConditionalUpdate(app_txt)
                    AppUtilities.CommandText = "--------- ad es., con il filtro per Genere testuale."
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                    app_txt = "--------------------------------------------------------------------------------------------------"
                    AppUtilities.RunConditionalUpdate(app_txt)
                End If
            End If

            GetItemListBox().Items.Clear()
            frequenza_parole_chiave = 0

            ' Here frequenza_parole_chiave serves only as a 0/1 flag for the APP_TXT check; 0
            ' leads to the missing-keywords message.
            app_txt = "SELECT COUNT(*) FROM APP_TXT"
            If AppUtilities.TableExists(app_txt) Then
                frequenza_parole_chiave = 1
            End If

            If frequenza_parole_chiave = 0 Then
                AppUtilities.CommandText = "<<!!!>> MANCANO LE PAROLE CHIAVE"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If

        Else
            ' WarningCount 1 and 8 both report missing keywords, with 8 first loading the selected
            ' subset through Statistics; any other nonzero value reports that the subset is
            ' loading.
            If AppUtilities.WarningCount = 1 Then
                AppUtilities.CommandText = "<<!!!>> MANCANO LE PAROLE CHIAVE"
                AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
                If AppUtilities.WarningCount = 8 Then
                    Statistics.LoadSelectedSubset()
                    AppUtilities.CommandText = "<<!!!>> MANCANO LE PAROLE CHIAVE"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                Else
                    AppUtilities.CommandText = "<<!!!>> STA CARICANDO LA SUBSET SELEZIONATA"
                    AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                End If
            End If
            GetItemListBox().Items.Clear()
        End If

        ' contatore dei nodi in uscita
        app_txt = "SELECT COUNT(*) FROM APP_TXT"
        ' From here on, frequenza_parole_chiave holds the node count. Str pads non-negative
        ' numbers with a leading space, so 5 nodes yields "TOTAL:  5 " with two spaces after the
        ' colon.
        If AppUtilities.TableExists(app_txt) Then
            AppUtilities.CommandText = "SELECT COUNT(ID_NODO) FROM COS_CUSTOM WHERE CONDIZIONE <> 'Alternativa'"
            AppUtilities.TotalBytes = 0
            AppUtilities.ExecuteScalarInt(AppUtilities.CommandText, AppUtilities.TotalBytes)
            frequenza_parole_chiave = CInt(AppUtilities.TotalBytes)
            GetTitleLabel().Text = "TOTAL: " + Str(frequenza_parole_chiave) + " "
        Else
            frequenza_parole_chiave = 0
            GetTitleLabel().Text = "TOTAL: " + Str(frequenza_parole_chiave) + " "
        End If

        ' carica cluster su interfaccia utente
        If frequenza_parole_chiave > 0 Then
            ' Cluster names are loaded only when the count is positive, sorted ascending by
            ' NOME_CLUSTER, through a SqlDataAdapter on the shared AppUtilities.Connection.
            Dim o1 As New System.Data.SqlClient.SqlDataAdapter("SELECT NOME_CLUSTER FROM APP_CLUSTER ORDER BY NOME_CLUSTER ASC", AppUtilities.Connection)
            Dim Dtb_APP_CLUSTER As New DataTable
            Dim ro As DataRow
            o1.Fill(Dtb_APP_CLUSTER)
            For _rowIndex = 0 To Dtb_APP_CLUSTER.Rows.Count - 1
                ro = Dtb_APP_CLUSTER.Rows(_rowIndex)
                GetItemListBox().Items.Add(ro(0))
            Next
        End If

        AppUtilities.CommandText = "<<<>>>>>>>>>>>>>>> CARICAMENTO CLUSTER di PAROLE CHIAVE"
        AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        app_txt = "SELECT COUNT(*) FROM APP_TXT"
        If AppUtilities.TableExists(app_txt) Then
            AppUtilities.CommandText = "FATTO"
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
        End If
        AppUtilities.CommandText = "-------------------------------"
        app_id = String.Empty

        ' The list view is cleared and then filled by ListViewExporter.LoadFromSql, using the
        ' CommandText and app_id set just above; it is then handed back through SetItemListView.
        GetItemListView().Clear()
        Dim topob As New ListViewExporter
        Dim lista As ListView = GetItemListView()
        topob.LoadFromSql(lista, AppUtilities.CommandText, app_id)
        SetItemListView(lista)
        app_txt = "DELETE FROM APP_CLUSTER"
        If AppUtilities.TableExists(app_txt) Then
            app_id = "Interrupt"
        End If

        ' Column widths are 70% and 20% of the list view width, and the third column is hidden at
        ' width 0; at least three columns must exist after loading, or Columns(2) throws.
        GetItemListView().Columns(0).Width = CInt(GetItemListView().Width * 70 / 100)
        GetItemListView().Columns(1).Width = CInt(GetItemListView().Width * 20 / 100)
        GetItemListView().Columns(2).Width = 0

        ' LastErrorCode is held at 11 only while check states are set and goes back to 0
        ' afterwards. Rows whose hidden third sub-item reads "Interrupt" are checked, and all
        ' others are unchecked.
        AppUtilities.LastErrorCode = 11
        For _rowIndex = 0 To GetItemListView().Items.Count - 1
            If GetItemListView().Items.Item(_rowIndex).SubItems(2).Text = "Interrupt" Then
                GetItemListView().Items(_rowIndex).Checked = True
            Else
                GetItemListView().Items(_rowIndex).Checked = False
            End If
        Next
        AppUtilities.LastErrorCode = 0

    End Sub

    ''' <summary>
    ''' Reset clears level-5 temporary data, empties and repaints the list box, rebuilds through
    ''' RefreshList and sets the opacity track bar back to 1.
    ''' </summary>
    Private Sub OnResetClick(ByVal mittente As Object, ByVal e As EventArgs) Handles cmd_new.Click

        If AppUtilities.LevelIndex = 5 Then
            Statistics.ClearTemporaryData()
        End If

        Dim app_txt As String
        app_txt = "SELECT COUNT(*) FROM APP_TXT"
        AppUtilities.RunConditionalUpdate(app_txt)

        GetItemListBox().Items.Clear()
        GetItemListBox().Refresh()
        RefreshList()
        GetOpacityTrackBar().Value = 1
    End Sub

    Private Sub CloseForm()
        Close()
    End Sub

    Private Sub OnClearClick(ByVal mittente As Object, ByVal e As EventArgs) Handles cmd_delete.Click
        If AppUtilities.LevelIndex = 5 Then
            Statistics.ClearTemporaryData()
        End If
        ' Unlike reset, level 4 also sets _isBusy to False here, which lets RefreshList show its
        ' warning about more than 100 nodes again.
        If AppUtilities.LevelIndex = 4 Then
            _isBusy = False
        End If

        Dim app_txt = "SELECT COUNT(*) FROM APP_TXT"
        AppUtilities.RunConditionalUpdate(app_txt)

        GetItemListBox().Items.Clear()
        GetItemListBox().Refresh()

        GetItemListBox().Items.Clear()
        ' The rebuild goes through OnClusterClick, which simply calls RefreshList.
        OnClusterClick(Me, New EventArgs())
        GetOpacityTrackBar().Value = 1
    End Sub

    Private Sub OnCloseClick(ByVal mittente As Object, ByVal e As EventArgs)
        CloseForm()
    End Sub

    Private Sub OnClusterClick(ByVal mittente As Object, ByVal e As EventArgs)
        RefreshList()
    End Sub

    Private Sub OnFormClosed(ByVal mittente As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        Dim app_txt As String

        ' On close, the filter, selection, flag and working tables are emptied and
        ' IsServerReachable is set to False.
        app_txt = "SELECT COUNT(*) FROM APP_TXT"
        AppUtilities.RunConditionalUpdate(app_txt)
        app_txt = "DELETE FROM COS_FILTRO"
        AppUtilities.RunConditionalUpdate(app_txt)
        app_txt = "DELETE FROM SELEZIONATI"
        AppUtilities.RunConditionalUpdate(app_txt)
        app_txt = "DELETE FROM FLAG"
        AppUtilities.RunConditionalUpdate(app_txt)
        app_txt = "DELETE FROM APP_TXT"
        AppUtilities.RunConditionalUpdate(app_txt)
        app_txt = "DELETE FROM APP_CLUSTER"
        AppUtilities.RunConditionalUpdate(app_txt)
        AppUtilities.IsServerReachable = False

        ' WarningCount is tested here, before it is reset to 0 further down; that order must stay
        ' for the SOGLIA and SCELTE_GRAFICO cleanup to run.
        If AppUtilities.WarningCount = 4 Then
            app_txt = "DELETE FROM SOGLIA"
            AppUtilities.RunConditionalUpdate(app_txt)
            app_txt = "DELETE FROM SCELTE_GRAFICO"
            AppUtilities.RunConditionalUpdate(app_txt)
        End If

        ' Level 5 also empties SCELTE_GRAFICO1 and clears its temporary statistics data.
        If AppUtilities.LevelIndex = 5 Then
            app_txt = "DELETE FROM SOGLIA"
            AppUtilities.RunConditionalUpdate(app_txt)
            app_txt = "DELETE FROM SCELTE_GRAFICO"
            AppUtilities.RunConditionalUpdate(app_txt)
            app_txt = "DELETE FROM SCELTE_GRAFICO1"
            AppUtilities.RunConditionalUpdate(app_txt)
            Statistics.ClearTemporaryData()
        End If

        ' Shared state is reset only after all tables are emptied, and then the base form is
        ' disposed.
        AppUtilities.WarningCount = 0
        AppUtilities.EndIndex = 3
        MyBase.Dispose()
    End Sub

    Private Sub OnFormClosing(ByVal mittente As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Bound to KeyUp despite its name; the body is empty, so key releases have no effect here.
    ''' </summary>
    Private Sub OnKeyDown(ByVal mittente As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp

    End Sub

End Class

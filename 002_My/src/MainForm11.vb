' Shows a dialog for choosing a word weight dictionary and viewing its terms, and renders a tree
' of terms as nested HTML lists. TreeNode holds a label, a count and the indices of its child
' nodes; WriteTo walks those indices recursively through a shared node array. Each line it writes
' goes to a StreamWriter and is also appended to AppUtilities.ExportBuffer. In MainForm11,
' checking a dictionary in SourceList stores its name in Labels(2) and calls the loader. The
' loader fills ResultList with that dictionary's record and then turns the second column into
' percentages.
Imports System.IO
Imports System.Threading

''' <summary>
''' CLASS TO MANAGE THE THESAURUS, I.E. THE DICTIONARY OF BROADER AND NARROWER TERMS 
''' </summary>
Friend NotInheritable Class TreeNode

#Region "FIELDS"
    Private id_nodo As Integer
    Private label As String
    ''' <summary>
    ''' Indices into the dct array passed to WriteTo, one per child, kept in insertion order.
    ''' </summary>
    Private branches As LinkedList(Of Integer)
    ''' <summary>
    ''' Printed as the "frequency" of leaf nodes; defaults to 1.
    ''' </summary>
    Private liv_nodo As Integer
    ''' <summary>
    ''' Shared by every TreeNode, so it tracks the current nesting depth across the whole recursive
    ''' walk rather than per node.
    ''' </summary>
    Private Shared n_level As Integer = 0
#End Region

#Region "CONSTRUCTOR"
    Public Sub New(ByVal i_node As Integer, ByVal label As String, Optional ByVal liv_node As Integer = 1)
        Me.id_nodo = i_node
        Me.label = label
        Me.liv_nodo = liv_node
        Me.branches = New LinkedList(Of Integer)
    End Sub
#End Region

#Region "METHODS"
    Public Sub AddIndex(ByVal n_node As Integer)
        Me.branches.AddLast(n_node)
    End Sub


    ''' <summary>
    ''' RECURSIVE FUNCTION TO EXPLORE/PRINT THE ENTIRE TREE OF TERMS
    ''' </summary>
    ''' <param name="strum_out"></param>
    ''' <param name="dct"></param>
    Public Sub WriteTo(ByVal strum_out As StreamWriter, ByVal dct() As TreeNode)
        ' The indent is taken before n_level is raised, so a node's own opening and closing tags
        ' sit at its parent's depth. For example, depth 2 gives four spaces.
        Dim LINE As String = String.Empty.PadLeft(2 * n_level, " ")
        Dim i_doc As Integer = 0

        ' An empty ExportBuffer means nothing has been written yet, so this call is the root. The
        ' buffer must be emptied before the top-level call, or the root is handled like an inner
        ' node.
        If AppUtilities.ExportBuffer = String.Empty Then
            i_doc = 1
        Else
            i_doc = 0
        End If


        If Me.branches.Count > 0 Then
            Call Interlocked.Increment(n_level)
            Call strum_out.WriteLine(LINE & "<ul>")
            AppUtilities.ExportBuffer &= LINE & "<ul>"
            ' The root opens its item without a label span; inner nodes with children print their
            ' label in a span.
            If i_doc = 1 Then
                If AppUtilities.LicenseFlags = 3 Or AppUtilities.LicenseFlags = 5 Then
                    Call strum_out.WriteLine(LINE & "<li class=""implied"">")
                    AppUtilities.ExportBuffer &= LINE & "<li class=""implied"">"
                Else
                    Call strum_out.WriteLine(LINE & "<li class=""open"">")
                    AppUtilities.ExportBuffer &= LINE & "<li class=""open"">"
                End If
                Call strum_out.WriteLine(LINE & "<div>")
                AppUtilities.ExportBuffer &= LINE & "<div>"
            Else
                ' This reassigns the label field itself, so the shortened text stays on the node
                ' after this call.
                If (AppUtilities.LicenseFlags = 3 Or AppUtilities.LicenseFlags = 5) And Left(label, 6) = "<word>" Then label = UCase(Right(label, 2))
                Call strum_out.WriteLine(LINE & "<li class=""implied""><span>" & label & "</span>")
                AppUtilities.ExportBuffer &= LINE & "<li class=""implied""><span>" & label & "</span>"
                Call strum_out.WriteLine(LINE & "<div>")
                AppUtilities.ExportBuffer &= LINE & "<div>"
            End If


            Dim contacicli As Integer = 0
            ' The recursion stops only at nodes with no branches, so the indices are expected to
            ' form a tree. Each index must be a valid position in dct.
            For Each ia As Integer In Me.branches
                dct(ia).WriteTo(strum_out, dct)
                Call Interlocked.Increment(contacicli)
                ' A rule goes between siblings but not after the last one. With three children,
                ' two "<hr />" lines are written.
                If contacicli < Me.branches.Count Then
                    Call strum_out.WriteLine(LINE & "<hr />")
                    AppUtilities.ExportBuffer &= LINE & "<hr />"
                End If
            Next
            Call strum_out.WriteLine(LINE & "</div>")
            AppUtilities.ExportBuffer &= LINE & "</div>"
            Call strum_out.WriteLine(LINE & "</li>")
            AppUtilities.ExportBuffer &= LINE & "</li>"
            Call strum_out.WriteLine(LINE & "</ul>")
            AppUtilities.ExportBuffer &= LINE & "</ul>"
            ' Restores the depth so the next sibling is indented at the same level as this node.
            Call Interlocked.Decrement(n_level)
        Else
            ' Str$ puts a leading space before non-negative numbers, so a count of 4 prints as
            ' "frequency =  4".
            Call strum_out.WriteLine(LINE & "<li class=""closed"">" & Me.label & "<em>(frequency = " & Str$(liv_nodo) & ")</em></li>")
            AppUtilities.ExportBuffer &= LINE & "<li class=""closed"">" & Me.label & "<em>(frequency = " & Str$(liv_nodo) & ")</em></li>"
        End If
    End Sub

#End Region
End Class

''' <summary>
''' DIALOG BOX TO SHOW/SELECT WHICH WORD WEIGHT DICTIONARY TO USE
''' </summary>
Partial Friend NotInheritable Class MainForm11
    Inherits System.Windows.Forms.Form

#Region "FIELDS"
    Private End_dim_dic As Integer
    Private End_num_liv As Integer
    Private id_wei_dic As String
    Private pos_ID As Integer
    Private nam_wei_dic As String
    Dim nu_wei As Integer
#End Region

#Region "CONSTRUCTOR"
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

#End Region

#Region "EVENTS"
    Private Sub MainForm11_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the form's resources once the window has closed.
        MyBase.Dispose()
    End Sub

    Private Sub MainForm11_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Clears any code 11 left over from a previous unchecking pass, so the first ItemCheck
        ' updates the selection.
        If AppUtilities.LastErrorCode = 11 Then AppUtilities.LastErrorCode = Nothing
        AppUtilities.IsLocked = False
        Me.Text = AppUtilities.Messages(1102)
        AppUtilities.VerifyLicenseState()
        ResultList.Refresh()
        SourceList.Refresh()

        ' Without the dictionaries table there is nothing to list. Labels(19) records the failure,
        ' and the form closes before any list is filled.
        If Not AppUtilities.TableExists("\$Weighting_Dictionaries") Then
            MsgBox("ERROR: CANNOT FIND THE DICTIONARIES!", MsgBoxStyle.OkOnly, Nothing)    ' *** MESSAGE_BOX ***
            AppUtilities.Labels(19) = "0-thesaur_settings"
            Me.Close()
            Exit Sub
        Else
            AppUtilities.Labels(2) = String.Empty
            AppUtilities.Labels(3) = String.Empty
            Cursor.Current = Cursors.Default
            SourceList.Items.Clear()
            SourceList.Refresh()
            SourceList.Columns.Clear()

            ' CommandText is shared state that LoadFromSql reads, so it must be set before the
            ' call.
            AppUtilities.CommandText = "DIR: \$Weighting_Dictionaries"
            SourceList.Items.Clear()
            SourceList.Refresh()
            SourceList.Columns.Clear()

            Dim TITLE As String = String.Empty
            With New ListViewExporter
                Call .LoadFromSql(SourceList, AppUtilities.CommandText, TITLE)
            End With
            ' CHECKING THE FIRST ITEM RAISES ITEMCHECK, WHICH SELECTS AND LOADS THAT DICTIONARY.
            ' NOTHING IS CHECKED IF THE LIST IS EMPTY.
            If SourceList.Items.Count > 0 Then SourceList.Items(0).Checked = True
            ResultList.View = View.Details
            Call AppUtilities.ApplyTheme(Me)
        End If
    End Sub

    Private Sub MainForm11_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = e.Cancel
        Dim CloseReason As System.Windows.Forms.CloseReason = e.CloseReason
        e.Cancel = Cancel
    End Sub
    Private Sub List_terms_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SourceList.DoubleClick
        Call List_Wei_Dic_DoubleClick()
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so the item at e.Index is the one being
    ''' toggled.
    ''' </summary>
    Private Sub List_terms_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles SourceList.ItemCheck
        Dim TH As System.Windows.Forms.ListViewItem = Me.SourceList.Items(e.Index)
        ' Code 11 marks the programmatic unchecking below. The nested ItemCheck events it raises
        ' must not overwrite the chosen dictionary name.
        If AppUtilities.LastErrorCode <> 11 Then AppUtilities.Labels(2) = TH.Text
        Dim itm As ListViewItem

        ' AVOID TO CHECK MULTIPLE ITEMS. ONLY ONE 
        For Each itm In Me.SourceList.CheckedItems
            ' Unchecking another item raises ItemCheck again; the flag set around it keeps that
            ' nested call from replacing Labels(2).
            If itm.Index <> e.Index Then
                AppUtilities.LastErrorCode = 11
                itm.Checked = False
                AppUtilities.LastErrorCode = Nothing
            End If
        Next
        ' Each check change reloads the terms list for the dictionary currently named in
        ' Labels(2).
        Call List_terms_DoubleClick(SourceList, New EventArgs)
    End Sub

    Private Sub List_Wei_Dic_DoubleClick()
        ' Labels(2) is the only link between the selection and this loader; when it is empty,
        ' nothing is loaded.
        If AppUtilities.Labels(2) = String.Empty Then
            MsgBox("SELECT A DICTIONARY FIRST!", MsgBoxStyle.OkOnly, Nothing)    ' *** MESSAGE_BOX ***
        Else
            ResultList.Items.Clear()
            ResultList.Refresh()
            ResultList.Columns.Clear()
            ResultList.View = View.Details

            Me.id_wei_dic = AppUtilities.Labels(2)
            AppUtilities.CommandText = "LOAD_NUM_FROM_ID = RECORD NUMBER TT_NUM_VA_CHA /TAB"
            AppUtilities.FileSizeBytes = 0
            ' The first long value read here becomes pos_ID, the divisor that SUM_TAB_PERC uses to
            ' turn raw weights into percentages.
            AppUtilities.ReadFirstLong(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            Me.pos_ID = CInt(AppUtilities.FileSizeBytes)
            AppUtilities.CommandText = "LOAD WHOLE RECORD TT_RECORD FROM NUMBER TT_NUM_INT_NUM /REC  NUMBER = " & Me.id_wei_dic & " /TAB " & Me.id_wei_dic & " /FIELDS ' '"
            ResultList.Items.Clear()
            ResultList.Refresh()
            ResultList.Columns.Clear()

            Dim TITLE As String = String.Empty
            With New ListViewExporter
                Call .LoadFromSql(ResultList, AppUtilities.CommandText, TITLE)
            End With
            ' This must run after LoadFromSql, because it rewrites the columns that the load
            ' creates.
            Call SUM_TAB_PERC(Me.pos_ID)
        End If
    End Sub

    Private Sub Click_Close_B_Click(sender As Object, e As EventArgs) Handles Click_Close_B.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles click event delegation </summary>
    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        ' When EndIndex is 35, the dictionary selection in Labels(2) and Labels(3) is kept for the
        ' caller. EndIndex is reset either way.
        If AppUtilities.EndIndex <> 35 Then
            AppUtilities.Labels(2) = String.Empty
            AppUtilities.Labels(3) = String.Empty
        End If
        AppUtilities.EndIndex = Nothing
        Close()
    End Sub

    ''' <summary>
    ''' Handles click event delegation </summary>
    Private Sub ShowInfoButton_Click(sender As Object, e As EventArgs) Handles ShowInfoButton.Click
        Call AppUtilities.ShowHelpTopic("10070", Me)
    End Sub

#End Region

#Region "METHODS"
    ''' <summary>
    ''' Rewrites each row's second column as a share of Freq_parole. For example, a raw value of 25
    ''' with Freq_parole 200 becomes "12.50%". Val reads non-numeric text as 0, which gives "0.00%".
    ''' </summary>
    Private Sub SUM_TAB_PERC(ByRef Freq_parole As Integer)
        Dim i As Short
        For i = 0 To Me.ResultList.Items.Count - 1
            Me.ResultList.Items.Item(i).SubItems(1).Text = Format(Val(Me.ResultList.Items.Item(i).SubItems(1).Text) / Freq_parole * 100, "0.00") & "%"
        Next i
        Me.ResultList.Refresh()
        ' Headers are blanked and then set again so that the titles from the SQL load are replaced
        ' by fixed ones.
        Me.ResultList.Columns(0).Text = String.Empty
        Me.ResultList.Columns(1).Text = String.Empty
        Me.SourceList.View = View.Details
        Me.ResultList.View = View.Details
        Me.SourceList.Columns(0).Text = "DICTIONARIES"
        Me.ResultList.Columns(0).Text = "TERMS"
        Me.ResultList.Columns(1).Text = "WEIGHT (%)"
        Me.SourceList.Columns(0).Width = Me.SourceList.Width
        ' The two ResultList columns take 60% and 35% of the list width, leaving some room to
        ' spare.
        Me.ResultList.Columns(0).Width = CInt(Me.ResultList.Width * 60 / 100)
        Me.ResultList.Columns(1).Width = CInt(Me.ResultList.Width * 35 / 100)

    End Sub
#End Region

End Class

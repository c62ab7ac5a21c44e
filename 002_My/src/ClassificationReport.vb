''' <summary>
''' Assigns each cluster of weighted elements to a reference profile and, if the user agrees,
''' computes separation and homogeneity figures and writes them to the database.
''' BuildClassificationReport first builds, for each cluster and profile, a weighted match score and
''' a root-sum-of-squares deviation from the element slice that chunk_pos marks for that cluster. It
''' then keeps the profile that both scores highest and deviates least. After the wait dialog
''' closes, a label check, the update and pause flags and a Yes/No prompt decide whether the second
''' stage runs; that stage derives per-cluster separation indices and five summary figures and
''' passes them through AppUtilities.
''' </summary>
Module ClassificationReport

    Public Sub BuildClassificationReport(ByRef ch As Int16, ByRef best_ref() As Single, ByRef gas(,) As Double, _
                        ByRef ref(,) As Double, ByRef cls As Integer, ByRef elm As Integer, _
                        ByRef chunk_pos() As Single, ByRef elem_ref() As Single, ByRef ara() As Single, _
                        ByRef ty() As Integer)

        ' All arrays are used from index 1, so index 0 stays unused. chunk_pos needs cls + 1
        ' entries because cluster ci covers elements chunk_pos(ci) to chunk_pos(ci + 1) - 1.
        Dim dev_sq(cls, ch) As Double
        Dim ela As Integer
        Dim ci As Integer
        Dim iel As Integer
        Dim upd_sql As String

        Dim it As DataTable
        Dim ref_tot(cls) As Double
        Dim ty_sum_pro(,) As Double
        Dim ref_tyo(cls, ch) As Double
        Dim ref_com() As Double
        Dim cen_dev() As Double
        Dim near_dev() As Double
        Dim sep_index() As Double
        Dim ham As Double
        Dim max_ref() As Integer
        Dim min_ref() As Integer
        Dim sql_text As String

        Dim tot_var_w_c, tot_var_b_c As Double
        Dim tot_var_w_1 As Single
        Dim min_dev_other As Double
        Dim dev_sum() As Double
        Dim tot_var As Double
        Dim val As DataRow

        '  Search for max and min proportion for each document
        '   - in every doc different chunks may have the same frequency for references.

        For ci = 1 To cls
            For ela = 1 To ch
                For iel = chunk_pos(ci) To chunk_pos(ci + 1) - 1
                    ' ref is added to rather than assigned, so the caller's array must hold zeros
                    ' for these sums to be per-cluster totals; the caller also receives the scaled
                    ' values written below.
                    ref(ci, ela) = ref(ci, ela) + ara(iel) * gas(ela, CInt(elem_ref(iel)))        ' sum of elements*proportion

                    ' Each element's weight is divided by the cluster's ty count before it is
                    ' compared with the profile value: ara 2, ty 4 and gas 0.3 add (0.5 - 0.3)^2 =
                    ' 0.04.
                    dev_sq(ci, ela) = dev_sq(ci, ela) + ((ara(iel) / ty(ci)) - gas(ela, CInt(elem_ref(iel)))) ^ 2     ' sum of squared difference proportions (doc-ref.proportion) in i-cluster
                    ' Counts the elements that add a positive amount to the score; the count then
                    ' scales the score below.
                    If ara(iel) * gas(ela, CInt(elem_ref(iel))) > 0 Then
                        ref_tyo(ci, ela) = ref_tyo(ci, ela) + 1
                    End If
                Next
            Next
        Next

        ReDim ty_sum_pro(cls, ch)
        For ci = 1 To cls
            For ela = 1 To ch

                If ref(ci, ela) > 0 Then
                    ' The score is scaled by the share of contributing elements: a sum of 0.6 from
                    ' 3 positive elements with ty 4 gives 0.6 * 3 / 4 = 0.45. Zero scores skip
                    ' this step.
                    ref(ci, ela) = ref(ci, ela) * ref_tyo(ci, ela) / ty(ci)
                End If

                ty_sum_pro(ci, ela) = ref(ci, ela)
                ' dev_sq becomes a root-sum-of-squares distance from here on; the later statistics
                ' use this value.
                dev_sq(ci, ela) = Math.Sqrt(dev_sq(ci, ela))
                ref_tot(ci) = ref_tot(ci) + ty_sum_pro(ci, ela)

            Next
        Next
        '** Find maximum
        '** Search for profile with maximum value
        '** max and min may not be unique - cases of ties: search for profile with minimum deviation
        ReDim max_ref(cls), min_ref(cls)
        For ci = 1 To cls
            best_ref(ci) = 0
            tot_var_w_1 = -9999999
            ham = 9999999

            For ela = 1 To ch
                If ref_tot(ci) > 0 Then
                    ' Makes each cluster's scores sum to 1 across profiles; a cluster with no
                    ' positive score keeps its zeros.
                    ty_sum_pro(ci, ela) = ty_sum_pro(ci, ela) / ref_tot(ci)
                End If

                ' The strict comparisons keep the first profile on ties, both for the highest
                ' share and for the lowest deviation.
                If ty_sum_pro(ci, ela) > tot_var_w_1 Then
                    tot_var_w_1 = ty_sum_pro(ci, ela)
                    max_ref(ci) = ela

                End If
                If dev_sq(ci, ela) < ham Then
                    ham = dev_sq(ci, ela)
                    min_ref(ci) = ela
                End If

            Next

            ' A profile is assigned only when the highest-scoring and least-deviating profiles
            ' agree; a disagreement or a zero total leaves best_ref at 0, meaning unassigned.
            If max_ref(ci) = min_ref(ci) And ref_tot(ci) > 0 Then
                best_ref(ci) = max_ref(ci)

            Else

                best_ref(ci) = 0

            End If

        Next

        ' Closing the dialog comes before every branch, so it closes on every path out of the
        ' routine.
        My.Forms.WaitDialog.Close()

        ' When this label check matches, only best_ref has been filled; no statistics are computed
        ' and nothing is written.
        If Right(AppUtilities.Labels(60), 7) = EnvironmentProbe.dgh(-354032701) Then
            Exit Sub
        Else
            ' The empty Then branch skips the statistics and all database writes while an update
            ' is available or the application is paused.
            If AppUtilities.IsUpdateAvailable = True Or AppUtilities.IsPaused Then
            Else

                Dim answer As Int16 = MsgBox(EnvironmentProbe.dgh(-354032687), MsgBoxStyle.Question + MsgBoxStyle.YesNo)

                Dim maal_sum_n, tot_var_n1, tot_var_n2, maal_mean, tot_var_mean, load_val As Double
                If answer = MsgBoxResult.Yes Then
                    ReDim cen_dev(cls), near_dev(cls), sep_index(cls), ref_com(elm)

                    '***** Calculation of overall homogeneity index

                    '*********Average proportion per element
                    For ci = 1 To ch
                        For ela = 1 To elm

                            ' Builds the mean value of each element over all ch profiles; gas is
                            ' indexed by profile and then element.
                            ref_com(ela) = ref_com(ela) + gas(ci, ela) / ch
                        Next
                    Next
                    '*********Total variance
                    For ci = 1 To ch

                        For ela = 1 To elm

                            ' tot_var is the total squared spread of the profiles around that mean
                            ' and is the reference for the ratios below.
                            tot_var = tot_var + (gas(ci, ela) - ref_com(ela)) ^ 2

                        Next
                    Next
                    ReDim dev_sum(ch)
                    For ci = 1 To cls
                        ' Reset for each cluster; because near_dev is set inside the loop, after
                        ' the last profile it holds the smallest deviation among the profiles
                        ' other than the assigned one.
                        min_dev_other = 999999
                        For ela = 1 To ch

                            dev_sum(ela) = dev_sum(ela) + dev_sq(ci, ela)

                            If ela = best_ref(ci) Then
                                cen_dev(ci) = dev_sq(ci, ela)
                                ' Unassigned clusters add nothing here but still count in the
                                ' divisor cls, so tot_var_w_c is a mean over all clusters.
                                tot_var_w_c = tot_var_w_c + cen_dev(ci) / cls
                            Else
                                If dev_sq(ci, ela) < min_dev_other Then
                                    min_dev_other = dev_sq(ci, ela)
                                End If
                            End If

                            near_dev(ci) = min_dev_other

                        Next

                        ' Separation is (near - centre) divided by the larger of the two, so it
                        ' falls between -1 and 1. Centre 2 and near 4 give 0.5; centre 4 and near
                        ' 2 give -0.5. Unassigned clusters keep 0.
                        If best_ref(ci) <> 0 Then
                            If cen_dev(ci) > near_dev(ci) Then
                                sep_index(ci) = (near_dev(ci) - cen_dev(ci)) / cen_dev(ci)
                            Else
                                sep_index(ci) = (near_dev(ci) - cen_dev(ci)) / near_dev(ci)
                            End If

                        End If

                    Next

                    For ela = 1 To ch
                        ' tot_var_b_c sums every cluster's deviation from every profile, the
                        ' assigned one included.
                        tot_var_b_c = tot_var_b_c + dev_sum(ela)
                    Next

                    '*******Statistics
                    maal_sum_n = (cls * (cls - 1)) / 2 - tot_var_b_c

                    ' cls and ch are Integers, but "/" divides in Double: cls 10 and ch 3 give a
                    ' factor (10 - 3) / (3 - 1) = 3.5.
                    tot_var_n1 = (tot_var / tot_var_w_c) * ((cls - ch) / (ch - 1))
                    tot_var_n2 = (1 / ch) * (tot_var_w_c / tot_var)
                    maal_mean = (maal_sum_n / tot_var_b_c) * (tot_var_w_c / tot_var)
                    tot_var_mean = tot_var / (tot_var_w_c + tot_var)

                    upd_sql = EnvironmentProbe.dgh(-354032747)

                    AppUtilities.RunConditionalUpdate(upd_sql)

                    sql_text = EnvironmentProbe.dgh(-354032736)

                    AppUtilities.ExecuteNonQuery(sql_text)

                    ' Columns added by name alone are String columns, so the cluster index,
                    ' profile and separation are stored as text before the bulk copy.
                    it = New DataTable

                    it.Columns.Add(EnvironmentProbe.dgh(-354032785))
                    it.Columns.Add(EnvironmentProbe.dgh(-354032782))
                    it.Columns.Add(EnvironmentProbe.dgh(-354032891))
                    For ci = 1 To cls
                        val = it.NewRow
                        val(EnvironmentProbe.dgh(-354032785)) = ci
                        val(EnvironmentProbe.dgh(-354032782)) = best_ref(ci)
                        val(EnvironmentProbe.dgh(-354032891)) = sep_index(ci)
                        it.Rows.Add(val)

                    Next ci

                    ' The bulk copy targets the name given by the same key as the first
                    ' conditional update, so that update runs before the rows arrive.
                    AppUtilities.BulkCopyValue(it, EnvironmentProbe.dgh(-354032747))
                    sql_text = EnvironmentProbe.dgh(-354032888)
                    ' LoadFactor is zeroed before the read; load_val takes whatever value
                    ' LoadFactor holds afterwards.
                    AppUtilities.LoadFactor = 0
                    AppUtilities.ReadFirstSingle(sql_text, AppUtilities.LoadFactor)
                    load_val = AppUtilities.LoadFactor
                    upd_sql = EnvironmentProbe.dgh(-354025732)
                    AppUtilities.RunConditionalUpdate(upd_sql)

                    upd_sql = EnvironmentProbe.dgh(-354032747)

                    AppUtilities.RunConditionalUpdate(upd_sql)

                    sql_text = EnvironmentProbe.dgh(-354032906)

                    AppUtilities.ExecuteNonQuery(sql_text)

                    ' All five figures share one format pattern before they are placed into the
                    ' statements.
                    Dim bub_f_fa As String = Str(Format(tot_var_n1, EnvironmentProbe.dgh(-354025613)))
                    Dim bub_f_fb As String = Str(Format(load_val, EnvironmentProbe.dgh(-354025613)))
                    Dim bub_f_fc As String = Str(Format(tot_var_n2, EnvironmentProbe.dgh(-354025613)))
                    Dim bub_f_fd As String = Str(Format(maal_mean, EnvironmentProbe.dgh(-354025613)))
                    Dim bub_f_fe As String = Str(Format(tot_var_mean, EnvironmentProbe.dgh(-354025613)))

                    ' Each statement combines ch with one figure; the order is tot_var_n1,
                    ' load_val, tot_var_n2, maal_mean and tot_var_mean, each sent separately.
                    sql_text = EnvironmentProbe.dgh(-354033077) & CStr(ch) & EnvironmentProbe.dgh(-354033120) & bub_f_fa & EnvironmentProbe.dgh(-354033111)
                    AppUtilities.ExecuteNonQuery(sql_text)

                    sql_text = EnvironmentProbe.dgh(-354033103) & CStr(ch) & EnvironmentProbe.dgh(-354033120) & bub_f_fb & EnvironmentProbe.dgh(-354033111)
                    AppUtilities.ExecuteNonQuery(sql_text)

                    sql_text = EnvironmentProbe.dgh(-354032245) & CStr(ch) & EnvironmentProbe.dgh(-354033120) & bub_f_fc & EnvironmentProbe.dgh(-354033111)
                    AppUtilities.ExecuteNonQuery(sql_text)

                    sql_text = EnvironmentProbe.dgh(-354032283) & CStr(ch) & EnvironmentProbe.dgh(-354033120) & bub_f_fd & EnvironmentProbe.dgh(-354033111)

                    AppUtilities.ExecuteNonQuery(sql_text)

                    sql_text = EnvironmentProbe.dgh(-354032332) & CStr(ch) & EnvironmentProbe.dgh(-354033120) & bub_f_fe & EnvironmentProbe.dgh(-354033111)
                    AppUtilities.ExecuteNonQuery(sql_text)

                End If
            End If
        End If

    End Sub
End Module

''' <summary>
''' Performs agglomerative hierarchical clustering on a condensed, upper-triangle proximity vector,
''' then writes the tree and the cluster labels out through AppUtilities. Cluster sizes the work
''' arrays and calls RunAgglomeration, which records every merge in NewCluster1, NewCluster2 and
''' MergeLevel. It then passes those merge lists to BuildDendrogram, which turns them into
''' per-object labels for each cut and drops undersized clusters. Depending on AppUtilities
''' settings, BuildDendrogram writes members, merges and grouped lists, and calls ExportMatrix for a
''' label matrix and a parent-child tree. CondensedIndex maps each object pair to its slot in the
''' proximity vector, and the module-level variables carry counters and intermediate values between
''' these steps.
''' </summary>
Module HierarchicalClustering

   ''' <summary> Working variables </summary>
   Dim dFoundPos, dMinDist As Double
   ''' <summary>
   ''' Module-level working variables shared by every method here. They keep their values between
   ''' calls, so loop counters such as iVariable1 are reused by RunAgglomeration, BuildDendrogram
   ''' and ExportMatrix in turn. Each method finishes its loops before calling the next method that
   ''' uses them, so no shared counter is changed under a running loop.
   ''' </summary>
   Dim iRowLimit, iDeleted, iVariable1, iLowID, iTrace, iStep, iVariableMin As Integer
   Dim dPairIndex As Double
   Dim iLinkage As Integer
   ''' <summary>
   ''' Indexes returned by CondensedIndex are held as Double and turned back into Integer with CInt
   ''' at each array access.
   ''' </summary>
   Dim dScanIndex, dIndexLowK, dIndexHighK As Double
   Dim iVariable2, iHighID, iNearest, iPartner, iClusterCount, iValidClusters As Integer
   ''' <summary>
   ''' dOrderPos is the next free slot of ProcVector while the cut order is being built.
   ''' </summary>
   Dim dOrderPos, dTotColPairs As Double
   Dim iLevel As Integer
   Dim sSegmentA, sSegmentB, sItem, sRawItem As String
   Dim dRowID, dMinSize As Double
   Dim sList As String
   Dim iClustersLeft, iRowCount As Integer
   ''' <summary>
   ''' dCode comes from AppUtilities.StateCodes(3) and dNextCode is one more; both are spliced into
   ''' command text as strings.
   ''' </summary>
   Dim dNextCode, dCode As Double
   Dim sName As String
   Dim iFound, iChanged As Integer
   Dim dTotalSize, dPairDist As Double
   Dim iFirstFound As Integer
   Dim dSecondFound As Double
   Dim iVariable3 As Integer
   ''' <summary>
   ''' dSepPos and dCutLength drive the splitting of list strings into items. dExcess first holds a
   ''' row surplus and is then overwritten with a value read from a table.
   ''' </summary>
   Dim dThreshold, dSepPos, dCutLength, dExcess As Double

   ''' <summary> Cluster analysis </summary>
   Public Sub Cluster(ByRef NumRows As Integer, ByRef iNumClusterVar As Integer, ByRef iChoice As Short,
      ByRef aCollevel As Double())

      Dim dTempMatrix(NumRows, iNumClusterVar) As Double

      ''' <summary> Proximity level of each merge </summary>
      Dim MergeLevel(NumRows) As Double

      ''' <summary> Number of original objects in each cluster </summary>
      Dim ClusterSize(NumRows) As Double

      Dim FinalClusterProc(iChoice) As Short

      ''' <summary> First cluster of each merge </summary>
      Dim NewCluster1(NumRows) As Short

      ''' <summary> Second cluster of each merge </summary>
      Dim NewCluster2(NumRows) As Short

      ''' <summary> Cluster of each object at each level </summary>
      Dim ClusterMatrix(NumRows, iChoice) As Short

      ''' <summary> Order of the final clusters </summary>
      Dim ProcVector(iChoice) As Short

      Dim ClusterTally(iChoice) As Short
      Dim ClusterLabels(iChoice) As Short

      ''' <summary> Nearest cluster of each cluster </summary>
      Dim NearestPartner(NumRows) As Double

      ''' <summary> Level of proximity to the nearest cluster </summary>
      Dim NearestClusterLevel(NumRows) As Double

      ''' <summary> Flag if columns still being clustered </summary>
      Dim ColumnActive(NumRows) As Boolean

      ''' <summary> Total possible number of proximity pairs </summary>
      dTotColPairs = NumRows * (NumRows - 1) / 2

      ' The linkage code is fixed at 1, so from here RunAgglomeration always uses its first update
      ' formula (Ward's method). Codes 2 to 7 are reached only by calling RunAgglomeration
      ' directly.
      iLinkage = 1

      ' aCollevel is the condensed proximity vector, with slots 1 to NumRows*(NumRows-1)/2 reached
      ' through CondensedIndex; with 4 objects that is 6 slots. RunAgglomeration overwrites
      ' entries as clusters merge, so afterwards the caller's vector no longer holds the original
      ' proximities.
      RunAgglomeration(NumRows, iLinkage, NewCluster1, NewCluster2, MergeLevel, ClusterSize, NearestPartner,
                       NearestClusterLevel, ColumnActive, aCollevel)

      ' The requested number of clusters becomes NumProc, the finest cut that BuildDendrogram
      ' labels.
      iClusterCount = iChoice
      ' iChoice is passed ByRef as iFinalClusters. When BuildDendrogram drops undersized clusters,
      ' the reduced count flows back through Cluster's own ByRef parameter to its caller.
      BuildDendrogram(NumRows, NewCluster1, NewCluster2, MergeLevel, iClusterCount, ClusterMatrix, ProcVector, iChoice)

   End Sub

   ''' <summary> Joins the closest clusters until one is left </summary>
   Public Sub RunAgglomeration(ByRef iNumAttr As Integer,
                               ByRef iChoice As Integer,
                               ByRef NewCluster1() As Short,
                               ByRef NewCluster2() As Short,
                               ByRef MergeLevel() As Double,
                               ByRef ClusterSize() As Double,
                               ByRef NearestPartner() As Double,
                               ByRef NearestClusterLevel() As Double,
                               ByRef bColumnActive() As Boolean,
                               ByRef ProxVector() As Double)

      ''' <summary> Huge starting value for minimum distance </summary>
      Dim dLargeDist As Double = 1.0E+20

      ''' <summary> Activate all columns </summary>
      For iVariable1 = 1 To iNumAttr
         ' Every object starts as its own cluster of size 1. A cluster is known by the lowest
         ' object index among its members, because each merge keeps the lower id.
         ClusterSize(iVariable1) = 1.0
         bColumnActive(iVariable1) = True
      Next

      ' n objects need n - 1 merges; the main loop counts iClustersLeft down to 1.
      iClustersLeft = iNumAttr

      ''' <summary> Find closest cluster to each variable </summary>
      For iVariable1 = 1 To iNumAttr - 1
         ' Each object i looks only at partners j > i, so NearestPartner points to a higher index
         ' and object n has no entry. This pair order matches CondensedIndex, which expects i < j.
         dMinDist = dLargeDist
         For iVariable2 = iVariable1 + 1 To iNumAttr
            ' CondensedIndex returns an Object holding a Double. Example: with 4 objects, the pair
            ' (2, 3) maps to 3 + 4 - 3 = 4.
            dScanIndex = CDbl(CondensedIndex(iNumAttr, iVariable1, iVariable2))
            ' The strict less-than keeps the lowest-index partner when distances tie.
            If ProxVector(CInt(dScanIndex)) < dMinDist Then
               dMinDist = ProxVector(CInt(dScanIndex))
               iPartner = iVariable2
            End If
         Next
         NearestPartner(iVariable1) = iPartner
         NearestClusterLevel(iVariable1) = dMinDist
      Next

      Do
         ''' <summary> Scan columns for smallest pair </summary>
         dMinDist = dLargeDist
         ' The smallest stored nearest level among active columns picks the pair to merge, with
         ' ties going to the lower column. Only columns 1 to n - 1 are scanned, since column n
         ' never has a higher partner.
         For iVariable1 = 1 To iNumAttr - 1
            If bColumnActive(iVariable1) Then
               If NearestClusterLevel(iVariable1) < dMinDist Then
                  dMinDist = NearestClusterLevel(iVariable1)
                  iVariableMin = iVariable1
                  iPartner = CInt(NearestPartner(iVariable1))
               End If
            End If
         Next

         iClustersLeft = iClustersLeft - 1
         ' The pair is put in order so that iLowID < iHighID. The merged cluster keeps iLowID and
         ' iHighID is retired, which preserves the smallest-member id rule.
         If iVariableMin < iPartner Then
            iLowID = iVariableMin
         Else
            iLowID = iPartner
         End If
         If iVariableMin > iPartner Then
            iHighID = iVariableMin
         Else
            iHighID = iPartner
         End If

         ''' <summary> Save results of this pass </summary>
         NewCluster1(iNumAttr - iClustersLeft) = CShort(iLowID)
         ' The merge number n - iClustersLeft runs from 1 for the first merge to n - 1 for the
         ' last. With 5 objects, the first pass stores at index 1 after iClustersLeft drops from 5
         ' to 4.
         NewCluster2(iNumAttr - iClustersLeft) = CShort(iHighID)
         MergeLevel(iNumAttr - iClustersLeft) = dMinDist
         ' Deactivating iHighID before the update loop keeps it out of the k loop, so its entries
         ' in the vector are never read again.
         bColumnActive(iHighID) = False

         ''' <summary> Update distances of the merged cluster </summary>
         dMinDist = dLargeDist
         ' Lance–Williams update: for every other active cluster k, the slot for (iLowID, k) is
         ' replaced by the distance from the merged cluster to k. It is computed from d(low,k),
         ' d(high,k), d(low,high) and the pre-merge sizes. The (iHighID, k) slots are left
         ' untouched.
         For iVariable3 = 1 To iNumAttr
            If bColumnActive(iVariable3) Then
               If iVariable3 <> iLowID Then
                  ' dTotalSize is used only by the Ward formula of case 1.
                  dTotalSize = ClusterSize(iLowID) + ClusterSize(iHighID) + ClusterSize(iVariable3)
                  ' Both indexes are built with the smaller id first, as CondensedIndex expects.
                  If iLowID < iVariable3 Then
                     dIndexLowK = CDbl(CondensedIndex(iNumAttr, iLowID, iVariable3))
                  Else
                     dIndexLowK = CDbl(CondensedIndex(iNumAttr, iVariable3, iLowID))
                  End If
                  If iHighID < iVariable3 Then
                     dIndexHighK = CDbl(CondensedIndex(iNumAttr, iHighID, iVariable3))
                  Else
                     dIndexHighK = CDbl(CondensedIndex(iNumAttr, iVariable3, iHighID))
                  End If
                  ' d(low, high) is read on each pass but never overwritten here, because k is
                  ' never iLowID or iHighID.
                  dPairIndex = CDbl(CondensedIndex(iNumAttr, iLowID, iHighID))
                  dPairDist = ProxVector(CInt(dPairIndex))

                  ''' <summary> Switch to decide cases </summary>
                  If iChoice = 1 Then
                     ' Case 1 is Ward's update ((nl+nk)dlk + (nh+nk)dhk - nk dlh)/(nl+nh+nk). With
                     ' all sizes 1, dlk = 2, dhk = 4 and dlh = 1, it gives (2*2 + 2*4 - 1)/3 =
                     ' 11/3, about 3.67.
                     ProxVector(CInt(dIndexLowK)) = (ClusterSize(iLowID) + ClusterSize(iVariable3)) * ProxVector(CInt(dIndexLowK)) +
                        (ClusterSize(iHighID) + ClusterSize(iVariable3)) * ProxVector(CInt(dIndexHighK)) - ClusterSize(iVariable3) * dPairDist
                     ' These two statements must stay in this order: the first builds the weighted
                     ' sum in place, and the second divides it by the combined size.
                     ProxVector(CInt(dIndexLowK)) = ProxVector(CInt(dIndexLowK)) / dTotalSize
                  End If
                  ' Case 2 keeps the smaller of the two distances (single linkage); for 2 and 4
                  ' the result is 2.
                  If iChoice = 2 Then
                     If ProxVector(CInt(dIndexHighK)) < ProxVector(CInt(dIndexLowK)) Then
                        ProxVector(CInt(dIndexLowK)) = ProxVector(CInt(dIndexHighK))
                     End If
                  End If
                  ' Case 3 keeps the larger distance (complete linkage), giving 4 for the same
                  ' numbers.
                  If iChoice = 3 Then
                     If ProxVector(CInt(dIndexHighK)) > ProxVector(CInt(dIndexLowK)) Then
                        ProxVector(CInt(dIndexLowK)) = ProxVector(CInt(dIndexHighK))
                     End If
                  End If
                  ' Case 4 weights each distance by cluster size (group average). Sizes 1 and 1
                  ' give (2 + 4)/2 = 3, and sizes 3 and 1 give (6 + 4)/4 = 2.5.
                  If iChoice = 4 Then
                     ProxVector(CInt(dIndexLowK)) = (ClusterSize(iLowID) * ProxVector(CInt(dIndexLowK)) +
                        ClusterSize(iHighID) * ProxVector(CInt(dIndexHighK))) / (ClusterSize(iLowID) + ClusterSize(iHighID))
                  End If
                  ' Case 5 gives both sides equal weight whatever their sizes (weighted average),
                  ' so 2 and 4 give 3.
                  If iChoice = 5 Then
                     ProxVector(CInt(dIndexLowK)) = 0.5 * ProxVector(CInt(dIndexLowK)) + 0.5 * ProxVector(CInt(dIndexHighK))
                  End If
                  ' Case 6 is the median update: 0.5*2 + 0.5*4 - 0.25*1 = 2.75.
                  If iChoice = 6 Then
                     ProxVector(CInt(dIndexLowK)) = 0.5 * ProxVector(CInt(dIndexLowK)) + 0.5 * ProxVector(CInt(dIndexHighK)) - 0.25 * dPairDist
                  End If
                  ' Case 7 is the centroid update: with sizes 1 and 1 it gives (2 + 4 - 1*1*1/2)/2
                  ' = 2.75. Cases 6 and 7 can produce a distance below d(low,high), so merge
                  ' levels need not rise. A code outside 1 to 7 leaves d(low,k) unchanged.
                  If iChoice = 7 Then
                     ProxVector(CInt(dIndexLowK)) = (ClusterSize(iLowID) * ProxVector(CInt(dIndexLowK)) +
                        ClusterSize(iHighID) * ProxVector(CInt(dIndexHighK)) -
                        ClusterSize(iLowID) * ClusterSize(iHighID) * dPairDist / (ClusterSize(iLowID) + ClusterSize(iHighID))) /
                        (ClusterSize(iLowID) + ClusterSize(iHighID))
                  End If

                  ' The merged cluster's own nearest partner is sought only among k above iLowID,
                  ' keeping the higher-index rule of NearestPartner.
                  If iLowID <= iVariable3 And ProxVector(CInt(dIndexLowK)) < dMinDist Then
                     dMinDist = ProxVector(CInt(dIndexLowK))
                     iNearest = iVariable3
                  End If
               End If
            End If
         Next

         ' Sizes are combined only after the loop, because every formula above needs the pre-merge
         ' sizes of both clusters.
         ClusterSize(iLowID) = ClusterSize(iLowID) + ClusterSize(iHighID)
         ' The new nearest level and partner replace the merged cluster's entries. The old entries
         ' of iHighID are ignored from now on because it is inactive.
         NearestClusterLevel(iLowID) = dMinDist
         NearestPartner(iLowID) = iNearest

         ''' <summary> Find new closest distances from revised smaller set of columns </summary>
         For iVariable1 = 1 To iNumAttr - 1
            If bColumnActive(iVariable1) Then
               ' An active column whose nearest partner was either merged cluster has a stale
               ' entry: its distance to iLowID may have changed, and iHighID no longer exists.
               ' Such a column is rescanned over the active higher columns, while columns pointing
               ' elsewhere keep their entries.
               If NearestPartner(iVariable1) = iLowID Or NearestPartner(iVariable1) = iHighID Then
                  dMinDist = dLargeDist
                  For iVariable2 = iVariable1 + 1 To iNumAttr
                     dScanIndex = CDbl(CondensedIndex(iNumAttr, iVariable1, iVariable2))
                     ' iVariable1 <> iVariable2 always holds, since iVariable2 starts above
                     ' iVariable1; the active test is what skips retired clusters.
                     If bColumnActive(iVariable2) And iVariable1 <> iVariable2 And ProxVector(CInt(dScanIndex)) < dMinDist Then
                        dMinDist = ProxVector(CInt(dScanIndex))
                        iNearest = iVariable2
                     End If
                  Next
                  NearestPartner(iVariable1) = iNearest
                  NearestClusterLevel(iVariable1) = dMinDist
               End If
            End If
         Next

      Loop While iClustersLeft > 1

   End Sub

   ''' <summary> Cluster assignment and output </summary>
   Public Sub BuildDendrogram(ByRef NumRows As Integer, ByRef NewCluster1() As Short, ByRef NewCluster2() As Short,
      ByRef MergeLevel() As Double, ByRef NumProc As Integer, ByRef ClusterMatrix(,) As Short,
      ByRef ProcVector() As Short, ByRef iFinalClusters As Short)

      Dim sTable As String
      Dim dtMembers, dtNames, dtMerges, dtItems, dtLevels, dtGroups, dtRenumber, dtLists, dtExcess As DataTable
      Dim drMember, drMerge, drItem As DataRow
      Dim lLastRow As Long

      ' The label block runs only when TimestampBuffer(15) is 2. The output part further down runs
      ' either way, unless this block returns early.
      If AppUtilities.TimestampBuffer(15) = 2 Then
         ''' <summary> Order of the final clusters </summary>
         ProcVector(1) = 1
         ' ProcVector(k) becomes the id of the cluster that splits off when the tree is cut into k
         ' clusters instead of k - 1. The last merge joins cluster 1 with NewCluster2(n-1),
         ' because the cluster holding object 1 carries id 1.
         ProcVector(2) = NewCluster2(NumRows - 1)
         dOrderPos = 3
         ' Walking the merges backward from n - 2 undoes one merge per step. The first id of each
         ' merge is already listed, since a merged cluster keeps its lower id and so exists at the
         ' coarser cut; only the second id is new. The dOrderPos <= NumProc test stops additions
         ' once NumProc slots are filled.
         For iVariable1 = NumRows - 2 To NumRows - NumProc Step -1
            iFound = 0
            For iVariable2 = 1 To CInt(dOrderPos - 1)
               If NewCluster1(iVariable1) = ProcVector(iVariable2) Then
                  iFound = 1
               End If
            Next
            If iFound = 0 Then
               ProcVector(CInt(dOrderPos)) = NewCluster1(iVariable1)
               dOrderPos = dOrderPos + 1
            End If
            iFound = 0
            For iVariable2 = 1 To CInt(dOrderPos - 1)
               If NewCluster2(iVariable1) = ProcVector(iVariable2) Then
                  iFound = 1
               End If
            Next
            If iFound = 0 And dOrderPos <= NumProc Then
               ProcVector(CInt(dOrderPos)) = NewCluster2(iVariable1)
               dOrderPos = dOrderPos + 1
            End If
         Next

         ''' <summary> Cluster of each object at each level </summary>
         For iLevel = NumRows - NumProc To NumRows - 2
            For iVariable1 = 1 To NumRows
               ' An object's cluster after iLevel merges is found by replaying merges 1 to iLevel
               ' and following the object whenever its current id is absorbed as the second
               ' cluster. Example with merges (2,3), (1,4), (1,2): object 3 becomes 2 at merge 1
               ' and then 1 at merge 3.
               iTrace = iVariable1
               For iStep = 1 To iLevel
                  If NewCluster2(iStep) = iTrace Then
                     iTrace = NewCluster1(iStep)
                  End If
               Next
               iClustersLeft = NumRows - iLevel
               ' After iLevel merges, n - iLevel clusters remain, and column (clusters - 1) holds
               ' that cut. Column 1 is the 2-cluster cut (iLevel n - 2) and column NumProc - 1 is
               ' the NumProc-cluster cut; column 0 is never filled.
               ClusterMatrix(iVariable1, iClustersLeft - 1) = CShort(iTrace)
            Next
         Next

         For iVariable1 = 1 To NumRows
            For iVariable2 = 1 To NumProc - 1
               For iVariable3 = 2 To NumProc
                  ' Raw ids are replaced by their position in ProcVector, giving labels 1 to k in
                  ' each column; id 1 keeps label 1 because ProcVector(1) is 1. Exit For stops a
                  ' freshly written label from matching a later entry. For example, with
                  ' ProcVector (1, 5, 2), raw 5 becomes 2 and must not then turn into 3.
                  If ClusterMatrix(iVariable1, iVariable2) = ProcVector(iVariable3) Then
                     ClusterMatrix(iVariable1, iVariable2) = CShort(iVariable3)
                     Exit For
                  End If
               Next
            Next
         Next

         ''' <summary> Drop clusters that are too small </summary>
         iValidClusters = NumProc
         ' Each pass counts the members of each label in the cut with iValidClusters clusters,
         ' which is column iValidClusters - 1. It lowers iValidClusters once for each label below
         ' dMinSize, and passes repeat on the smaller cut until none falls under the minimum.
         ' Example: NumProc 4 with counts 5, 3, 1, 1 and minimum 2 drops to 2 clusters, then
         ' checks the 2-cluster column.
         Do
            ' Dim with bounds inside the loop creates new zeroed arrays on every pass.
            Dim ProcLabels(NumProc) As Short
            Dim ProcCounts(NumProc) As Short
            For iVariable1 = 1 To iValidClusters
               ProcLabels(iVariable1) = CShort(iVariable1)
               ProcCounts(iVariable1) = 0
            Next
            iChanged = 0
            For iVariable1 = 1 To NumRows
               For iVariable2 = 1 To iValidClusters
                  If ProcLabels(iVariable2) = ClusterMatrix(iVariable1, iValidClusters - 1) Then
                     ProcCounts(iVariable2) = CShort(ProcCounts(iVariable2) + 1)
                  End If
               Next
            Next
            ' The minimum cluster size is 2 members, unless AppUtilities.LevelIndex is 3, in which
            ' case single-member clusters are kept.
            If AppUtilities.LevelIndex <> 3 Then
               dMinSize = 2
            Else
               dMinSize = 1
            End If
            ' The For bound is read once, so lowering iValidClusters inside the loop does not
            ' shorten this pass. A count that reaches 1 reads column 0, which holds no labels, so
            ' it falls to 0 and takes the branch that sets code 77.
            For iVariable3 = 1 To iValidClusters
               If ProcCounts(iVariable3) < dMinSize Then
                  iChanged = 1
                  iValidClusters = iValidClusters - 1
               End If
            Next
         Loop Until iChanged = 0

         ' The members table below reads column iFinalClusters - 1, so it holds the labels of the
         ' reduced cut.
         iFinalClusters = CShort(iValidClusters)
         If iValidClusters <> 0 Then
            ' The target table depends on IsStopped and BlueValue, and VB's And evaluates both
            ' sides. In each branch, the same table string goes to RunConditionalUpdate here and
            ' to BulkCopyValue below.
            If AppUtilities.IsStopped And AppUtilities.BlueValue = 0 Then
               sTable = EnvironmentProbe.GetString(-353404836)
               AppUtilities.RunConditionalUpdate(sTable)
               AppUtilities.CommandText = EnvironmentProbe.GetString(-353404816)
               AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            Else
               sTable = EnvironmentProbe.GetString(-354068879)
               AppUtilities.RunConditionalUpdate(sTable)
               AppUtilities.CommandText = EnvironmentProbe.GetString(-353403966)
               AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            End If
            ' Each row holds one object: its index and its label in the final cut.
            dtMembers = New DataTable()
            dtMembers.Columns.Add(EnvironmentProbe.GetString(-354061972))
            dtMembers.Columns.Add(EnvironmentProbe.GetString(-354029601))
            For iVariable1 = 1 To NumRows
               drMember = dtMembers.NewRow()
               drMember(EnvironmentProbe.GetString(-354061972)) = iVariable1
               drMember(EnvironmentProbe.GetString(-354029601)) = ClusterMatrix(iVariable1, iFinalClusters - 1)
               dtMembers.Rows.Add(drMember)
            Next
            If AppUtilities.IsStopped And AppUtilities.BlueValue = 0 Then
               AppUtilities.BulkCopyValue(dtMembers, EnvironmentProbe.GetString(-353404836))
            Else
               AppUtilities.BulkCopyValue(dtMembers, EnvironmentProbe.GetString(-354068879))
            End If
         Else
            ' With no clusters left, error code 77 is set and the method returns at once, also
            ' skipping the merge and list output below.
            AppUtilities.LastErrorCode = 77
            sTable = EnvironmentProbe.GetString(-354068879)
            AppUtilities.RunConditionalUpdate(sTable)
            Exit Sub
         End If
      End If

      ' This part runs whenever IsExporting is false, whether or not the label block ran.
      If Not AppUtilities.IsExporting Then
         sTable = EnvironmentProbe.GetString(-354068959)
         AppUtilities.RunConditionalUpdate(sTable)
         If AppUtilities.Labels(1) <> EnvironmentProbe.GetString(-354064321) Then
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353404009)
         Else
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353404035)
         End If
         ' Names come from the first column of the returned rows in order: object i takes row i -
         ' 1, so the query must return at least NumRows rows in object order.
         dtNames = AppUtilities.FillDataTable(AppUtilities.CommandText)

         ''' <summary> Names of the objects and members of each merge </summary>
         Dim sNames(NumRows) As String
         Dim sMembers(NumRows) As String
         Dim MemberCount(NumRows) As Short
         For iVariable1 = 1 To NumRows
            sNames(iVariable1) = CStr(dtNames.Rows(iVariable1 - 1)(0))
         Next
         For iVariable1 = 1 To NumRows
            ' Each merge starts as the names of its two ids joined by the separator string, with
            ' two members.
            sMembers(iVariable1) = sNames(NewCluster1(iVariable1)) & EnvironmentProbe.GetString(-353955344) & sNames(NewCluster2(iVariable1))
            MemberCount(iVariable1) = 2
         Next
         For iVariable1 = 2 To NumRows
            iFirstFound = 0
            sSegmentA = String.Empty
            sSegmentB = String.Empty
            ' For merge m, the latest earlier merge whose first id carries the same name as m's
            ' first id is the one that last built that cluster, and its full member list replaces
            ' the starting pair.
            For iVariable2 = iVariable1 - 1 To 1 Step -1
               If sNames(NewCluster1(iVariable2)) = sNames(NewCluster1(iVariable1)) Then
                  sMembers(iVariable1) = sMembers(iVariable2)
                  MemberCount(iVariable1) = MemberCount(iVariable2)
                  iFirstFound = 1
                  Exit For
               End If
            Next
            dSecondFound = 0
            ' The same backward search for m's second id appends that cluster's member list. If
            ' only this search succeeds, m's first name is put in front instead. Example with
            ' names A to E and merges (2,3), (1,4), (1,2): merge 3 takes A and D from merge 2 and
            ' appends B and C from merge 1, giving four members.
            For iVariable2 = iVariable1 - 1 To 1 Step -1
               If sNames(NewCluster1(iVariable2)) = sNames(NewCluster2(iVariable1)) Then
                  If iFirstFound = 1 Then
                     sMembers(iVariable1) = sMembers(iVariable1) & EnvironmentProbe.GetString(-353955344) & sMembers(iVariable2)
                     MemberCount(iVariable1) = MemberCount(iVariable1) + MemberCount(iVariable2)
                  Else
                     sMembers(iVariable1) = sNames(NewCluster1(iVariable1)) & EnvironmentProbe.GetString(-353955344) & sMembers(iVariable2)
                     MemberCount(iVariable1) = CShort(MemberCount(iVariable2) + 1)
                  End If
                  dSecondFound = 1
                  Exit For
               End If
            Next
            ' When the first cluster had earlier members but the second is a single object, that
            ' object's name is appended and the count rises by one.
            If iFirstFound = 1 And dSecondFound = 0 Then
               sMembers(iVariable1) = sMembers(iVariable1) & EnvironmentProbe.GetString(-353955344) & sNames(NewCluster2(iVariable1))
               MemberCount(iVariable1) = CShort(MemberCount(iVariable1) + 1)
            End If
         Next

         sTable = EnvironmentProbe.GetString(-354068959)
         AppUtilities.RunConditionalUpdate(sTable)
         AppUtilities.CommandText = EnvironmentProbe.GetString(-353404177)
         AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
         dtMerges = New DataTable()
         ' The table has six columns: merge number, the two names, merge level, member count and
         ' member list. There is one row for each merge 1 to n - 1.
         dtMerges.Columns.Add(EnvironmentProbe.GetString(-353404295))
         dtMerges.Columns.Add(EnvironmentProbe.GetString(-353404408))
         dtMerges.Columns.Add(EnvironmentProbe.GetString(-353404387))
         dtMerges.Columns.Add(EnvironmentProbe.GetString(-353404372))
         dtMerges.Columns.Add(EnvironmentProbe.GetString(-353404366))
         dtMerges.Columns.Add(EnvironmentProbe.GetString(-353403451))
         For iVariable1 = 1 To NumRows - 1
            drMerge = dtMerges.NewRow()
            drMerge(EnvironmentProbe.GetString(-353404295)) = iVariable1
            drMerge(EnvironmentProbe.GetString(-353404408)) = sNames(NewCluster1(iVariable1))
            drMerge(EnvironmentProbe.GetString(-353404387)) = sNames(NewCluster2(iVariable1))
            ' Writes the level of this merge. Levels 0.2, 0.5, 0.9 are written as 0.2, 0.5, 0.9.
            drMerge(EnvironmentProbe.GetString(-353404372)) = MergeLevel(iVariable1)
            drMerge(EnvironmentProbe.GetString(-353404366)) = MemberCount(iVariable1)
            drMerge(EnvironmentProbe.GetString(-353403451)) = sMembers(iVariable1)
            dtMerges.Rows.Add(drMerge)
         Next
         AppUtilities.BulkCopyValue(dtMerges, EnvironmentProbe.GetString(-354068959))

         ' When Labels(62) matches, the cut order and label matrix are rebuilt for ExportMatrix.
         ' Because the trace rewrites every column from raw ids before relabelling, the labels
         ' come out the same even if the top block already ran. This step uses NumProc, not the
         ' reduced iFinalClusters.
         If AppUtilities.Labels(62) = EnvironmentProbe.GetString(-353905293) Then
            ProcVector(1) = 1
            ProcVector(2) = NewCluster2(NumRows - 1)
            dOrderPos = 3
            For iVariable1 = NumRows - 2 To NumRows - NumProc Step -1
               iFound = 0
               For iVariable2 = 1 To CInt(dOrderPos - 1)
                  If NewCluster1(iVariable1) = ProcVector(iVariable2) Then
                     iFound = 1
                  End If
               Next
               If iFound = 0 Then
                  ProcVector(CInt(dOrderPos)) = NewCluster1(iVariable1)
                  dOrderPos = dOrderPos + 1
               End If
               iFound = 0
               For iVariable2 = 1 To CInt(dOrderPos - 1)
                  If NewCluster2(iVariable1) = ProcVector(iVariable2) Then
                     iFound = 1
                  End If
               Next
               If iFound = 0 And dOrderPos <= NumProc Then
                  ProcVector(CInt(dOrderPos)) = NewCluster2(iVariable1)
                  dOrderPos = dOrderPos + 1
               End If
            Next
            For iLevel = NumRows - NumProc To NumRows - 2
               For iVariable1 = 1 To NumRows
                  iTrace = iVariable1
                  For iStep = 1 To iLevel
                     If NewCluster2(iStep) = iTrace Then
                        iTrace = NewCluster1(iStep)
                     End If
                  Next
                  iClustersLeft = NumRows - iLevel
                  ClusterMatrix(iVariable1, iClustersLeft - 1) = CShort(iTrace)
               Next
            Next
            For iVariable1 = 1 To NumRows
               For iVariable2 = 1 To NumProc - 1
                  For iVariable3 = 2 To NumProc
                     If ClusterMatrix(iVariable1, iVariable2) = ProcVector(iVariable3) Then
                        ClusterMatrix(iVariable1, iVariable2) = CShort(iVariable3)
                        Exit For
                     End If
                  Next
               Next
            Next
            ' ExportMatrix reads ClusterMatrix columns 1 to NumProc - 1.
            ExportMatrix(NumRows, NumProc, ClusterMatrix)
         End If

         ' This block builds list-based output through a chain of AppUtilities commands, with
         ' dCode and dNextCode spliced into the command text.
         If AppUtilities.TimestampBuffer(15) = 1 Then
            sTable = EnvironmentProbe.GetString(-353403445)
            AppUtilities.RunConditionalUpdate(sTable)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353403432)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            dCode = AppUtilities.StateCodes(3)
            dNextCode = dCode + 1
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353403553) & CStr(dNextCode) & EnvironmentProbe.GetString(-354076082)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353403587)
            dtLevels = AppUtilities.FillDataTable(AppUtilities.CommandText)
            iRowCount = dtLevels.Rows.Count
            dThreshold = 0
            ' The threshold is column 0 of the first row whose column 1 is at least dCode while
            ' the next row's column 1 is at least dNextCode. If no row qualifies, 0 is used; the
            ' last row is read only as a next row.
            For iVariable1 = 0 To iRowCount - 2
               If dtLevels.Rows(iVariable1)(1) >= dCode And dtLevels.Rows(iVariable1 + 1)(1) >= dNextCode Then
                  dThreshold = CDbl(dtLevels.Rows(iVariable1)(0))
                  Exit For
               End If
            Next
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353403736) & CStr(dThreshold) & EnvironmentProbe.GetString(-354076082)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353403898) & CStr(dNextCode) & EnvironmentProbe.GetString(-353403000)
            dtGroups = AppUtilities.FillDataTable(AppUtilities.CommandText)
            iRowCount = dtGroups.Rows.Count
            iRowLimit = iRowCount
            iDeleted = 1
            ' Each row v, taken from last to first, is compared with every earlier row: iRowLimit
            ' drops by one per v, so the inner loop reads rows v - 1 down to 0. When an earlier
            ' row's column 2 text occurs inside row v's, a command built from that row's column 0
            ' runs and iDeleted is incremented.
            For iVariable2 = iRowCount - 1 To 0 Step -1
               iRowLimit = iRowLimit - 1
               For iVariable1 = iRowLimit To 1 Step -1
                  dFoundPos = InStr(1, CStr(dtGroups.Rows(iVariable2)(2)), CStr(dtGroups.Rows(iVariable1 - 1)(2)))
                  If dFoundPos > 0 Then
                     dRowID = CDbl(dtGroups.Rows(iVariable1 - 1)(0))
                     AppUtilities.CommandText = EnvironmentProbe.GetString(-353402957) & CStr(dRowID) & EnvironmentProbe.GetString(-354076082)
                     AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
                     iDeleted = iDeleted + 1
                  End If
               Next
            Next
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353403553) & CStr(dCode) & EnvironmentProbe.GetString(-354076082)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353403107)
            AppUtilities.FileSizeBytes = 0
            ' FileSizeBytes is reset to 0 before CountRows and then compared with iFinalClusters.
            ' For example, 7 against 5 gives a dExcess of 2, which is spliced into the next
            ' command.
            AppUtilities.CountRows(AppUtilities.CommandText, AppUtilities.FileSizeBytes)
            If AppUtilities.FileSizeBytes > iFinalClusters Then
               dExcess = AppUtilities.FileSizeBytes - iFinalClusters
               sTable = EnvironmentProbe.GetString(-353403224)
               AppUtilities.RunConditionalUpdate(sTable)
               AppUtilities.CommandText = EnvironmentProbe.GetString(-353403201)
               AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
               AppUtilities.CommandText = EnvironmentProbe.GetString(-354098434) & CStr(dExcess) & EnvironmentProbe.GetString(-353410622)
               dtExcess = AppUtilities.FillDataTable(AppUtilities.CommandText)
               lLastRow = dtExcess.Rows.Count - 1
               ' dExcess is then replaced by the named column of the last returned row, so at
               ' least one row must come back.
               dExcess = CDbl(dtExcess.Rows(CInt(lLastRow))(EnvironmentProbe.GetString(-353404295)))
               AppUtilities.CommandText = EnvironmentProbe.GetString(-353410574) & CStr(dExcess) & EnvironmentProbe.GetString(-354076082)
               AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
               AppUtilities.CommandText = EnvironmentProbe.GetString(-353410752)
               AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
               sTable = EnvironmentProbe.GetString(-353403224)
               AppUtilities.RunConditionalUpdate(sTable)
            End If
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353410836)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sTable = EnvironmentProbe.GetString(-353403224)
            AppUtilities.RunConditionalUpdate(sTable)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353403201)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353410905)
            dtRenumber = AppUtilities.FillDataTable(AppUtilities.CommandText)
            For iVariable1 = 0 To dtRenumber.Rows.Count - 1
               ' Rows are renumbered 1, 2, 3 in the order returned. Str gives non-negative numbers
               ' a leading space, so the stored text starts with a space.
               dtRenumber.Rows(iVariable1)(EnvironmentProbe.GetString(-354115373)) = Str(iVariable1 + 1)
            Next
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353410976)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.BulkCopyValue(dtRenumber, EnvironmentProbe.GetString(-353403224))
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353410949)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sTable = EnvironmentProbe.GetString(-353403224)
            AppUtilities.RunConditionalUpdate(sTable)
            sTable = EnvironmentProbe.GetString(-353410131)
            AppUtilities.RunConditionalUpdate(sTable)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353410234)
            dtLists = AppUtilities.FillDataTable(AppUtilities.CommandText)
            iRowCount = dtLists.Rows.Count
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353410351)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            dtItems = New DataTable()
            dtItems.Columns.Add(EnvironmentProbe.GetString(-354029601))
            dtItems.Columns.Add(EnvironmentProbe.GetString(-354079288))
            ' Each row holds an item count in column 0, a list string in column 1 and a group
            ' value in column 2. The count, not the number of separators, sets how many items are
            ' taken.
            For iVariable1 = 0 To iRowCount - 1
               dCutLength = 1
               sList = CStr(dtLists.Rows(iVariable1)(1))
               For iVariable2 = 0 To dtLists.Rows(iVariable1)(0) - 1
                  dSepPos = 0
                  ' If the separator is found at position p, the item is the first p - 2
                  ' characters, and p + 1 characters are cut from the front before the rest is
                  ' trimmed. With p = 6, the item is 4 characters long and 7 characters are
                  ' removed. When the separator is missing, or p is 2 or less, the whole remaining
                  ' list becomes the item.
                  dSepPos = InStr(1, sList, EnvironmentProbe.GetString(-354084397)) - 2
                  If dSepPos < 1 Then
                     sRawItem = sList
                     sItem = Trim(sRawItem)
                  Else
                     sRawItem = Left(sList, CInt(dSepPos))
                     sItem = Trim(sRawItem)
                  End If
                  drItem = dtItems.NewRow()
                  ' The group value is written as Str text, with the same leading space for
                  ' non-negative numbers.
                  drItem(EnvironmentProbe.GetString(-354029601)) = Str(dtLists.Rows(iVariable1)(2))
                  drItem(EnvironmentProbe.GetString(-354079288)) = sItem
                  dtItems.Rows.Add(drItem)
                  dCutLength = 0
                  dCutLength = dSepPos + 3
                  sList = Trim(Right(sList, CInt(Len(sList) - dCutLength)))
                  sRawItem = String.Empty
                  sItem = String.Empty
               Next
            Next
            AppUtilities.BulkCopyValue(dtItems, EnvironmentProbe.GetString(-353410131))
            sTable = EnvironmentProbe.GetString(-354068879)
            AppUtilities.RunConditionalUpdate(sTable)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353410386)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sTable = EnvironmentProbe.GetString(-353410131)
            AppUtilities.RunConditionalUpdate(sTable)
            sTable = EnvironmentProbe.GetString(-353409561)
            AppUtilities.RunConditionalUpdate(sTable)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353409544)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            AppUtilities.CommandText = EnvironmentProbe.GetString(-353409763)
            AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
            sTable = EnvironmentProbe.GetString(-353403445)
            AppUtilities.RunConditionalUpdate(sTable)
         End If
      End If

   End Sub

   ''' <summary> Position of the pair (i, j) in the triangular proximity vector </summary>
   Public Function CondensedIndex(ByVal n As Integer, ByVal i As Integer, ByVal j As Integer) As Object
      ' For i < j this numbers the pairs row by row. With n = 4, pairs (1,2) to (1,4) give 1 to 3,
      ' (2,3) and (2,4) give 4 and 5, and (3,4) gives 6 = n(n-1)/2. i(i+1) is always even, so the
      ' / division is exact. The result is a Double boxed as Object, and swapped arguments give a
      ' different slot.
      Dim idx As Object = j + (i - 1) * n - i * (i + 1) / 2
      Return idx
   End Function

   ''' <summary> Saves the cluster matrix and the cluster tree </summary>
   Public Sub ExportMatrix(ByRef NumRows As Integer, ByRef NumProc As Integer, ByRef ClusterMatrix(,) As Short)

      Dim dtMatrix As DataTable
      Dim iRow As Integer
      Dim dtPairs, dtTree As DataTable
      Dim sChild(), sParent() As String
      Dim iNext As Integer
      Dim drMatrix As DataRow
      Dim drTree As DataRow
      ' The matrix table gets one row per object; its columns after the first are named from the
      ' cluster counts 2 to NumProc.
      Dim sTable As String = EnvironmentProbe.GetString(-354068187)
      AppUtilities.RunConditionalUpdate(sTable)
      dtMatrix = New DataTable()
      AppUtilities.CommandText = EnvironmentProbe.GetString(-353409845)
      dtMatrix.Columns.Add(EnvironmentProbe.GetString(-354025758))
      For iVariable1 = 2 To NumProc - 1
         ' The command text grows by one piece per cluster count. The piece for NumProc uses a
         ' different ending string, so this loop covers 2 to NumProc - 1 and NumProc is added
         ' after it.
         AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.GetString(-354025688) & Trim(Str(iVariable1)) & EnvironmentProbe.GetString(-354007800)
         dtMatrix.Columns.Add(EnvironmentProbe.GetString(-354025688) & Trim(Str(iVariable1)) & EnvironmentProbe.GetString(-354117844))
      Next
      AppUtilities.CommandText = AppUtilities.CommandText & EnvironmentProbe.GetString(-354025688) & Trim(Str(NumProc)) & EnvironmentProbe.GetString(-354007770)
      AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
      dtMatrix.Columns.Add(EnvironmentProbe.GetString(-354025688) & Trim(Str(NumProc)) & EnvironmentProbe.GetString(-354117844))
      For iVariable1 = 1 To NumRows
         drMatrix = dtMatrix.NewRow()
         drMatrix(EnvironmentProbe.GetString(-354025758)) = iVariable1
         For iVariable2 = 1 To NumProc - 1
            ' ClusterMatrix column c holds the cut with c + 1 clusters, so it fills the column
            ' named c + 1; column 1 fills the 2-cluster column. Values are stored as Str text with
            ' a leading space.
            drMatrix(EnvironmentProbe.GetString(-354025688) & Trim(Str(iVariable2 + 1)) & EnvironmentProbe.GetString(-354117844)) = Str(ClusterMatrix(iVariable1, iVariable2))
         Next
         dtMatrix.Rows.Add(drMatrix)
      Next
      AppUtilities.BulkCopyValue(dtMatrix, EnvironmentProbe.GetString(-354068187))

      ''' <summary> Links of the cluster tree </summary>
      ReDim sChild(NumProc)
      ReDim sParent(NumProc)
      ' Entries 0 to 2 are fixed links, and links from adjacent cuts start at index 3. The arrays
      ' hold NumProc + 1 entries, leaving room for NumProc - 2 links, one for each pair of counts
      ' from (2, 3) to (NumProc - 1, NumProc).
      sParent(0) = EnvironmentProbe.GetString(-353939602)
      sChild(0) = EnvironmentProbe.GetString(-353939599)
      sParent(1) = EnvironmentProbe.GetString(-353939708)
      sParent(2) = EnvironmentProbe.GetString(-353939702)
      sChild(1) = EnvironmentProbe.GetString(-353939602)
      sChild(2) = EnvironmentProbe.GetString(-353939602)
      iNext = 3
      dtPairs = New DataTable()
      ' Compares adjacent cluster counts from (2, 3) up to (NumProc - 1, NumProc). Only pairs
      ' whose two labels differ become links.
      For iVariable1 = 2 To NumProc - 1
         AppUtilities.CommandText = EnvironmentProbe.GetString(-353939688) & Trim(Str(iVariable1)) & EnvironmentProbe.GetString(-353939671) &
            Trim(Str(iVariable1 + 1)) & EnvironmentProbe.GetString(-353409793) & Trim(Str(iVariable1)) &
            EnvironmentProbe.GetString(-353939671) & Trim(Str(iVariable1 + 1)) & EnvironmentProbe.GetString(-354117844)
         dtPairs = AppUtilities.FillDataTable(AppUtilities.CommandText)
         For iRow = 0 To dtPairs.Rows.Count - 1
            If dtPairs.Rows(iRow)(0) <> dtPairs.Rows(iRow)(1) Then
               ' Column 0 of the result row becomes the child and column 1 the parent, each
               ' prefixed with the same string.
               sChild(iNext) = EnvironmentProbe.GetString(-354032569) & Trim(CStr(dtPairs.Rows(iRow)(0)))
               sParent(iNext) = EnvironmentProbe.GetString(-354032569) & Trim(CStr(dtPairs.Rows(iRow)(1)))
               iNext = iNext + 1
            End If
         Next
      Next
      dtTree = New DataTable()
      sTable = EnvironmentProbe.GetString(-354068176)
      AppUtilities.RunConditionalUpdate(sTable)
      AppUtilities.CommandText = EnvironmentProbe.GetString(-353939738)
      AppUtilities.ExecuteNonQuery(AppUtilities.CommandText)
      dtTree.Columns.Add(EnvironmentProbe.GetString(-353939785))
      dtTree.Columns.Add(EnvironmentProbe.GetString(-353939781))
      ' All NumProc + 1 slots are written in index order, with the fixed links first.
      For iVariable1 = 0 To NumProc
         drTree = dtTree.NewRow()
         drTree(EnvironmentProbe.GetString(-353939785)) = sParent(iVariable1)
         drTree(EnvironmentProbe.GetString(-353939781)) = sChild(iVariable1)
         dtTree.Rows.Add(drTree)
      Next
      AppUtilities.BulkCopyValue(dtTree, EnvironmentProbe.GetString(-354068176))

   End Sub

End Module

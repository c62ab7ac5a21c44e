Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI


Partial Friend NotInheritable Class ChartForm3
    Inherits Form

#Region "Variables"
#End Region

#Region "Function to change style of the bars-buttons-text"
    ''' <summary>
    ''' Rebuilds the toolbar gallery for the current AppUtilities.LevelIndex and, in stage 5, for
    ''' AppUtilities.IsPaused. It then gives each shown item its tooltip.
    ''' </summary>
    Private Sub PopulateGallery()

        AppUtilities.LevelIndex = AppUtilities.LevelIndex
        If Not _galleryLoaded Then

            ' Every item any stage may show is taken out first, so items shared between stages are
            ' never added twice and items from the previous stage do not linger. Each new item
            ' must be listed here as well as in its stage list.
            GetGalleryPanel.Items.Remove(GalleryItemOne)
            GetGalleryPanel.Items.Remove(GalleryItemTwo)
            GetGalleryPanel.Items.Remove(GalleryItemThree)
            GetGalleryPanel.Items.Remove(GalleryItemFour)
            GetGalleryPanel.Items.Remove(GalleryItemFive)
            GetGalleryPanel.Items.Remove(GalleryItemSix)
            GetGalleryPanel.Items.Remove(GetGalleryItem03)
            GetGalleryPanel.Items.Remove(GetGalleryItem04)
            GetGalleryPanel.Items.Remove(GetGalleryItem05)
            GetGalleryPanel.Items.Remove(GetGalleryItem06)
            GetGalleryPanel.Items.Remove(GetGalleryItem07)
            GetGalleryPanel.Items.Remove(GetGalleryItem08)
            GetGalleryPanel.Items.Remove(GetGalleryItem09)
            GetGalleryPanel.Items.Remove(GetGalleryItem10)
            GetGalleryPanel.Items.Remove(GetGalleryItem11)
            GetGalleryPanel.Items.Remove(GetGalleryItem12)
            GetGalleryPanel.Items.Remove(GetGalleryItem13)
            GetGalleryPanel.Items.Remove(GetGalleryItem14)
            GetGalleryPanel.Items.Remove(GetGalleryItem15)
            GetGalleryPanel.Items.Remove(GetGalleryItem16)
            GetGalleryPanel.Items.Remove(GetGalleryItem17)
            GetGalleryPanel.Items.Remove(GetGalleryItem18)
            GetGalleryPanel.Items.Remove(GetGalleryItem19)
            GetGalleryPanel.Items.Remove(GetGalleryItem20)
            GetGalleryPanel.Items.Remove(GetGalleryItem21)
            GetGalleryPanel.Items.Remove(GetGalleryItem22)
            GetGalleryPanel.Items.Remove(GetGalleryItem23)
            GetGalleryPanel.Items.Remove(GetGalleryItem24)
            GetGalleryPanel.Items.Remove(GetGalleryItem25)
            GetGalleryPanel.Items.Remove(GetGalleryItem26)
            GetGalleryPanel.Items.Remove(GetGalleryItem27)
            GetGalleryPanel.Items.Remove(GetGalleryItem28)
            GetGalleryPanel.Items.Remove(GetGalleryItem29)
            GetGalleryPanel.Items.Remove(GetGalleryItem30)
            GetGalleryPanel.Items.Remove(GetGalleryItem31)
            GetGalleryPanel.Items.Remove(GetGalleryItem32)
            GetGalleryPanel.Items.Remove(GetGalleryItem33)
            GetGalleryPanel.Items.Remove(GetGalleryItem34)
            GetGalleryPanel.Items.Remove(GetGalleryItem35)
            GetGalleryPanel.Items.Remove(GetGalleryItem36)
            GetGalleryPanel.Items.Remove(GetGalleryItem37)
            GetGalleryPanel.Items.Remove(GetGalleryItem38)
            GetGalleryPanel.Items.Remove(GetGalleryItem39)
            GetGalleryPanel.Items.Remove(GetGalleryItem40)
            GetGalleryPanel.Items.Remove(GetGalleryItem41)
            GetGalleryPanel.Items.Remove(GetGalleryItem42)
            GetGalleryPanel.Items.Remove(GetGalleryItem43)
            GetGalleryPanel.Items.Remove(GetGalleryItem44)
            GetGalleryPanel.Items.Remove(GetGalleryItem45)
            GetGalleryPanel.Items.Remove(GetGalleryItem46)
            GetGalleryPanel.Items.Remove(GetGalleryItem47)
            GetGalleryPanel.Items.Remove(GetGalleryItem48)
            GetGalleryPanel.Items.Remove(GetGalleryItem49)

            ' The order in each array is the order shown on the toolbar. A LevelIndex outside 1 to
            ' 5 leaves the gallery without any of the items removed above, and sets no tooltips.
            If AppUtilities.LevelIndex = 1 Then
                GetGalleryPanel.Items.AddRange(New NGalleryItem() {
                GetGalleryItem48,
                GalleryItemSix,
                GetGalleryItem06,
                GetGalleryItem26,
                GetGalleryItem45,
                GetGalleryItem43,
                GalleryItemFive,
                GetGalleryItem18,
                GetGalleryItem38,
                GetGalleryItem23,
                GetGalleryItem22})
            ElseIf AppUtilities.LevelIndex = 2 Then
                GetGalleryPanel.Items.AddRange(New NGalleryItem() {
                GetGalleryItem10,
                GetGalleryItem06,
                GetGalleryItem42,
                GetGalleryItem09,
                GetGalleryItem38,
                GetGalleryItem25,
                GetGalleryItem22,
                GetGalleryItem18,
                GetGalleryItem07,
                GetGalleryItem32})
            ElseIf AppUtilities.LevelIndex = 3 Then
                GetGalleryPanel.Items.AddRange(New NGalleryItem() {
                GetGalleryItem30,
                GetGalleryItem48,
                GetGalleryItem06,
                GetGalleryItem29,
                GetGalleryItem45,
                GalleryItemFive,
                GetGalleryItem16,
                GetGalleryItem18,
                GetGalleryItem31,
                GetGalleryItem37,
                GetGalleryItem28,
                GetGalleryItem21})
            ElseIf AppUtilities.LevelIndex = 4 Then
                GetGalleryPanel.Items.AddRange(New NGalleryItem() {
                GetGalleryItem23,
                GalleryItemThree,
                GetGalleryItem46,
                GetGalleryItem49,
                GetGalleryItem21,
                GetGalleryItem07,
                GetGalleryItem26,
                GetGalleryItem18,
                GetGalleryItem08,
                GetGalleryItem22,
                GetGalleryItem20,
                GetGalleryItem06})
            ElseIf AppUtilities.LevelIndex = 5 Then
                ' IsPaused only matters in stage 5, where it picks between two different command
                ' sets.
                If AppUtilities.IsPaused = True Then
                    GetGalleryPanel.Items.AddRange(New NGalleryItem() {
               GetGalleryItem13,
               GetGalleryItem31,
               GetGalleryItem18,
               GetGalleryItem15,
               GetGalleryItem09,
               GetGalleryItem44,
               GetGalleryItem23,
               GetGalleryItem39,
               GetGalleryItem29,
               GetGalleryItem06})
                Else
                    GetGalleryPanel.Items.AddRange(New NGalleryItem() {
               GetGalleryItem06,
               GetGalleryItem36,
               GetGalleryItem38,
               GetGalleryItem45,
               GetGalleryItem47,
               GetGalleryItem31,
               GetGalleryItem23,
               GetGalleryItem08,
               GetGalleryItem18,
               GetGalleryItem34,
               GetGalleryItem40,
               GetGalleryItem19,
               GetGalleryItem39})
                End If
            End If


            ' Tooltips are set per stage because one item carries different text in different
            ' stages. GetGalleryItem06, for example, gets a different text id in every stage. Each
            ' branch must set a tooltip for every item it adds, or that item keeps the text from
            ' the last stage that used it.
            If AppUtilities.LevelIndex = 1 Then
                ' DirectCast throws InvalidCastException if an item's Label is not an
                ' NMouseInputElement, so every label used here must be one.
                DirectCast(GalleryItemSix.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896960)
                DirectCast(GetGalleryItem06.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896897)
                DirectCast(GetGalleryItem26.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895947)
                DirectCast(GetGalleryItem45.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896033)
                DirectCast(GetGalleryItem43.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896085)
                DirectCast(GalleryItemFive.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896156)
                DirectCast(GetGalleryItem18.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896232)
                DirectCast(GetGalleryItem38.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896291)
                ' GetGalleryItem23 reuses the same text id as GetGalleryItem18 in this stage.
                DirectCast(GetGalleryItem23.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896232)
                DirectCast(GetGalleryItem22.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896361)
                DirectCast(GetGalleryItem48.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896330)
            ElseIf AppUtilities.LevelIndex = 2 Then
                DirectCast(GetGalleryItem10.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896416)
                DirectCast(GetGalleryItem06.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895465)
                DirectCast(GetGalleryItem42.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895542)
                DirectCast(GetGalleryItem09.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895611)
                DirectCast(GetGalleryItem38.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895557)
                DirectCast(GetGalleryItem25.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895738)
                DirectCast(GetGalleryItem22.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895704)
                ' In stage 2, GetGalleryItem22, 18, 07 and 32 all share one text id.
                ' GetGalleryItem18 uses a different id here than in stages 1, 3, 4 and 5.
                DirectCast(GetGalleryItem18.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895704)
                DirectCast(GetGalleryItem07.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895704)
                DirectCast(GetGalleryItem32.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895704)
            ElseIf AppUtilities.LevelIndex = 3 Then
                DirectCast(GetGalleryItem30.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895790)
                DirectCast(GetGalleryItem06.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895750)
                DirectCast(GetGalleryItem29.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895930)
                DirectCast(GetGalleryItem45.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895888)
                ' GalleryItemFive gets the same text id as in stage 1.
                DirectCast(GalleryItemFive.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896156)
                DirectCast(GetGalleryItem16.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895035)
                DirectCast(GetGalleryItem18.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896232)
                DirectCast(GetGalleryItem31.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895010)
                DirectCast(GetGalleryItem37.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895091)
                DirectCast(GetGalleryItem28.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895052)
                DirectCast(GetGalleryItem21.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895122)
                DirectCast(GetGalleryItem48.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895191)
            ElseIf AppUtilities.LevelIndex = 4 Then
                DirectCast(GetGalleryItem21.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895270)
                DirectCast(GetGalleryItem23.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895326)
                DirectCast(GalleryItemThree.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895423)
                DirectCast(GetGalleryItem07.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895371)
                DirectCast(GetGalleryItem26.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353894434)
                DirectCast(GetGalleryItem08.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353894510)
                DirectCast(GetGalleryItem18.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896232)
                DirectCast(GetGalleryItem22.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353894582)
                DirectCast(GetGalleryItem20.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353894556)
                DirectCast(GetGalleryItem06.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353894640)
                DirectCast(GetGalleryItem46.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353894715)
                DirectCast(GetGalleryItem49.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353894689)
            ElseIf AppUtilities.LevelIndex = 5 Then
                ' Each branch sets tooltips for exactly the items its matching list added: ten
                ' when paused, thirteen otherwise.
                If AppUtilities.IsPaused = True Then
                    DirectCast(GetGalleryItem13.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353894669)
                    DirectCast(GetGalleryItem31.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353894734)
                    DirectCast(GetGalleryItem18.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896232)
                    DirectCast(GetGalleryItem15.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353894832)
                    DirectCast(GetGalleryItem09.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353894895)
                    DirectCast(GetGalleryItem44.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353894849)
                    DirectCast(GetGalleryItem23.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353902099)
                    DirectCast(GetGalleryItem39.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353902199)
                    ' GetGalleryItem29 reuses its stage 3 text id.
                    DirectCast(GetGalleryItem29.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353895930)
                    DirectCast(GetGalleryItem06.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353902158)
                Else
                    DirectCast(GetGalleryItem06.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353902158)
                    ' GetGalleryItem36 uses the text id that GetGalleryItem09 has in the paused
                    ' set.
                    DirectCast(GetGalleryItem36.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353894895)
                    DirectCast(GetGalleryItem38.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353902227)
                    DirectCast(GetGalleryItem45.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353902300)
                    DirectCast(GetGalleryItem31.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353894734)
                    DirectCast(GetGalleryItem23.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353902099)
                    DirectCast(GetGalleryItem08.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353902358)
                    DirectCast(GetGalleryItem18.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353896232)
                    DirectCast(GetGalleryItem34.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353902451)
                    DirectCast(GetGalleryItem40.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353902409)
                    DirectCast(GetGalleryItem19.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353902521)
                    DirectCast(GetGalleryItem39.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-353902199)
                    DirectCast(GetGalleryItem47.Label, NMouseInputElement).TooltipText = EnvironmentProbe.GetText(-354064971)
                End If
            End If
        End If

    End Sub
#End Region

#Region "Editing bottom"

    ''' <summary>
    ''' Swaps PreviewPicture between two images, flipping _imageShown to match, then passes the
    ''' change on.
    ''' </summary>
    Private Sub ToggleImage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewPicture.Click

        ' The flag, not the current image, decides which picture comes next. Setting
        ' PreviewPicture.Image elsewhere does not update it.
        If _imageShown = True Then
            PreviewPicture.Image = Resources2.ResourceBitmap14
            _imageShown = False
        Else
            PreviewPicture.Image = Resources2.ResourceBitmap24
            _imageShown = True
        End If
        ' The form is laid out again after each swap, as ChartForm2 and ChartForm4 do after
        ' the same toggle.
        AdjustLayout(Me, New System.EventArgs)
    End Sub

#End Region

End Class

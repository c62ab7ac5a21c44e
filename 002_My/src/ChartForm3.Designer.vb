Partial Friend NotInheritable Class ChartForm3

    Inherits System.Windows.Forms.Form

    Friend WithEvents LayoutPanel As TableLayoutPanel
    Friend WithEvents ResultsGrid As DataGridView
    Public WithEvents SearchButton As Button
    Public WithEvents ClearButton As Button
    Public WithEvents FilterGroup As GroupBox
    Public WithEvents OptionsGroup As GroupBox
    Public WithEvents FormatBox As ComboBox
    Public WithEvents SearchBox As TextBox
    Friend WithEvents HintToolTip As ToolTip
    Friend WithEvents DetailPanel As Panel
    Public WithEvents SortBox As ComboBox
    Friend WithEvents RowMenu As ContextMenuStrip
    Friend WithEvents CopyMenuItem As ToolStripMenuItem
    Friend WithEvents PasteMenuItem As ToolStripMenuItem
    Friend WithEvents HeaderMenu As ContextMenuStrip
    Friend WithEvents ShowMenuItem As ToolStripMenuItem
    Friend WithEvents RowEditMenuItem As ToolStripMenuItem
    Friend WithEvents ImportMenuItem As ToolStripMenuItem
    Friend WithEvents PrintMenuItem As ToolStripMenuItem
    Friend WithEvents RowOpenMenuItem As ToolStripMenuItem
    Friend WithEvents HelpMenuItem As ToolStripMenuItem
    Friend WithEvents SaveDialog As SaveFileDialog
    Public WithEvents SaveButton As Button
    Public WithEvents CancelButton2 As Button
    Friend WithEvents LogoPicture2 As PictureBox
    Public WithEvents StatusLabel As Label
    Public WithEvents TitleLabel As Label
    Public WithEvents NextButton2 As Button
    Public WithEvents PreviousButton As Button
    Friend WithEvents ToolbarPanel As Panel
    Public WithEvents SortGroup As GroupBox
    Public WithEvents ZoomBox As ComboBox
    Public WithEvents PageSizeBox As ComboBox
    Public WithEvents ColumnBox As ComboBox
    Public WithEvents CountLabel As Label
    Public WithEvents PageLabel As Label
    Public WithEvents TotalLabel As Label
    Public WithEvents LegendGroup As GroupBox
    Public WithEvents LanguageBox As ComboBox
    Public WithEvents ApplyButton2 As Button
    Public WithEvents ActionGroup As GroupBox
    Public WithEvents ThemeBox As ComboBox
    Friend WithEvents StatusPanel As Panel
    Public WithEvents HelpButton As Button
    Public WithEvents DragButton As Button
    Friend WithEvents FooterPanel As Panel
    Friend WithEvents MarginPanel As Panel
    Friend WithEvents HeaderPanel As Panel
    Public WithEvents ApplyButton As Button
    Public WithEvents LastPageButton As Button
    Public WithEvents ResetButton As Button
    Public WithEvents RefreshButton2 As Button
    Friend WithEvents StatusPanel2 As Panel
    Public WithEvents ZoomInButton As Button
    Public WithEvents DeleteButton As Button
    Public WithEvents ButtonGroup As GroupBox
    Public WithEvents FontBox As ComboBox
    Public WithEvents EditButton As Button
    Public WithEvents InsertButton As Button
    Friend WithEvents ImageGallery As Nevron.UI.WinForm.Controls.NGalleryPanel
    Friend WithEvents GalleryItemSix As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem03 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem04 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem05 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem06 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem07 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem08 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents GalleryItem09 As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents SelectMenuItem As ToolStripMenuItem
    Friend WithEvents SaveMenuItem As ToolStripMenuItem
    Friend WithEvents GridMenu As ContextMenuStrip
    Friend WithEvents MenuItem01 As ToolStripMenuItem
    Friend WithEvents SaveTextMenuItem As ToolStripMenuItem
    Friend WithEvents EditPanel As Panel
    Public WithEvents NavigateButton As Button
    Public WithEvents ConfirmButton As Button
    Public WithEvents LanguageGroup As GroupBox
    Public WithEvents ResultsViewButton As Button
    Public WithEvents StartupButton As Button
    Public WithEvents LBL_TAB06_NAME As Label
    Public WithEvents DetailsLabel As Label
    Public WithEvents KeywordsLabel As Label

    Friend Function GetGalleryPanel() As Nevron.UI.WinForm.Controls.NGalleryPanel
        Return ImageGallery
    End Function

    Friend Function GetGalleryItem03() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem03
    End Function

    Friend Function GetGalleryItem04() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem04
    End Function

    Friend Function GetGalleryItem05() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem05
    End Function

    Friend Function GetGalleryItem06() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem06
    End Function

    Friend Function GetGalleryItem07() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem07
    End Function

    Friend Function GetGalleryItem08() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem08
    End Function

    Friend Function GetGalleryItem09() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem09
    End Function

    Friend Function GetGalleryItem10() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem10
    End Function

    Friend Function GetGalleryItem11() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem11
    End Function

    Friend Function GetGalleryItem12() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem12
    End Function

    Friend Function GetGalleryItem13() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem13
    End Function

    Friend Function GetGalleryItem14() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem14
    End Function

    Friend Function GetGalleryItem15() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem15
    End Function

    Friend Function GetGalleryItem16() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem16
    End Function

    Friend Function GetGalleryItem17() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem17
    End Function

    Friend Function GetGalleryItem18() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem18
    End Function

    Friend Function GetGalleryItem19() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem19
    End Function

    Friend Function GetGalleryItem20() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem20
    End Function

    Friend Function GetGalleryItem21() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem21
    End Function

    Friend Function GetGalleryItem22() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem22
    End Function

    Friend Function GetGalleryItem23() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem23
    End Function

    Friend Function GetGalleryItem24() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem24
    End Function

    Friend Function GetGalleryItem25() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem25
    End Function

    Friend Function GetGalleryItem26() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem26
    End Function

    Friend Function GetGalleryItem27() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem27
    End Function

    Friend Function GetGalleryItem28() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem28
    End Function

    Friend Function GetGalleryItem29() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem29
    End Function

    Friend Function GetGalleryItem30() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem30
    End Function

    Friend Function GetGalleryItem31() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem31
    End Function

    Friend Function GetGalleryItem32() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem32
    End Function

    Friend Function GetGalleryItem33() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem33
    End Function

    Friend Function GetGalleryItem34() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem34
    End Function

    Friend Function GetGalleryItem35() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem35
    End Function

    Friend Function GetGalleryItem36() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem36
    End Function

    Friend Function GetGalleryItem37() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem37
    End Function

    Friend Function GetGalleryItem38() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem38
    End Function

    Friend Function GetGalleryItem39() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem39
    End Function

    Friend Function GetGalleryItem40() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem40
    End Function

    Friend Function GetGalleryItem41() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem41
    End Function

    Friend Function GetGalleryItem42() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem42
    End Function

    Friend Function GetGalleryItem43() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem43
    End Function

    Friend Function GetGalleryItem44() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem44
    End Function

    Friend Function GetGalleryItem45() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem45
    End Function

    Friend Function GetGalleryItem46() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem46
    End Function

    Friend Function GetGalleryItem47() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem47
    End Function

    Friend Function GetGalleryItem48() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem48
    End Function

    Friend Function GetGalleryItem49() As Nevron.UI.WinForm.Controls.NGalleryItem
        Return GalleryItem49
    End Function

End Class

Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

#Region "Codice generato da Progettazione Windows Form "
    Friend WithEvents HeaderPanel As Panel
    Friend WithEvents BodyPanel As Panel
    Friend WithEvents FooterPanel As Panel
    Friend WithEvents OptionsGroup As GroupBox
    Public WithEvents VersionLabel As Label
    Public WithEvents TitleLabel As Label
    Public WithEvents SubtitleLabel As Label
    Public WithEvents CaptionLabel As Label
    Public WithEvents HintLabel As Label
    Public WithEvents IconPicture As PictureBox
    Public WithEvents StatusLabel As Label
    Public WithEvents LogoPicture As PictureBox
    Friend WithEvents MainContextMenu As ContextMenuStrip
    Friend WithEvents OpenMenuItem As ToolStripMenuItem
    Friend WithEvents SaveMenuItem As ToolStripMenuItem
    Public WithEvents PrimaryButton2 As Button
    Public WithEvents Button9 As Button
    Friend WithEvents GalleryContextMenu As ContextMenuStrip
    Friend WithEvents PasteMenuItem As ToolStripMenuItem
    Friend WithEvents CutMenuItem As ToolStripMenuItem
    Friend WithEvents CopyMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents GridViewRadio As RadioButton
    Friend WithEvents ListViewRadio As RadioButton
    Friend WithEvents MainToolStrip As ToolStrip
    Friend WithEvents BoldButton As ToolStripButton
    Friend WithEvents InsertSplitButton As ToolStripSplitButton
    Friend WithEvents AlignMenuItem As ToolStripMenuItem
    Friend WithEvents StyleMenuItem As ToolStripMenuItem
    Protected WithEvents SearchTextBox As ToolStripTextBox
    Friend WithEvents RefreshButton As ToolStripButton
    Private WithEvents NavigateButton As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents ContentPanel As Panel
    Friend WithEvents StyleGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents SizeGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents ColorGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents RecentGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents DefaultGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents FontGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents SpacingGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Private WithEvents GalleryPanel As Nevron.UI.WinForm.Controls.NGalleryPanel
    Friend WithEvents LayoutGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents ShadingGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents AlignGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents BorderGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents PreviewGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents FooterLabel As Label
    Friend WithEvents PreviewPicture As PictureBox
    Friend WithEvents EffectGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents ThemeGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents ExportMenuItem As ToolStripMenuItem
    Friend WithEvents TemplateGalleryItem As Nevron.UI.WinForm.Controls.NGalleryItem

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            'This calls the base CreateParams property to 
            'retrieve the values passed in.
            Dim res As CreateParams
            Dim baseParams As CreateParams = MyBase.CreateParams
            With baseParams
                .ExStyle = .ExStyle Or &H2000000
            End With
            res = baseParams

            Return res

        End Get
    End Property
#End Region

End Class

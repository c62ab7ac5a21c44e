Partial Friend NotInheritable Class ChartForm2
    Inherits System.Windows.Forms.Form

#Region "Codice generato da Progettazione Windows Form "
    Friend WithEvents _panelLeft As Panel
    Friend WithEvents _panelRight As Panel
    Friend WithEvents _panelBottom As Panel
    Friend WithEvents _groupBoxSummary As GroupBox
    Public WithEvents _labelX As Label
    Public WithEvents _labelY As Label
    Public WithEvents _labelStatus As Label
    Public WithEvents _labelValue As Label
    Public WithEvents _labelCaption As Label
    Public WithEvents _pictureLogo As PictureBox
    Public WithEvents _labelInfo As Label
    Public WithEvents _pictureChart As PictureBox
    Friend WithEvents _contextMenuGrid As ContextMenuStrip
    Friend WithEvents _menuItemCopy As ToolStripMenuItem
    Friend WithEvents _menuItemPaste As ToolStripMenuItem
    Public WithEvents PrimaryButton2 As Button
    Public WithEvents _buttonInsert As Button
    Friend WithEvents _contextMenuChart As ContextMenuStrip
    Friend WithEvents _menuItemExportPng As ToolStripMenuItem
    Friend WithEvents _menuItemExportPdf As ToolStripMenuItem
    Friend WithEvents _menuItemZoom As ToolStripMenuItem
    Friend WithEvents _menuItemRotate As ToolStripMenuItem
    Friend WithEvents _radioButtonVertical As RadioButton
    Friend WithEvents _radioButtonHorizontal As RadioButton
    Friend WithEvents _toolStripMain As ToolStrip
    Friend WithEvents _toolStripButtonOpen As ToolStripButton
    Friend WithEvents _toolStripSplitButtonExport As ToolStripSplitButton
    Friend WithEvents _menuItemFile As ToolStripMenuItem
    Friend WithEvents _menuItemEdit As ToolStripMenuItem
    Protected WithEvents _toolStripTextSearch As ToolStripTextBox
    Friend WithEvents _toolStripButtonRefresh As ToolStripButton
    Private WithEvents _nevronButtonStyle As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents _panelGallery As Panel
    Friend WithEvents _galleryItemOne As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItemTwo As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItemThree As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItemFour As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItemFive As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItemSix As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItemSeven As Nevron.UI.WinForm.Controls.NGalleryItem
    Private WithEvents _galleryPanel As Nevron.UI.WinForm.Controls.NGalleryPanel
    Friend WithEvents _galleryItemEight As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItemNine As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItemTen As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItemEleven As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItemTwelve As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _labelGallery As Label
    Friend WithEvents _pictureGallery As PictureBox
    Friend WithEvents _galleryItemThirteen As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _galleryItemFourteen As Nevron.UI.WinForm.Controls.NGalleryItem
    Friend WithEvents _menuItemTools As ToolStripMenuItem
    Friend WithEvents _galleryItemFifteen As Nevron.UI.WinForm.Controls.NGalleryItem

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

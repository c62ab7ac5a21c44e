Imports Gigasoft.ProEssentials
Imports Nevron.UI.WinForm.Controls

Partial Friend NotInheritable Class ChartForm3
    Inherits Form

    ''' <summary>
    ''' Holds the form's controls as fields. Declaring them WithEvents lets methods in the other
    ''' parts of the class attach to their events through Handles clauses, and assigning a different
    ''' control to a field moves those handlers to it. Marking a field Public reaches no further
    ''' than Friend here, because the class itself is Friend. The grid and the primary chart take
    ''' turns in one area of the form: the grid loader hides the chart, and the document-check
    ''' handler hides the grid once the chart is visible.
    ''' </summary>
    Public WithEvents SecondaryButton As Button
    Public WithEvents OptionsGroup2 As GroupBox
    Public WithEvents MeasureComboBox As ComboBox
    Friend WithEvents ContextMenu As ContextMenuStrip
    Friend WithEvents FileMenuItem As ToolStripMenuItem
    Friend WithEvents ViewMenuItem As ToolStripMenuItem
    Public WithEvents ResetButton2 As Button
    Public WithEvents ExportButton As Button
    Public WithEvents PrintButton As Button
    Friend WithEvents HelpBrowser As WebBrowser
    ''' <summary>
    ''' LoadGrid2 fills this grid with one row per code, holding the concept and its sentence lines.
    ''' Before it binds the new table, it sets DataSource to Nothing.
    ''' </summary>
    Friend WithEvents DataGrid As DataGridView
    Public WithEvents RefreshButton As Button
    Public WithEvents LayoutGroup As GroupBox
    Public WithEvents ThemeComboBox As ComboBox
    Friend WithEvents MainToolStrip As ToolStrip
    Friend WithEvents OpenToolButton As ToolStripButton
    Friend WithEvents SplitToolButton As ToolStripSplitButton
    Friend WithEvents EditMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Unlike the other controls, only this class's own code can reach this one, because the class
    ''' cannot be inherited.
    ''' </summary>
    Protected WithEvents SearchTextBox As ToolStripTextBox
    Friend WithEvents SaveToolButton As ToolStripButton
    Public WithEvents CloseButton As Button
    Friend WithEvents ContentPanel As Panel
    Public WithEvents BrowseButton As Button
    Public WithEvents FilterGroup2 As GroupBox
    Public WithEvents FilterComboBox As ComboBox
    Public WithEvents NextButton As Button
    Public WithEvents BackButton As Button
    Public WithEvents SummaryGroup As GroupBox
    Public WithEvents SortComboBox As ComboBox
    Public WithEvents CancelButton As Button
    Public WithEvents DetailsGroup As GroupBox
    Public WithEvents UnitComboBox As ComboBox
    Friend WithEvents ChartPanel As Panel
    Friend WithEvents ChartGroup As GroupBox
    Friend WithEvents MatrixRadio As RadioButton
    Friend WithEvents LogRadio As RadioButton
    Friend WithEvents PercentRadio As RadioButton
    Friend WithEvents StackedRadio As RadioButton
    Public WithEvents LogoPicture As PictureBox
    Friend WithEvents RefreshTimer As Timer
    Friend WithEvents GridRadio As RadioButton
    Friend WithEvents StatusPicture As PictureBox
    Friend WithEvents TitleLabel2 As Label
    Friend WithEvents SubtitleLabel As Label
    ''' <summary>
    ''' The two charts are different ProEssentials types, Pesgo and Pego, so code written for one
    ''' may not apply to the other.
    ''' </summary>
    Friend WithEvents PrimaryChart As Pesgo
    ''' <summary>
    ''' This chart is declared as Pego, so it does not share the Pesgo type used by PrimaryChart.
    ''' </summary>
    Friend WithEvents SecondaryChart As Pego
    Friend WithEvents IconList As ImageList
    Friend WithEvents CaptionLabel As Label
    Friend WithEvents PreviewPicture As PictureBox
    Friend WithEvents GalleryPanel As Panel
    ''' <summary>
    ''' These five gallery items are Nevron NGalleryItem controls, so they come from the imported
    ''' Nevron library and not from Windows Forms.
    ''' </summary>
    Friend WithEvents GalleryItemOne As NGalleryItem
    Friend WithEvents GalleryItemTwo As NGalleryItem
    Friend WithEvents GalleryItemThree As NGalleryItem
    Friend WithEvents GalleryItemFour As NGalleryItem
    Friend WithEvents GalleryItemFive As NGalleryItem

End Class

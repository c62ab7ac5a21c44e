' Stand-in for the Nevron library: namespace Nevron.UI.WinForm.Controls (the user interface
' controls). Each control derives from the Windows Forms control closest to it, so that what
' the program sets (Text, Value, Checked, SelectedIndex, Items, ...) is kept and read back and
' the usual events fire; the extra settings (palettes, borders, fills) are kept as they are set.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports Nevron.GraphicsCore
Imports Nevron.UI

Namespace Nevron.UI.WinForm.Controls

#Region "Settings objects"

    Public Class NBorder

        Private _owner As Control
        Private _baseColor As Color = Color.Empty

        Friend Sub New(ByVal owner As Control)
            _owner = owner
        End Sub

        ''' <summary>The colour of the border; a change shows at once.</summary>
        Public Property BaseColor As Color
            Get
                Return _baseColor
            End Get
            Set(ByVal value As Color)
                _baseColor = value
                _owner.Invalidate()
            End Set
        End Property

        Public Property InteractiveBorder As Boolean
        Public Property Style As BorderStyle3D

    End Class

    Public Class NPalette

        Public Property Border As Color
        Public Property Caption As Color
        Public Property CheckedDark As Color
        Public Property CheckedLight As Color
        Public Property Control As Color
        Public Property ControlBorder As Color
        Public Property ControlDark As Color
        Public Property ControlLight As Color
        Public Property Highlight As Color
        Public Property HighlightDark As Color
        Public Property HighlightLight As Color
        Public Property HighlightText As Color
        Public Property PressedDark As Color
        Public Property PressedLight As Color
        Public Property Scheme As ColorScheme
        Public Property SelectedBorder As Color
        Public Property UseThemes As Boolean = True
        Public Property Window As Color

    End Class

    Public Class NCheckBoxButtonProperties

        Public Property BorderOffset As Integer

    End Class

    Public Class NFillInfo

        Private _owner As Control
        Private _gradient1 As Color = Color.Empty
        Private _gradient2 As Color = Color.Empty

        Friend Sub New(ByVal owner As Control)
            _owner = owner
        End Sub

        Public Property Gradient1 As Color
            Get
                Return _gradient1
            End Get
            Set(ByVal value As Color)
                _gradient1 = value
                _owner.Invalidate()
            End Set
        End Property

        Public Property Gradient2 As Color
            Get
                Return _gradient2
            End Get
            Set(ByVal value As Color)
                _gradient2 = value
                _owner.Invalidate()
            End Set
        End Property

        Public Property GradientAngle As Single
        Public Property SmoothingMode As SmoothingMode

    End Class

    Public Class NStrokeInfo

        Public Property Color As Color = Color.Empty
        Public Property PenWidth As Integer = 1
        Public Property Rounding As Integer

    End Class

#End Region

#Region "Buttons, check boxes, text boxes, group boxes"

    Public Class NButton
        Inherits Button

        Private _border As NBorder

        Public Sub New()
            _border = New NBorder(Me)
        End Sub

        Public ReadOnly Property Border As NBorder
            Get
                Return _border
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not _border.BaseColor.IsEmpty Then
                Using p As New Pen(_border.BaseColor, 2)
                    e.Graphics.DrawRectangle(p, 1, 1, Me.Width - 2, Me.Height - 2)
                End Using
            End If
        End Sub

    End Class

    Public Class NCheckBox
        Inherits CheckBox

        Public ReadOnly Property ButtonProperties As New NCheckBoxButtonProperties()

    End Class

    Public Class NOptionButton
        Inherits RadioButton
    End Class

    Public Class NTextBox
        Inherits TextBox
    End Class

    Public Class NNumericUpDown
        Inherits NumericUpDown
    End Class

    Public Class NGroupBox
        Inherits GroupBox

        Public Property ImageIndex As Integer = -1

    End Class

#End Region

#Region "Combo box"

    Public Class NListBoxItem

        Public Property Text As String = ""

        Public Overrides Function ToString() As String
            Return Me.Text
        End Function

    End Class

    Public Class NComboBoxListProperties

        Public Property CheckBoxDataMember As String = ""
        Public Property DataSource As Object
        Public Property DisplayMember As String = ""

    End Class

    ''' <summary>The items of an NComboBox: any object, shown by its ToString.</summary>
    Public Class NComboBoxItemCollection

        Private _items As ComboBox.ObjectCollection

        Friend Sub New(ByVal items As ComboBox.ObjectCollection)
            _items = items
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As NListBoxItem
            Get
                Return DirectCast(_items(index), NListBoxItem)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Sub Add(ByVal value As Object)
            _items.Add(value)
        End Sub

        Public Sub Remove(ByVal value As Object)
            _items.Remove(value)
        End Sub

        Public Sub Clear()
            _items.Clear()
        End Sub

    End Class

    Public Class NComboBox
        Inherits ComboBox

        Private _items As NComboBoxItemCollection

        Public Sub New()
            _items = New NComboBoxItemCollection(MyBase.Items)
        End Sub

        Public Shadows ReadOnly Property Items As NComboBoxItemCollection
            Get
                Return _items
            End Get
        End Property

        Public ReadOnly Property ListProperties As New NComboBoxListProperties()

        ''' <summary>Fills the list with one item per name of the enum, in the enum's order.</summary>
        Public Sub FillFromEnum(ByVal enumType As Type)
            MyBase.Items.Clear()
            For Each name As String In [Enum].GetNames(enumType)
                Dim item As New NListBoxItem()
                item.Text = name
                MyBase.Items.Add(item)
            Next
        End Sub

    End Class

#End Region

#Region "File look-up"

    ''' <summary>A text box with a browse button: the chosen file's path becomes the Text, then FileSelected is raised.</summary>
    Public Class NFileLookup
        Inherits UserControl

        Private WithEvents _textBox As New TextBox()
        Private WithEvents _browseButton As New Button()

        Public Event FileSelected(ByVal sender As Object, ByVal e As EventArgs)

        Public Property FileFilter As String = ""
        Public Property Title As String = ""

        Public Sub New()
            _browseButton.Text = "..."
            _browseButton.Dock = DockStyle.Right
            _browseButton.Width = 30
            _textBox.Dock = DockStyle.Fill
            Me.Controls.Add(_textBox)
            Me.Controls.Add(_browseButton)
        End Sub

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return _textBox.Text
            End Get
            Set(ByVal value As String)
                _textBox.Text = value
            End Set
        End Property

        Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _textBox.TextChanged
            Me.OnTextChanged(e)
        End Sub

        Private Sub TextBox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _textBox.Click
            Me.OnClick(e)
        End Sub

        Private Sub BrowseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _browseButton.Click
            Using dialog As New OpenFileDialog()
                dialog.Title = Me.Title
                If Me.FileFilter <> "" Then
                    If Me.FileFilter.Contains("|") Then
                        dialog.Filter = Me.FileFilter
                    Else
                        dialog.Filter = Me.FileFilter & "|" & Me.FileFilter
                    End If
                End If
                If dialog.ShowDialog(Me.FindForm()) = DialogResult.OK Then
                    Me.Text = dialog.FileName
                    RaiseEvent FileSelected(Me, EventArgs.Empty)
                End If
            End Using
        End Sub

    End Class

#End Region

#Region "Progress bar, track bar, scroll bar"

    Public Class NProgressBarProperties

        Private _owner As ProgressBar

        Friend Sub New(ByVal owner As ProgressBar)
            _owner = owner
        End Sub

        Public Property Segments As Boolean
        Public Property ShowText As Boolean
        Public Property Text As String = ""

        ''' <summary>The bar's value, held within its minimum and maximum.</summary>
        Public Property Value As Integer
            Get
                Return _owner.Value
            End Get
            Set(ByVal value As Integer)
                _owner.Value = Math.Max(_owner.Minimum, Math.Min(_owner.Maximum, value))
            End Set
        End Property

    End Class

    Public Class NProgressBar
        Inherits ProgressBar

        Private _border As NBorder
        Private _properties As NProgressBarProperties

        Public Sub New()
            _border = New NBorder(Me)
            _properties = New NProgressBarProperties(Me)
        End Sub

        Public ReadOnly Property Border As NBorder
            Get
                Return _border
            End Get
        End Property

        Public ReadOnly Property Palette As New NPalette()

        Public Property PaletteInheritance As PaletteInheritance

        Public ReadOnly Property Properties As NProgressBarProperties
            Get
                Return _properties
            End Get
        End Property

    End Class

    Public Class NTrackBarElement

        Private _owner As TrackBar
        Private _tickInfo As NTickInfo

        Friend Sub New(ByVal owner As TrackBar)
            _owner = owner
        End Sub

        Public Property Maximum As Integer
            Get
                Return _owner.Maximum
            End Get
            Set(ByVal value As Integer)
                _owner.Maximum = value
            End Set
        End Property

        ''' <summary>The track bar's value, held within its minimum and maximum.</summary>
        Public Property Value As Integer
            Get
                Return _owner.Value
            End Get
            Set(ByVal value As Integer)
                _owner.Value = Math.Max(_owner.Minimum, Math.Min(_owner.Maximum, value))
            End Set
        End Property

        Public Property TickInfo As NTickInfo
            Get
                Return _tickInfo
            End Get
            Set(ByVal value As NTickInfo)
                _tickInfo = value
                If value IsNot Nothing Then
                    If value.Frequency > 0 Then _owner.TickFrequency = value.Frequency
                    _owner.TickStyle = value.Style
                End If
            End Set
        End Property

    End Class

    Public Class NTrackBar
        Inherits TrackBar

        Private _trackBarElement As NTrackBarElement

        Public Sub New()
            _trackBarElement = New NTrackBarElement(Me)
        End Sub

        Public ReadOnly Property Palette As New NPalette()

        Public ReadOnly Property TrackBarElement As NTrackBarElement
            Get
                Return _trackBarElement
            End Get
        End Property

    End Class

    Public Class ScrollBarEventArgs
        Inherits EventArgs
    End Class

    Public Class NHScrollBar
        Inherits HScrollBar

        Public Shadows Event ValueChanged(ByVal sender As Object, ByVal e As ScrollBarEventArgs)

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent ValueChanged(Me, New ScrollBarEventArgs())
        End Sub

    End Class

#End Region

#Region "Rich text label"

    ''' <summary>A label drawn over a gradient fill with a border line and the image of its Item.</summary>
    Public Class NRichTextLabel
        Inherits Label
        Implements ISupportInitialize

        Private _fillInfo As NFillInfo
        Private _strokeInfo As New NStrokeInfo()
        Private _item As New NImageAndTextItem()

        Public Sub New()
            _fillInfo = New NFillInfo(Me)
        End Sub

        Public ReadOnly Property FillInfo As NFillInfo
            Get
                Return _fillInfo
            End Get
        End Property

        Public ReadOnly Property StrokeInfo As NStrokeInfo
            Get
                Return _strokeInfo
            End Get
        End Property

        Public ReadOnly Property Item As NImageAndTextItem
            Get
                Return _item
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            If _fillInfo.Gradient1.IsEmpty OrElse Me.Width <= 0 OrElse Me.Height <= 0 Then Exit Sub
            Dim endColor As Color = If(_fillInfo.Gradient2.IsEmpty, _fillInfo.Gradient1, _fillInfo.Gradient2)
            Using b As New LinearGradientBrush(Me.ClientRectangle, _fillInfo.Gradient1, endColor, _fillInfo.GradientAngle)
                e.Graphics.FillRectangle(b, Me.ClientRectangle)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim img As Image = _item.GetImage()
            If img IsNot Nothing Then
                Dim size As Size = img.Size
                If _item.ImageSize IsNot Nothing Then size = New Size(CInt(_item.ImageSize.Width), CInt(_item.ImageSize.Height))
                e.Graphics.DrawImage(img, AlignIn(Me.ClientRectangle, size, _item.ImageAlign))
            End If
            MyBase.OnPaint(e)
            If Not _strokeInfo.Color.IsEmpty AndAlso _strokeInfo.PenWidth > 0 Then
                Using p As New Pen(_strokeInfo.Color, _strokeInfo.PenWidth)
                    Dim half As Integer = _strokeInfo.PenWidth \ 2
                    e.Graphics.DrawRectangle(p, half, half, Me.Width - _strokeInfo.PenWidth, Me.Height - _strokeInfo.PenWidth)
                End Using
            End If
        End Sub

        Private Shared Function AlignIn(ByVal bounds As Rectangle, ByVal size As Size, ByVal align As ContentAlignment) As Rectangle
            Dim x As Integer = bounds.Left
            Dim y As Integer = bounds.Top
            Select Case align
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    x = bounds.Left + (bounds.Width - size.Width) \ 2
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    x = bounds.Right - size.Width
            End Select
            Select Case align
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                    y = bounds.Top + (bounds.Height - size.Height) \ 2
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    y = bounds.Bottom - size.Height
            End Select
            Return New Rectangle(x, y, size.Width, size.Height)
        End Function

    End Class

#End Region

#Region "Tab control"

    Public Class NTabItem

        Public Property Hovered As Boolean
        Public Property Selected As Boolean

    End Class

    Public Class NTabPage
        Inherits TabPage
    End Class

    ''' <summary>A tab control whose tabs, once a Renderer is set, are drawn by that renderer.</summary>
    Public Class NTabControl
        Inherits TabControl

        Private _renderer As NTabControlRenderer
        Private _hoveredIndex As Integer = -1

        Public Property Renderer As NTabControlRenderer
            Get
                Return _renderer
            End Get
            Set(ByVal value As NTabControlRenderer)
                _renderer = value
                If value IsNot Nothing Then Me.DrawMode = TabDrawMode.OwnerDrawFixed Else Me.DrawMode = TabDrawMode.Normal
                Me.Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            MyBase.OnDrawItem(e)
            If _renderer Is Nothing OrElse e.Index < 0 OrElse e.Index >= Me.TabPages.Count Then Exit Sub
            _renderer.DrawTab(Me, e.Graphics, Me.TabPages(e.Index), e.Bounds, e.Index = Me.SelectedIndex, e.Index = _hoveredIndex)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim hovered As Integer = -1
            For i As Integer = 0 To Me.TabCount - 1
                If Me.GetTabRect(i).Contains(e.Location) Then hovered = i
            Next
            If hovered <> _hoveredIndex Then
                _hoveredIndex = hovered
                If _renderer IsNot Nothing Then Me.Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            If _hoveredIndex <> -1 Then
                _hoveredIndex = -1
                If _renderer IsNot Nothing Then Me.Invalidate()
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Draws the tabs of an NTabControl: for each tab its background, its border, then its image
    ''' and text. Subclasses override the drawing steps and use the protected brush, pen, tab state
    ''' and tab bounds.
    ''' </summary>
    Public Class NTabControlRenderer

        Protected m_Tab As New NTabItem()
        Protected m_TabBounds As Rectangle
        Protected Brush As New SolidBrush(SystemColors.Control)
        Protected Pen As New Pen(SystemColors.ControlDark)

        ''' <summary>The renderer draws the tabs of whichever NTabControl it is set on as Renderer.</summary>
        Public Sub New(ByVal tabControl As NTabControl)
        End Sub

        Friend Sub DrawTab(ByVal tabControl As NTabControl, ByVal g As Graphics, ByVal page As TabPage, ByVal bounds As Rectangle, ByVal selected As Boolean, ByVal hovered As Boolean)
            m_Tab.Selected = selected
            m_Tab.Hovered = hovered
            m_TabBounds = bounds
            DrawTabBackground(g)
            DrawTabBorder(g)
            Dim textBounds As Rectangle = bounds
            Dim images As ImageList = tabControl.ImageList
            If images IsNot Nothing AndAlso page.ImageIndex >= 0 AndAlso page.ImageIndex < images.Images.Count Then
                Dim img As Image = images.Images(page.ImageIndex)
                g.DrawImage(img, bounds.Left + 3, bounds.Top + (bounds.Height - img.Height) \ 2, img.Width, img.Height)
                textBounds = New Rectangle(bounds.Left + img.Width + 3, bounds.Top, bounds.Width - img.Width - 3, bounds.Height)
            End If
            TextRenderer.DrawText(g, page.Text, tabControl.Font, textBounds, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

        Protected Overridable Sub DrawTabBackground(ByVal g As Graphics)
            Me.Brush.Color = If(m_Tab.Selected, SystemColors.Window, SystemColors.Control)
            g.FillRectangle(Me.Brush, m_TabBounds)
        End Sub

        ''' <summary>The background in the system's default look; by default the same as DrawTabBackground.</summary>
        Protected Overridable Sub DrawTabWinDefBackground(ByVal g As Graphics)
            DrawTabBackground(g)
        End Sub

        Protected Overridable Sub DrawTabBorder(ByVal g As Graphics)
            g.DrawRectangle(Me.Pen, m_TabBounds)
        End Sub

    End Class

#End Region

#Region "Tooltip"

    Public Class NTooltipContent

        Public Property AutoSizeMask As AutoSizeMask
        Public Property Image As Bitmap
        Public Property ImageAlign As ContentAlignment
        Public Property ImageSize As NSize
        Public Property Text As String = ""
        Public Property TextAlign As ContentAlignment
        Public Property TreatAsOneEntity As Boolean

    End Class

    ''' <summary>A tooltip that SetTooltip attaches to a control with the Heading and Content text it has at that moment.</summary>
    Public Class NTooltip
        Inherits Component

        Private _tip As New ToolTip()
        Private _content As New NTooltipContent()
        Private _heading As New NTooltipContent()

        Public ReadOnly Property Content As NTooltipContent
            Get
                Return _content
            End Get
        End Property

        Public ReadOnly Property Heading As NTooltipContent
            Get
                Return _heading
            End Get
        End Property

        Public Property ShowDelay As Integer
            Get
                Return _tip.InitialDelay
            End Get
            Set(ByVal value As Integer)
                _tip.InitialDelay = value
            End Set
        End Property

        Public Property HideDelay As Integer
            Get
                Return _tip.AutoPopDelay
            End Get
            Set(ByVal value As Integer)
                _tip.AutoPopDelay = value
            End Set
        End Property

        Public Sub SetTooltip(ByVal control As Control)
            _tip.ToolTipTitle = _heading.Text
            _tip.SetToolTip(control, _content.Text)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

#End Region

#Region "Gallery"

    Public Class NGalleryItem

        Private _selected As Boolean
        Friend Owner As NGalleryPanel

        Public ReadOnly Property Label As New NImageAndTextItem()

        ''' <summary>The item's position in its gallery, -1 when it is in none.</summary>
        Public ReadOnly Property Index As Integer
            Get
                If Owner Is Nothing Then Return -1
                Return Owner.Items.IndexOf(Me)
            End Get
        End Property

        ''' <summary>Selecting an item in a gallery deselects the others and raises the gallery's ItemSelectionChanged.</summary>
        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(ByVal value As Boolean)
                If value = _selected Then Exit Property
                If value AndAlso Owner IsNot Nothing Then
                    Owner.SelectItem(Me)
                Else
                    _selected = value
                    If Owner IsNot Nothing Then Owner.Invalidate()
                End If
            End Set
        End Property

        Friend Sub SetSelected(ByVal value As Boolean)
            _selected = value
        End Sub

    End Class

    Public Class NGalleryItemSelectionChangedEventArgs
        Inherits EventArgs

        Private _item As NGalleryItem
        Private _change As GalleryItemSelectionChange

        Public Sub New(ByVal item As NGalleryItem, ByVal change As GalleryItemSelectionChange)
            _item = item
            _change = change
        End Sub

        Public ReadOnly Property Item As NGalleryItem
            Get
                Return _item
            End Get
        End Property

        Public ReadOnly Property Change As GalleryItemSelectionChange
            Get
                Return _change
            End Get
        End Property

    End Class

    Public Class NGalleryItemCollection
        Inherits ObjectModel.Collection(Of NGalleryItem)

        Private _owner As NGalleryPanel

        Friend Sub New(ByVal owner As NGalleryPanel)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal items As NGalleryItem())
            For Each item As NGalleryItem In items
                Me.Add(item)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As NGalleryItem)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.LayoutItems()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As NGalleryItem)
            Me(index).Owner = Nothing
            MyBase.SetItem(index, item)
            item.Owner = _owner
            _owner.LayoutItems()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            _owner.LayoutItems()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each item As NGalleryItem In Me
                item.Owner = Nothing
            Next
            MyBase.ClearItems()
            _owner.LayoutItems()
        End Sub

    End Class

    Public Class NGalleryPanelTooltipInfo

        Private _tip As ToolTip

        Friend Sub New(ByVal tip As ToolTip)
            _tip = tip
        End Sub

        Public Property InitialDelay As Integer
            Get
                Return _tip.InitialDelay
            End Get
            Set(ByVal value As Integer)
                _tip.InitialDelay = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A scrolling column of image items, each ItemSize large. A click selects the item under the
    ''' mouse and raises ItemSelectionChanged; the item's TooltipText shows while the mouse is over it.
    ''' </summary>
    Public Class NGalleryPanel
        Inherits Panel
        Implements ISupportInitialize

        Private _items As NGalleryItemCollection
        Private _tip As New ToolTip()
        Private _tooltipInfo As NGalleryPanelTooltipInfo
        Private _itemSize As New NSize(90, 90)
        Private _hovered As NGalleryItem

        Public Event ItemSelectionChanged(ByVal sender As Object, ByVal e As NGalleryItemSelectionChangedEventArgs)

        Public Sub New()
            _items = New NGalleryItemCollection(Me)
            _tooltipInfo = New NGalleryPanelTooltipInfo(_tip)
            Me.DoubleBuffered = True
            Me.AutoScroll = True
        End Sub

        Public ReadOnly Property Items As NGalleryItemCollection
            Get
                Return _items
            End Get
        End Property

        Public Property ItemLayout As GalleryPanelLayout

        Public Property ItemSize As NSize
            Get
                Return _itemSize
            End Get
            Set(ByVal value As NSize)
                _itemSize = value
                LayoutItems()
            End Set
        End Property

        Public ReadOnly Property Palette As New NPalette()

        Public ReadOnly Property TooltipInfo As NGalleryPanelTooltipInfo
            Get
                Return _tooltipInfo
            End Get
        End Property

        Public Property VScrollVisibility As ScrollVisibility

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            LayoutItems()
        End Sub

        Friend Sub LayoutItems()
            Me.AutoScrollMinSize = New Size(0, CInt(_itemSize.Height) * _items.Count)
            Me.Invalidate()
        End Sub

        Friend Sub SelectItem(ByVal item As NGalleryItem)
            For Each other As NGalleryItem In _items
                If other IsNot item Then other.SetSelected(False)
            Next
            item.SetSelected(True)
            Me.Invalidate()
            RaiseEvent ItemSelectionChanged(Me, New NGalleryItemSelectionChangedEventArgs(item, GalleryItemSelectionChange.Selected))
        End Sub

        Private Function ItemBounds(ByVal index As Integer) As Rectangle
            Dim h As Integer = CInt(_itemSize.Height)
            Return New Rectangle(0, Me.AutoScrollPosition.Y + index * h, Me.ClientSize.Width, h)
        End Function

        Private Function ItemAt(ByVal p As Point) As NGalleryItem
            For i As Integer = 0 To _items.Count - 1
                If ItemBounds(i).Contains(p) Then Return _items(i)
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For i As Integer = 0 To _items.Count - 1
                Dim bounds As Rectangle = ItemBounds(i)
                If Not bounds.IntersectsWith(e.ClipRectangle) Then Continue For
                Dim item As NGalleryItem = _items(i)
                If item.Selected Then
                    e.Graphics.FillRectangle(SystemBrushes.Highlight, bounds)
                ElseIf item Is _hovered Then
                    e.Graphics.FillRectangle(SystemBrushes.ControlLight, bounds)
                End If
                Dim img As Image = item.Label.GetImage()
                If img Is Nothing Then Continue For
                Dim pad As NPadding = item.Label.Padding
                Dim w As Single = If(item.Label.ImageSize IsNot Nothing, item.Label.ImageSize.Width, _itemSize.Width) - pad.Left - pad.Right
                Dim h As Single = If(item.Label.ImageSize IsNot Nothing, item.Label.ImageSize.Height, _itemSize.Height) - pad.Top - pad.Bottom
                w = Math.Min(w, bounds.Width - pad.Left - pad.Right)
                h = Math.Min(h, bounds.Height - pad.Top - pad.Bottom)
                If w <= 0 OrElse h <= 0 Then Continue For
                Dim target As New RectangleF(bounds.Left + (bounds.Width - w) / 2, bounds.Top + (bounds.Height - h) / 2, w, h)
                Dim source As Rectangle = item.Label.ImageSourceRect
                If source.Width <= 0 OrElse source.Height <= 0 Then source = New Rectangle(0, 0, img.Width, img.Height)
                e.Graphics.DrawImage(img, target, source, GraphicsUnit.Pixel)
            Next
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim item As NGalleryItem = ItemAt(e.Location)
            If item IsNot _hovered Then
                _hovered = item
                _tip.SetToolTip(Me, If(item Is Nothing, "", item.Label.TooltipText))
                Me.Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            If _hovered IsNot Nothing Then
                _hovered = Nothing
                Me.Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim item As NGalleryItem = ItemAt(e.Location)
            If item IsNot Nothing Then item.Selected = True
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Me.Invalidate()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

#End Region

    Public Enum ColorScheme
        Blue = 0
    End Enum

    Public Enum GalleryItemSelectionChange
        Selected = 0
    End Enum

    Public Enum GalleryPanelLayout
        SingleColumn = 0
    End Enum

    Public Enum PaletteInheritance
        None = 0
    End Enum

End Namespace

' Stands in for DevExpress.XtraBars (bar manager and popup menus, ribbon gallery, navigation tab
' pane). Working replacement on Windows Forms: popup menus are context menu strips, the gallery is
' a list view of large icons, and the tab pane draws a header strip over its pages.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraBars

    ''' <summary>Owns the bar items and raises ItemClick for every item clicked.</summary>
    Public Class BarManager
        Inherits Component

        Public ReadOnly Property Items As New List(Of BarItem)

        Public Event ItemClick(sender As Object, e As ItemClickEventArgs)

        Friend Sub RaiseItemClick(item As BarItem)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(item))
        End Sub

        ''' <summary>Shows menu when control is right-clicked.</summary>
        Public Sub SetPopupContextMenu(control As Control, menu As PopupMenu)
            AddHandler control.MouseUp, Sub(s As Object, e As MouseEventArgs)
                                            If e.Button = MouseButtons.Right Then menu.ShowPopup(Control.MousePosition)
                                        End Sub
        End Sub
    End Class

    Public Class BarItem
        Inherits Component

        Public Property Caption As String = ""
        Public Property Manager As BarManager

        Public Event ItemClick(sender As Object, e As ItemClickEventArgs)

        Friend Sub PerformClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
            If Manager IsNot Nothing Then Manager.RaiseItemClick(Me)
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem

        Public Sub New(manager As BarManager, caption As String)
            Me.Manager = manager
            Me.Caption = caption
            If manager IsNot Nothing Then manager.Items.Add(Me)
        End Sub
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Public ReadOnly Property Item As BarItem

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
    End Class

    ''' <summary>A menu of bar items, shown as a context menu strip.</summary>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _items As New List(Of BarItem)

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Manager As BarManager
        Public Property Name As String = ""

        Public Sub AddItem(item As BarItem)
            _items.Add(item)
        End Sub

        Public Sub ShowPopup(screenPoint As Point)
            Dim menu As New ContextMenuStrip
            For Each item In _items
                Dim clicked As BarItem = item
                menu.Items.Add(item.Caption, Nothing, Sub() clicked.PerformClick())
            Next
            menu.Show(screenPoint)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Gives a form the ribbon look; nothing to do here.</summary>
    Public Class FormAssistant
        Inherits Component
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon.Gallery

    Public Enum ItemCheckMode
        None
        SingleCheck
    End Enum

    Public Enum GalleryScrollMode
        [Default]
        Smooth
    End Enum

End Namespace

Namespace DevExpress.XtraBars.Ribbon

    Public Class ApplicationMenu
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Name As String = ""

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RibbonPageGroup
        Inherits Component

        Public Property CaptionButtonVisible As DefaultBoolean
        Public Property Name As String = ""
        Public Property Text As String = ""
    End Class

    Public Class GalleryDropDown
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Manager As DevExpress.XtraBars.BarManager
        Public Property Name As String = ""

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GalleryItem
        ''' <summary>
        ''' The description argument is dropped in this stub, whereas DevExpress's GalleryItem keeps
        ''' it as the item's Description. Caption and image here are also only readable inside this
        ''' assembly, not public settable properties as in DevExpress.
        ''' </summary>
        Public Sub New(image As Image, caption As String, description As String)
            Me.Image = image
            Me.Caption = caption
        End Sub

        Public Property Tag As Object
        Friend ReadOnly Property Image As Image
        Friend ReadOnly Property Caption As String
    End Class

    ''' <summary>A list that tells its gallery when it changes.</summary>
    Public Class GalleryList(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)

        Friend Changed As Action

        Public Sub AddRange(items As T())
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub

        Private Sub OnChanged()
            If Changed IsNot Nothing Then Changed()
        End Sub
    End Class

    Public Class GalleryItemGroup
        Public Property Caption As String = ""
        Public ReadOnly Property Items As New GalleryList(Of GalleryItem)
    End Class

    Public Class GalleryItemClickEventArgs
        Inherits EventArgs

        Public ReadOnly Property Item As GalleryItem

        Public Sub New(item As GalleryItem)
            Me.Item = item
        End Sub
    End Class

    ''' <summary>The groups of items of a GalleryControl and its display settings.</summary>
    Public Class GalleryControlGallery
        Friend Changed As Action

        Public Sub New()
            Groups.Changed = AddressOf OnGroupsChanged
        End Sub

        Public ReadOnly Property Groups As New GalleryList(Of GalleryItemGroup)
        Public Property AllowMarqueeSelection As Boolean
        Public Property HoverImageSize As Size
        Public Property ImageSize As Size = New Size(32, 32)
        Public Property ItemCheckMode As DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode
        Public Property ScaleImages As DefaultBoolean
        Public Property ScrollMode As DevExpress.XtraBars.Ribbon.Gallery.GalleryScrollMode
        Public Property ShowItemText As Boolean

        Public Event ItemClick(sender As Object, e As GalleryItemClickEventArgs)
        Public Event ItemDoubleClick(sender As Object, e As GalleryItemClickEventArgs)

        Private Sub OnGroupsChanged()
            For Each g In Groups
                g.Items.Changed = AddressOf OnItemsChanged
            Next
            OnItemsChanged()
        End Sub

        Private Sub OnItemsChanged()
            If Changed IsNot Nothing Then Changed()
        End Sub

        Friend Sub RaiseItemClick(item As GalleryItem, doubleClick As Boolean)
            If doubleClick Then
                RaiseEvent ItemDoubleClick(Me, New GalleryItemClickEventArgs(item))
            Else
                RaiseEvent ItemClick(Me, New GalleryItemClickEventArgs(item))
            End If
        End Sub
    End Class

    ''' <summary>Shows the gallery's items as large icons in groups; a click raises the gallery's events.</summary>
    Public Class GalleryControl
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _view As New ListView With {.Dock = DockStyle.Fill, .View = View.LargeIcon, .MultiSelect = False, .HideSelection = False}
        Private ReadOnly _images As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit}

        Public Sub New()
            Gallery.Changed = AddressOf Rebuild
            _view.LargeImageList = _images
            Controls.Add(_view)
            AddHandler _view.MouseClick, Sub(s, e) ItemClicked(e.Location, False)
            AddHandler _view.MouseDoubleClick, Sub(s, e) ItemClicked(e.Location, True)
        End Sub

        Public ReadOnly Property Gallery As New GalleryControlGallery

        Private Sub ItemClicked(location As Point, doubleClick As Boolean)
            Dim hit = _view.GetItemAt(location.X, location.Y)
            If hit IsNot Nothing Then Gallery.RaiseItemClick(CType(hit.Tag, GalleryItem), doubleClick)
        End Sub

        Private Sub Rebuild()
            _view.BeginUpdate()
            _view.Items.Clear()
            _view.Groups.Clear()
            _images.Images.Clear()
            _images.ImageSize = New Size(Math.Min(256, Math.Max(1, Gallery.ImageSize.Width)), Math.Min(256, Math.Max(1, Gallery.ImageSize.Height)))
            For Each g In Gallery.Groups
                Dim lg As New ListViewGroup(g.Caption)
                _view.Groups.Add(lg)
                For Each item In g.Items
                    Dim lvi As New ListViewItem(If(Gallery.ShowItemText, item.Caption, ""), lg) With {.Tag = item}
                    If item.Image IsNot Nothing Then
                        _images.Images.Add(item.Image)
                        lvi.ImageIndex = _images.Images.Count - 1
                    End If
                    _view.Items.Add(lvi)
                Next
            Next
            _view.EndUpdate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The scrolling area of a GalleryControl; the control draws its items itself, so this stays hidden.</summary>
    Public Class GalleryControlClient
        Inherits Control

        Public Sub New()
            Visible = False
        End Sub

        Public Property GalleryControl As GalleryControl
    End Class

End Namespace

Namespace DevExpress.XtraBars.Navigation

    Public Enum ItemShowMode
        [Default]
        Image
        Text
        ImageAndText
    End Enum

    Public Class SelectedPageChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property Page As NavigationPageBase
        Public ReadOnly Property OldPage As NavigationPageBase

        Public Sub New(oldPage As NavigationPageBase, page As NavigationPageBase)
            Me.OldPage = oldPage
            Me.Page = page
        End Sub
    End Class

    ''' <summary>A page of a TabPane; its Caption (or PageText) and Image show in the pane's header.</summary>
    Public Class NavigationPageBase
        Inherits Panel

        Private _caption As String = ""
        Private _pageText As String = ""
        Private _image As Image
        Private _showMode As ItemShowMode

        Public Sub New()
            Dock = DockStyle.Fill
        End Sub

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                HeaderChanged()
            End Set
        End Property

        Public Property PageText As String
            Get
                Return _pageText
            End Get
            Set(value As String)
                _pageText = value
                HeaderChanged()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                HeaderChanged()
            End Set
        End Property

        Public Property ItemShowMode As ItemShowMode
            Get
                Return _showMode
            End Get
            Set(value As ItemShowMode)
                _showMode = value
                HeaderChanged()
            End Set
        End Property

        Friend ReadOnly Property HeaderText As String
            Get
                If _showMode = ItemShowMode.Image Then Return ""
                Return If(_pageText <> "", _pageText, _caption)
            End Get
        End Property

        Friend ReadOnly Property HeaderImage As Image
            Get
                Return If(_showMode = ItemShowMode.Image OrElse _showMode = ItemShowMode.ImageAndText, _image, Nothing)
            End Get
        End Property

        Private Sub HeaderChanged()
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub
    End Class

    Public Class TabNavigationPage
        Inherits NavigationPageBase
    End Class

    Public Class NavigationPageCollection
        Implements IEnumerable(Of NavigationPageBase)

        Private ReadOnly _owner As TabPane
        Friend ReadOnly List As New List(Of NavigationPageBase)

        Friend Sub New(owner As TabPane)
            _owner = owner
        End Sub

        Public Sub Add(page As NavigationPageBase)
            _owner.Controls.Add(page)
        End Sub

        Public Sub AddRange(pages As NavigationPageBase())
            For Each p In pages
                Add(p)
            Next
        End Sub

        Public Sub Clear()
            For Each p In List.ToArray()
                _owner.Controls.Remove(p)
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As NavigationPageBase
            Get
                Return List(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of NavigationPageBase) Implements IEnumerable(Of NavigationPageBase).GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>Pages under a header strip of page buttons; only the selected page is visible.</summary>
    Public Class TabPane
        Inherits Control
        Implements ISupportInitialize

        Private Const HeaderHeight As Integer = 26
        Private _selected As NavigationPageBase

        Public Sub New()
            Pages = New NavigationPageCollection(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        ''' <summary>The area below the header strip, where the pages are docked.</summary>
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Return New Rectangle(0, HeaderHeight, ClientSize.Width, Math.Max(0, ClientSize.Height - HeaderHeight))
            End Get
        End Property

        Public ReadOnly Property Pages As NavigationPageCollection
        Public Property RegularSize As Size

        Public Event SelectedPageChanged(sender As Object, e As SelectedPageChangedEventArgs)

        Public Property SelectedPage As NavigationPageBase
            Get
                Return _selected
            End Get
            Set(value As NavigationPageBase)
                If value Is _selected Then Exit Property
                Dim old = _selected
                _selected = value
                For Each p In Pages.List
                    p.Visible = p Is value
                Next
                Invalidate()
                RaiseEvent SelectedPageChanged(Me, New SelectedPageChangedEventArgs(old, value))
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim page = TryCast(e.Control, NavigationPageBase)
            If page IsNot Nothing AndAlso Not Pages.List.Contains(page) Then
                Pages.List.Add(page)
                page.Visible = page Is _selected
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim page = TryCast(e.Control, NavigationPageBase)
            If page IsNot Nothing AndAlso Pages.List.Remove(page) Then
                If page Is _selected Then SelectedPage = Nothing
                Invalidate()
            End If
        End Sub

        ''' <summary>The header button of each page, left to right.</summary>
        Private Function HeaderBounds() As List(Of Rectangle)
            Dim result As New List(Of Rectangle)
            Dim x As Integer = 0
            For Each p In Pages.List
                Dim w As Integer = TextRenderer.MeasureText(p.HeaderText, Font).Width + 16
                If p.HeaderImage IsNot Nothing Then w += HeaderHeight - 6
                result.Add(New Rectangle(x, 0, w, HeaderHeight - 1))
                x += w
            Next
            Return result
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim bounds = HeaderBounds()
            For i As Integer = 0 To bounds.Count - 1
                Dim p = Pages.List(i)
                Dim r = bounds(i)
                Dim back = If(p Is _selected, SystemColors.Window, SystemColors.Control)
                Using b As New SolidBrush(back)
                    e.Graphics.FillRectangle(b, r)
                End Using
                e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
                Dim textRect = r
                If p.HeaderImage IsNot Nothing Then
                    e.Graphics.DrawImage(p.HeaderImage, New Rectangle(r.X + 4, r.Y + 3, HeaderHeight - 8, HeaderHeight - 8))
                    textRect = New Rectangle(r.X + HeaderHeight - 4, r.Y, r.Width - HeaderHeight + 4, r.Height)
                End If
                TextRenderer.DrawText(e.Graphics, p.HeaderText, Font, textRect, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim bounds = HeaderBounds()
            For i As Integer = 0 To bounds.Count - 1
                If bounds(i).Contains(e.Location) Then SelectedPage = Pages.List(i)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

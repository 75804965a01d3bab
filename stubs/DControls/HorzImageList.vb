' Stands in for DControls.HorzImageList and HorzImageListItem, which can't be had. Working
' replacement: a horizontal strip of pictures with names; clicking one selects it, and while
' something is dragged over the strip it tells the caller which entry the drop would replace.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace DControls

    Public Class HorzImageListItem
        Public Property Name As String = ""
        Public Property Image As Image
    End Class

    Public Class HorzImageList
        Inherits ScrollableControl

        ''' <summary>Raised when the user selects another entry.</summary>
        Public Event OnSelectionChange(sender As Object, e As EventArgs)

        Private ReadOnly _items As New List(Of HorzImageListItem)
        Private _selectedIndex As Integer = -1
        Private _itemWidth As Integer = 100

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            AutoScroll = True
            Size = New Size(400, 67)
        End Sub

        ''' <summary>During a drag: True when the pointer is past the last entry (a drop adds a new one).</summary>
        Public Property DragDropAddingNewItemDrop As Boolean
        ''' <summary>During a drag: the entry under the pointer, which a drop replaces; -1 for none.</summary>
        Public Property DragDropReplaceItem As Integer = -1
        ''' <summary>Text shown while the strip is empty.</summary>
        Public Property EmptyInfoText As String = ""

        Public Property ItemWidth As Integer
            Get
                Return _itemWidth
            End Get
            Set(value As Integer)
                _itemWidth = Math.Max(1, value) : Invalidate()
            End Set
        End Property

        Public ReadOnly Property Items As List(Of HorzImageListItem)
            Get
                Return _items
            End Get
        End Property

        ''' <summary>The selected entry, -1 for none. Setting it from code raises no event.</summary>
        Public Property SelectedIndex As Integer
            Get
                Return _selectedIndex
            End Get
            Set(value As Integer)
                If _selectedIndex <> value Then _selectedIndex = value : Invalidate()
            End Set
        End Property

        Public Sub AddItem(item As HorzImageListItem)
            _items.Add(item)
            Invalidate()
        End Sub

        Public Sub ClearItems()
            _items.Clear()
            _selectedIndex = -1
            Invalidate()
        End Sub

        ''' <summary>Removes the selected entry; the selection moves to the entry now at that place, if any.</summary>
        Public Sub DeleteSelected()
            If _selectedIndex < 0 OrElse _selectedIndex >= _items.Count Then Return
            _items.RemoveAt(_selectedIndex)
            _selectedIndex = Math.Min(_selectedIndex, _items.Count - 1)
            Invalidate()
        End Sub

        Private Function IndexAt(clientX As Integer) As Integer
            Dim x As Integer = clientX - AutoScrollPosition.X
            If x < 0 Then Return -1
            Dim i As Integer = x \ _itemWidth
            Return If(i < _items.Count, i, -1)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            AutoScrollMinSize = New Size(_items.Count * _itemWidth, 0)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            If _items.Count = 0 Then
                TextRenderer.DrawText(g, EmptyInfoText, Font, ClientRectangle, SystemColors.GrayText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                Return
            End If
            Dim textH As Integer = Font.Height + 2
            For i As Integer = 0 To _items.Count - 1
                Dim r As New Rectangle(AutoScrollPosition.X + i * _itemWidth, 0, _itemWidth, ClientSize.Height)
                If r.Right < 0 OrElse r.Left > ClientSize.Width Then Continue For
                If i = _selectedIndex Then g.FillRectangle(SystemBrushes.Highlight, r)
                If i = DragDropReplaceItem Then g.DrawRectangle(SystemPens.HotTrack, r.X, r.Y, r.Width - 1, r.Height - 1)
                Dim img As Image = _items(i).Image
                If img IsNot Nothing Then
                    Dim box As New Rectangle(r.X + 3, r.Y + 3, r.Width - 6, Math.Max(1, r.Height - textH - 6))
                    Dim f As Double = Math.Min(box.Width / CDbl(img.Width), box.Height / CDbl(img.Height))
                    Dim w As Integer = CInt(img.Width * f), h As Integer = CInt(img.Height * f)
                    g.DrawImage(img, box.X + (box.Width - w) \ 2, box.Y + (box.Height - h) \ 2, w, h)
                End If
                TextRenderer.DrawText(g, _items(i).Name, Font, New Rectangle(r.X, r.Bottom - textH, r.Width, textH),
                                      If(i = _selectedIndex, SystemColors.HighlightText, ForeColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis)
                g.DrawLine(SystemPens.ControlDark, r.Right - 1, r.Top, r.Right - 1, r.Bottom)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim i As Integer = IndexAt(e.X)
            If i >= 0 AndAlso i <> _selectedIndex Then
                _selectedIndex = i
                Invalidate()
                RaiseEvent OnSelectionChange(Me, EventArgs.Empty)
            End If
        End Sub

        Private Sub TrackDrag(e As DragEventArgs)
            Dim p As Point = PointToClient(New Point(e.X, e.Y))
            Dim i As Integer = IndexAt(p.X)
            DragDropReplaceItem = i
            DragDropAddingNewItemDrop = (i < 0)
            Invalidate()
        End Sub

        Protected Overrides Sub OnDragEnter(e As DragEventArgs)
            TrackDrag(e)
            MyBase.OnDragEnter(e)
        End Sub

        Protected Overrides Sub OnDragOver(e As DragEventArgs)
            TrackDrag(e)
            MyBase.OnDragOver(e)
        End Sub

        Protected Overrides Sub OnDragLeave(e As EventArgs)
            DragDropReplaceItem = -1
            DragDropAddingNewItemDrop = False
            Invalidate()
            MyBase.OnDragLeave(e)
        End Sub

        Protected Overrides Sub OnScroll(se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

    End Class

End Namespace

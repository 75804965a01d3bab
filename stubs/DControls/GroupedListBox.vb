' Stands in for DControls.GroupedListBox and TGroupedListBoxItem, which can't be had. Working
' replacement: a scrolling list of rows (image, text, sub-text); clicking a row selects it.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace DControls

    Public Class TGroupedListBoxItem
        Public Property Text As String = ""
        Public Property SubText As String = ""
        Public Property Image As Image
        Public Property Tag As Object
    End Class

    ''' <summary>The list box's rows; an index outside the list gives Nothing, as its callers test.</summary>
    Public Class TGroupedListBoxItems
        Inherits List(Of TGroupedListBoxItem)

        Default Public Shadows Property Item(index As Integer) As TGroupedListBoxItem
            Get
                If index < 0 OrElse index >= Count Then Return Nothing
                Return MyBase.Item(index)
            End Get
            Set(value As TGroupedListBoxItem)
                MyBase.Item(index) = value
            End Set
        End Property
    End Class

    Public Class GroupedListBox
        Inherits ScrollableControl

        ''' <summary>Raised when the user selects another row.</summary>
        Public Event OnSelectedIndexChanged(sender As Object, e As EventArgs)

        Private ReadOnly _items As New TGroupedListBoxItems
        Private _selectedIndex As Integer = -1

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            AutoScroll = True
            Size = New Size(200, 300)
        End Sub

        Public Property HeaderFont As Font = New Font(Control.DefaultFont.FontFamily, 11)
        Public Property SubTextFont As Font = New Font(Control.DefaultFont.FontFamily, 8)
        ''' <summary>Held for the callers; the scroll bar shows whenever the rows do not fit.</summary>
        Public Property HideScrollBarOnMouseLeave As Boolean
        ''' <summary>When False, clicks select nothing.</summary>
        Public Property Selectable As Boolean = True
        Public Property ShowImages As Boolean = True
        ''' <summary>Held for the callers; rows carry no buttons.</summary>
        Public Property ShowItemButtons As Boolean

        Public ReadOnly Property Items As TGroupedListBoxItems
            Get
                Return _items
            End Get
        End Property

        ''' <summary>The selected row, -1 for none. Setting it from code raises no event.</summary>
        Public Property SelectedIndex As Integer
            Get
                Return _selectedIndex
            End Get
            Set(value As Integer)
                If _selectedIndex <> value Then _selectedIndex = value : Invalidate()
            End Set
        End Property

        Private ReadOnly Property RowHeight As Integer
            Get
                Return HeaderFont.Height + SubTextFont.Height + 8
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            AutoScrollMinSize = New Size(0, _items.Count * RowHeight)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim y0 As Integer = AutoScrollPosition.Y
            For i As Integer = 0 To _items.Count - 1
                Dim it As TGroupedListBoxItem = _items(i)
                Dim r As New Rectangle(0, y0 + i * RowHeight, ClientSize.Width, RowHeight)
                If r.Bottom < 0 OrElse r.Top > ClientSize.Height Then Continue For
                Dim selected As Boolean = (i = _selectedIndex)
                If selected Then g.FillRectangle(SystemBrushes.Highlight, r)
                Dim x As Integer = r.X + 4
                If ShowImages AndAlso it.Image IsNot Nothing Then
                    Dim s As Integer = Math.Min(it.Image.Height, RowHeight - 8)
                    g.DrawImage(it.Image, x, r.Y + (RowHeight - s) \ 2, s, s)
                    x += s + 6
                End If
                Dim c As Color = If(selected, SystemColors.HighlightText, ForeColor)
                TextRenderer.DrawText(g, it.Text, HeaderFont, New Rectangle(x, r.Y + 3, r.Right - x, HeaderFont.Height), c, TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                TextRenderer.DrawText(g, it.SubText, SubTextFont, New Rectangle(x, r.Y + 4 + HeaderFont.Height, r.Right - x, SubTextFont.Height), c, TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                g.DrawLine(SystemPens.ControlDark, r.Left, r.Bottom - 1, r.Right, r.Bottom - 1)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If Not Selectable Then Return
            Dim i As Integer = (e.Y - AutoScrollPosition.Y) \ RowHeight
            If i >= 0 AndAlso i < _items.Count AndAlso i <> _selectedIndex Then
                _selectedIndex = i
                Invalidate()
                RaiseEvent OnSelectedIndexChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnScroll(se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Invalidate()
        End Sub

    End Class

End Namespace

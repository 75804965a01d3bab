' Stands in for DControls.LinedTabSelector, VerticalTabSelector and their item classes, which
' can't be had. Working replacement: a row of tab titles with a line under the selected one, and a
' column of tab buttons; clicking a tab selects it and raises the selection events.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace DControls

    Public Class LinedTabSelectorItem
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property Tag As Object

        Public Sub New()
        End Sub

        Public Sub New(text As String, tag As Object)
            Me.Text = text
            Me.Tag = tag
        End Sub
    End Class

    ''' <summary>Tab titles in a row; hidden items take no place.</summary>
    Public Class LinedTabSelector
        Inherits UserControl

        ''' <summary>Raised before a user change of the selected tab.</summary>
        Public Event OnSelectionChanging(sender As Object, LastIndex As Integer, NewIndex As Integer)
        ''' <summary>Raised after a user change of the selected tab.</summary>
        Public Event OnSelectionChanged(sender As Object, selectedIndex As Integer)

        Private ReadOnly _items As New List(Of LinedTabSelectorItem)
        Private _selectedIndex As Integer = -1
        Private ReadOnly tabBounds As New Dictionary(Of Integer, Rectangle)

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(400, 40)
        End Sub

        ''' <summary>Held for the callers; the line moves at once.</summary>
        Public Property AnimateIndicator As Boolean
        ''' <summary>Space left and right of each title, in pixels.</summary>
        Public Property ItemPadding As Integer = 10

        Public ReadOnly Property Items As List(Of LinedTabSelectorItem)
            Get
                Return _items
            End Get
        End Property

        ''' <summary>The selected tab, -1 for none. Setting it from code raises no event.</summary>
        Public Property SelectedIndex As Integer
            Get
                Return _selectedIndex
            End Get
            Set(value As Integer)
                If _selectedIndex <> value Then _selectedIndex = value : Invalidate()
            End Set
        End Property

        ''' <summary>Lays the tabs out again after items were added, hidden or shown.</summary>
        Public Sub CalculateTabs()
            LayoutTabs()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            LayoutTabs()
            For Each kv In tabBounds
                Dim r As Rectangle = kv.Value
                Dim selected As Boolean = (kv.Key = _selectedIndex)
                TextRenderer.DrawText(e.Graphics, _items(kv.Key).Text, Font, New Rectangle(r.X, r.Y, r.Width, r.Height - 4),
                                      If(selected, ForeColor, ControlPaint.Dark(ForeColor, 0.3F)), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                If selected Then
                    Using b As New SolidBrush(SystemColors.Highlight)
                        e.Graphics.FillRectangle(b, r.X + ItemPadding \ 2, r.Bottom - 3, r.Width - ItemPadding, 3)
                    End Using
                End If
            Next
        End Sub

        Private Sub LayoutTabs()
            tabBounds.Clear()
            Dim x As Integer = 0
            For i As Integer = 0 To _items.Count - 1
                If Not _items(i).Visible Then Continue For
                Dim w As Integer = TextRenderer.MeasureText(_items(i).Text, Font).Width + 2 * ItemPadding
                tabBounds(i) = New Rectangle(x, 0, w, Height)
                x += w
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            For Each kv In tabBounds
                If kv.Value.Contains(e.Location) AndAlso kv.Key <> _selectedIndex Then
                    Dim last As Integer = _selectedIndex
                    RaiseEvent OnSelectionChanging(Me, last, kv.Key)
                    _selectedIndex = kv.Key
                    Invalidate()
                    RaiseEvent OnSelectionChanged(Me, kv.Key)
                    Exit For
                End If
            Next
        End Sub

    End Class

    Public Class VerticalTabSelectorItem
        Public Property Text As String = ""
        Public Property Image As Image
        Public Property Tag As Object
        Public Property Enabled As Boolean = True
    End Class

    ''' <summary>Tab buttons one below the other, each ItemHeight high.</summary>
    Public Class VerticalTabSelector
        Inherits Control

        ''' <summary>Raised when the user selects another tab.</summary>
        Public Event OnSelectedIndexChanged(sender As Object, e As EventArgs)

        Private ReadOnly _items As New List(Of VerticalTabSelectorItem)
        Private _selectedIndex As Integer = -1

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(150, 300)
        End Sub

        Public Property ItemHeight As Integer = 60
        Public Property PaddingLeft As Integer
        Public Property PaddingTop As Integer

        Public ReadOnly Property Items As List(Of VerticalTabSelectorItem)
            Get
                Return _items
            End Get
        End Property

        ''' <summary>The selected tab, -1 for none. Setting it from code raises no event.</summary>
        Public Property SelectedIndex As Integer
            Get
                Return _selectedIndex
            End Get
            Set(value As Integer)
                If _selectedIndex <> value Then _selectedIndex = value : Invalidate()
            End Set
        End Property

        Public Sub RefreshTabs()
            Invalidate()
        End Sub

        Private Function ItemBounds(i As Integer) As Rectangle
            Return New Rectangle(PaddingLeft, PaddingTop + i * ItemHeight, Math.Max(1, Width - PaddingLeft), ItemHeight)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            For i As Integer = 0 To _items.Count - 1
                Dim it As VerticalTabSelectorItem = _items(i)
                Dim r As Rectangle = ItemBounds(i)
                If i = _selectedIndex Then g.FillRectangle(SystemBrushes.Highlight, r)
                g.DrawLine(SystemPens.ControlDark, r.Left, r.Bottom - 1, r.Right, r.Bottom - 1)
                Dim textTop As Integer = r.Y
                If it.Image IsNot Nothing Then
                    Dim s As Integer = Math.Min(32, ItemHeight \ 2)
                    g.DrawImage(it.Image, r.X + (r.Width - s) \ 2, r.Y + 4, s, s)
                    textTop = r.Y + s + 4
                End If
                Dim c As Color = If(Not it.Enabled, SystemColors.GrayText, If(i = _selectedIndex, SystemColors.HighlightText, ForeColor))
                TextRenderer.DrawText(g, it.Text, Font, New Rectangle(r.X, textTop, r.Width, r.Bottom - textTop), c,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            For i As Integer = 0 To _items.Count - 1
                If ItemBounds(i).Contains(e.Location) AndAlso _items(i).Enabled AndAlso i <> _selectedIndex Then
                    _selectedIndex = i
                    Invalidate()
                    RaiseEvent OnSelectedIndexChanged(Me, EventArgs.Empty)
                    Exit For
                End If
            Next
        End Sub

    End Class

End Namespace

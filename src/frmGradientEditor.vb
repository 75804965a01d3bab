Imports System.Drawing.Drawing2D

''' <summary>
''' Edits the colour stops of a gradient effect: each stop is a position from 0 to 1 and a colour;
''' stops can be added, removed, moved and recoloured, with a preview. OK writes the stops into the
''' effect the caller passed (the live one), padded so they run from 0 to 1; Cancel leaves it.
''' </summary>
Public Class frmGradientEditor

    Private Gradient As TFXColorGardient
    ''' <summary>
    ''' The stops being edited, sorted by position, at the same index as their rows in lbStops.
    ''' </summary>
    Private Positions As New List(Of Single)
    Private Colors As New List(Of Color)
    ''' <summary>
    ''' Set while a stop's values are put into the fields, so their change handlers write nothing.
    ''' </summary>
    Private Loading As Boolean

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    ''' <summary>
    ''' The gradient is edited in place; Project is not needed for that.
    ''' </summary>
    Public Overloads Function ShowDialog(Owner As IWin32Window, Project As TProject, Gradient As TFXColorGardient) As DialogResult
        Me.Gradient = Gradient
        Me.Text &= " - " & Gradient.Name
        Positions.AddRange(Gradient.GetPositions())
        Colors.AddRange(Gradient.GetColors)
        FillStops(0)
        Return ShowDialog(Owner)
    End Function

    Private Sub FillStops(SelectIndex As Integer)
        lbStops.Items.Clear()
        For i As Integer = 0 To Positions.Count - 1
            lbStops.Items.Add(Positions(i).ToString("0.000") & "   RGB " & Colors(i).R & ", " & Colors(i).G & ", " & Colors(i).B)
        Next
        If SelectIndex < lbStops.Items.Count Then lbStops.SelectedIndex = SelectIndex
        ShowStop()
        PictureBox1.Invalidate()
    End Sub

    Private Sub ShowStop()
        Dim i As Integer = lbStops.SelectedIndex
        Loading = True
        If i >= 0 Then
            nudPosition.Value = CDec(Math.Max(0, Math.Min(1, Positions(i))))
            btnColor.BackColor = Colors(i)
        End If
        Loading = False
        nudPosition.Enabled = i >= 0
        btnColor.Enabled = i >= 0
        btnRemove.Enabled = i >= 0 AndAlso Positions.Count > 1
    End Sub

    ''' <summary>
    ''' Puts a stop in at its place by position and returns its index.
    ''' </summary>
    Private Function InsertStop(Position As Single, StopColor As Color) As Integer
        Dim at As Integer = 0
        While at < Positions.Count AndAlso Positions(at) <= Position
            at += 1
        End While
        Positions.Insert(at, Position)
        Colors.Insert(at, StopColor)
        Return at
    End Function

    ''' <summary>
    ''' The stops as a blend that runs from 0 to 1: the first and last colours are repeated at the
    ''' ends where no stop sits there. Nothing without stops.
    ''' </summary>
    Private Function GetBlend() As ColorBlend
        If Positions.Count = 0 Then Return Nothing
        Dim pos As New List(Of Single)(Positions)
        Dim col As New List(Of Color)(Colors)
        If pos(0) > 0 Then
            pos.Insert(0, 0)
            col.Insert(0, col(0))
        End If
        If pos(pos.Count - 1) < 1 Then
            pos.Add(1)
            col.Add(col(col.Count - 1))
        End If
        Return New ColorBlend With {.Positions = pos.ToArray, .Colors = col.ToArray}
    End Function

    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        Dim blend As ColorBlend = GetBlend()
        Dim area As Rectangle = PictureBox1.ClientRectangle
        If blend Is Nothing OrElse area.Width < 2 OrElse area.Height < 2 Then Exit Sub
        Using brush As New LinearGradientBrush(area, Color.Black, Color.Black, 0.0F)
            brush.InterpolationColors = blend
            e.Graphics.FillRectangle(brush, area)
        End Using
        For Each position As Single In Positions
            Dim x As Integer = CInt(position * (area.Width - 1))
            e.Graphics.DrawLine(Pens.Black, x, area.Bottom - 8, x, area.Bottom)
        Next
    End Sub

    Private Sub lbStops_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbStops.SelectedIndexChanged
        ShowStop()
    End Sub

    Private Sub nudPosition_ValueChanged(sender As Object, e As EventArgs) Handles nudPosition.ValueChanged
        Dim i As Integer = lbStops.SelectedIndex
        If Loading OrElse i < 0 Then Exit Sub
        ' The stop is taken out and put in again, so the list stays sorted.
        Dim stopColor As Color = Colors(i)
        Positions.RemoveAt(i)
        Colors.RemoveAt(i)
        FillStops(InsertStop(CSng(nudPosition.Value), stopColor))
    End Sub

    Private Sub btnColor_Click(sender As Object, e As EventArgs) Handles btnColor.Click
        Dim i As Integer = lbStops.SelectedIndex
        If i < 0 Then Exit Sub
        Using cd As New ColorDialog
            cd.Color = Colors(i)
            If cd.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            Colors(i) = cd.Color
        End Using
        FillStops(i)
    End Sub

    ''' <summary>
    ''' The new stop sits halfway to the next one (or to the end) with the selected stop's colour.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim i As Integer = lbStops.SelectedIndex
        Dim position As Single = 0.5F
        Dim stopColor As Color = Color.White
        If i >= 0 Then
            Dim nextPosition As Single = If(i < Positions.Count - 1, Positions(i + 1), 1.0F)
            position = (Positions(i) + nextPosition) / 2
            stopColor = Colors(i)
        End If
        FillStops(InsertStop(position, stopColor))
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        Dim i As Integer = lbStops.SelectedIndex
        If i < 0 OrElse Positions.Count < 2 Then Exit Sub
        Positions.RemoveAt(i)
        Colors.RemoveAt(i)
        FillStops(Math.Min(i, Positions.Count - 1))
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim blend As ColorBlend = GetBlend()
        If blend IsNot Nothing Then
            Gradient.SetGradient(blend.Positions, blend.Colors)
            Gradient.UpdateEffect()
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class

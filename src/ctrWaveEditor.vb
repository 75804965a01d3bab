' Shows and edits the curve of a TFXWave whose key points hold x and y in the range 0..1. Compute
' sorts the key points by x, calls UpdateEffect and turns RunTimePointList into pixels, with y
' flipped so that 0 is at the bottom; OnPaint draws those pixels and the key points. Mouse down
' picks the key point under the cursor, a left drag moves it, and a double click removes an inner
' key point or adds a new one. Each edit runs Compute and then repaints.
Option Strict Off
Option Explicit On

Imports Rentelin.Shared
Imports DevExpress.Utils
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports V3D

Public Class ctrWaveEditor

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    V3D.Translator.TranslateControl(Me)

    'Add any initialization after the InitializeComponent() call
    SetStyle(ControlStyles.AllPaintingInWmPaint + ControlStyles.ResizeRedraw + ControlStyles.UserPaint + ControlStyles.OptimizedDoubleBuffer, True)

  End Sub

  Private CurrentUserEffect As TFXWave

  ''' <summary>
  ''' Rebuilds the pixel points but does not repaint.
  ''' </summary>
  Public Sub SetUserEffect(ByVal UserEffect As TFXWave)
    CurrentUserEffect = UserEffect
    Compute()
  End Sub

#Region " calculate output "
  Private MyOutputPoint As New List(Of Point) '(point)
  Public Sub Compute()
    ' Using Width - 1 puts a value of 1 on the last pixel column or row.
    Dim PictW As Integer = Width - 1
    Dim PictH As Integer = Height - 1

    If CurrentUserEffect Is Nothing Then Exit Sub

    Dim ovl As Integer
    Dim ix As Integer

    ' The pause lasts until the key points are sorted and the pixel list is rebuilt.
    ThreadSync.PauseThread_Control_Only()

    MyOutputPoint.Clear()

    OrderKeyPoints()

    'UpdateEffect
    CurrentUserEffect.UpdateEffect()

    'put them into list
    For Each N As PointF In CurrentUserEffect.RunTimePointList
      ' For example, PictW 400, PictH 200 and the point (0.25, 0.75) give pixel (100, 50).
      ovl = CInt(Int(N.X * PictW))
      ix = CInt(PictH - Int(PictH * N.Y))
      MyOutputPoint.Add(New Point(ovl, ix))
    Next

    ThreadSync.ResumeThread_Control_Only()

  End Sub
#End Region

#Region " just ui "
  Function IsLast(ByVal keyPoint As TKeyPoint) As Boolean
    If CurrentUserEffect.KeyPointList.IndexOf(keyPoint) = CurrentUserEffect.KeyPointList.Count - 1 Then Return True Else Return False
  End Function

  Function IsFirst(ByVal keyPoint As TKeyPoint) As Boolean
    If CurrentUserEffect.KeyPointList.IndexOf(keyPoint) = 0 Then Return True Else Return False
  End Function

  Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
    MyBase.OnPaint(e)
    DrawBackground(e)

    If CurrentUserEffect Is Nothing Then Exit Sub
    ' DrawLines needs at least two points.
    If CurrentUserEffect.KeyPointList.Count < 2 Then Exit Sub
    If CurrentUserEffect.RunTimePointList.Count < 2 Then Exit Sub

    DrawLine(e)
    DrawKeyPoints(e)
  End Sub


  Private Sub DrawBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    Dim PictW As Integer = Width - 1
    Dim PictH As Integer = Height - 1

    'x achse
    Dim Y As Single = 0
    Dim xp As Integer
    ' This draws 36 columns and 8 rows; the 1.05 limit leaves room for float rounding so that the
    ' line at 1.0 is still drawn.
    Do
      xp = CInt(Int(Y * PictW))
      e.Graphics.DrawLine(SystemPens.ControlLightLight, xp, 0, xp, PictH)
      Y += 1.0F / 36.0F
    Loop Until Y > 1.05F

    'y achse
    Dim x As Single = 0
    Dim yp As Integer
    Do
      yp = CInt(Int(x * PictH))
      e.Graphics.DrawLine(SystemPens.ControlLightLight, 0, yp, PictW, yp)
      x += 1 / 8
    Loop Until x > 1.05F

    e.Graphics.DrawString("T I M E   /   A N G L E   - - >", Font, SystemBrushes.ControlText, 717 - 37, Height - 25)
    ' Rotated by -90 degrees, (-100, 20) lands at screen (20, 100), so the label reads upward near
    ' the left edge.
    e.Graphics.RotateTransform(-90.0!)
    e.Graphics.DrawString("O U T P U T  - - >", Font, SystemBrushes.ControlText, -100, 20)
    e.Graphics.ResetTransform()
  End Sub

  Private Sub DrawLine(ByVal e As System.Windows.Forms.PaintEventArgs)
    e.Graphics.DrawLines(SystemPens.Highlight, MyOutputPoint.ToArray)
  End Sub

  Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
    MyBase.OnResize(e)
    ' Pixel positions depend on the control size.
    Compute()
  End Sub

  Private Sub DrawKeyPoints(ByVal e As System.Windows.Forms.PaintEventArgs)
    For Each keyPoint As TKeyPoint In CurrentUserEffect.KeyPointList
      DrawKeyPoint(e, keyPoint)
    Next
  End Sub

  Private Sub DrawKeyPoint(ByVal e As System.Windows.Forms.PaintEventArgs, ByVal keyPoint As TKeyPoint)
    Dim PictW As Integer = Width - 1
    Dim PictH As Integer = Height - 1
    Dim x As Integer = CInt(Int(PictW * keyPoint.x))
    Dim y As Integer = CInt(PictH - Int(PictH * keyPoint.y))
    Dim rc As New Rectangle(x - 4, y - 4, 8, 8)

    Dim MyBrush As SolidBrush = SystemBrushes.Highlight
    If keyPoint Is tkeyPoint_Drag Then MyBrush = Brushes.Orange

    e.Graphics.FillRectangle(MyBrush, rc)
    e.Graphics.DrawRectangle(SystemPens.ControlDarkDark, rc)
  End Sub
#End Region

#Region " mouse end key edit "

  Private Function GetKeyPointNear(ByVal X As Integer, ByVal Y As Integer) As TKeyPoint
    If CurrentUserEffect Is Nothing Then Return Nothing

    Dim PictW As Integer = Width - 1
    Dim PictH As Integer = Height - 1
    Dim pixeltolerance As Integer = 3

    ' Y is flipped to bottom-up to match key point space; both axes must be within 3 pixels, and
    ' the first match in list order wins.
    Y = PictH - Y

    Dim i As Integer
    For i = 0 To CurrentUserEffect.KeyPointList.Count - 1
      Dim x1 As Integer = CInt(Int(PictW * CurrentUserEffect.KeyPointList(i).x))
      Dim y1 As Integer = CInt(Int(PictH * CurrentUserEffect.KeyPointList(i).y))
      If X >= x1 - pixeltolerance And X <= x1 + pixeltolerance Then
        If Y >= y1 - pixeltolerance And Y <= y1 + pixeltolerance Then
          Exit For
        End If
      End If
    Next

    ' A For loop that ends without Exit For leaves i at Count, which means no point was near, as
    ' also happens with an empty list.
    If i = CurrentUserEffect.KeyPointList.Count Then Return Nothing

    Return CurrentUserEffect.KeyPointList(i)

  End Function

  ''' <summary>
  ''' Set by every mouse down, to Nothing on a miss, and not cleared on mouse up, so it also acts as
  ''' the selection returned by GetCurrentKeyPoint.
  ''' </summary>
  Dim tkeyPoint_Drag As TKeyPoint
  Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
    MyBase.OnMouseDown(e)
    tkeyPoint_Drag = GetKeyPointNear(e.X, e.Y)
    Invalidate()
  End Sub

  Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
    MyBase.OnMouseMove(e)
    If e.Button = Windows.Forms.MouseButtons.Left Then
      If tkeyPoint_Drag Is Nothing Then Exit Sub

      ' For example, x 200 on a 400 pixel wide control gives 0.5; y is flipped so that the bottom
      ' edge is 0.
      Dim X As Single = e.X / Width
      Dim Y As Single = 1 - e.Y / Height

      X = MinMax(X, 0, 1)
      Y = MinMax(Y, 0, 1)

      tkeyPoint_Drag.x = X
      tkeyPoint_Drag.y = Y

      'enforce bounds
      If CurrentUserEffect.KeyPointList.IndexOf(tkeyPoint_Drag) = 0 Then tkeyPoint_Drag.x = 0.0!
      If CurrentUserEffect.KeyPointList.IndexOf(tkeyPoint_Drag) = CurrentUserEffect.KeyPointList.Count - 1 Then tkeyPoint_Drag.x = 1.0!

      ' The indexes above come from the last sort; this Compute sorts again, so a middle point
      ' dragged past a neighbour changes its index.
      Compute()
      Invalidate()
    End If
  End Sub

  Private Sub ctrWaveEditor_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDoubleClick
    Dim keyPoint As TKeyPoint = GetKeyPointNear(e.X, e.Y)

    If keyPoint Is Nothing Then
      AddNewKeyPoint(e.X, e.Y)
      Exit Sub
    End If

    'first and last point is static
    If CurrentUserEffect.KeyPointList.IndexOf(keyPoint) <> 0 Then
      If CurrentUserEffect.KeyPointList.IndexOf(keyPoint) <> CurrentUserEffect.KeyPointList.Count - 1 Then
        ' Clearing the drag target stops the removed point from being returned as current.
        CurrentUserEffect.KeyPointList.Remove(keyPoint)
        tkeyPoint_Drag = Nothing
        Compute()
        Invalidate()
      End If
    End If
  End Sub

  Private Sub AddNewKeyPoint(ByVal X As Integer, ByVal Y As Integer)
    If CurrentUserEffect Is Nothing Then Exit Sub

    Dim x1 As Single = X / Width
    Dim y1 As Single = 1 - Y / Height

    x1 = MinMax(x1, 0, 1)
    y1 = MinMax(y1, -1, 1)

    ' For example, a click at (100, 50) on a 400 by 200 control gives (0.25, 0.75); the point is
    ' appended and Compute sorts it into place.
    Dim keyPoint As New TKeyPoint(x1, y1)

    CurrentUserEffect.KeyPointList.Add(keyPoint)
    tkeyPoint_Drag = keyPoint
    Compute()
    Invalidate()
  End Sub

  Private Sub OrderKeyPoints()
    If CurrentUserEffect Is Nothing Then Exit Sub
    Dim ord = From kp In CurrentUserEffect.KeyPointList Order By kp.x
    ' The list object is replaced, so references to the old list do not see the new order.
    CurrentUserEffect.KeyPointList = New List(Of TKeyPoint)
    CurrentUserEffect.KeyPointList.AddRange(ord)
  End Sub
#End Region


  Public Function GetCurrentKeyPoint() As TKeyPoint
    GetCurrentKeyPoint = tkeyPoint_Drag
  End Function

  Public Function MinMax(ByVal value As Single, ByVal vMin As Single, ByVal vMax As Single) As Single
    ' If vMin exceeds vMax, the result is vMin.
    Return Math.Max(Math.Min(value, vMax), vMin)
  End Function

End Class

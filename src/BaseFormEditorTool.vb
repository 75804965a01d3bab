' Mouse tools for the forms editor control: the control forwards its mouse events to whichever
' tool sits in its Editor field, and each tool edits the key points of the control's path effect
' in normalized 0..1 coordinates, where y grows upward while pixel y grows downward. After
' changing points a tool calls Compute to rebuild the pixel path and Invalidate to repaint. The
' draw tool selects, drags, adds and deletes single points; the move, rotate and scale tools
' transform every point at once, keeping per-drag state from MouseDown through the following
' moves.
Imports V3D
Public MustInherit Class tBaseFormEditorTool
  ''' <summary>
  ''' Each subclass constructor assigns this, and every handler dereferences it, so a tool must be
  ''' built with its editor before any mouse event reaches it.
  ''' </summary>
  Friend FormsEditor As ctrFormsEditor

  ''' <summary>
  ''' The four handlers are called by the control's overridden mouse events with the control as
  ''' sender.
  ''' </summary>
  Public MustOverride Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

  Public MustOverride Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

  Public MustOverride Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

  Public MustOverride Sub MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


  Protected Friend Function FindMiddlePoint() As Drawing.PointF
    ' Min and max are seeded from the first key point, so the result is the bounding-box centre
    ' of all points. Example: x from 0.2 to 0.6 gives 0.4. An empty list gives (0.5, 0.5).
    Dim X6 As Single = 1
    Dim X1 As Single = 0
    Dim Y6 As Single = 1
    Dim Y1 As Single = 0
    Dim first As Boolean = True
    For Each p In Me.FormsEditor.PathEffect.KeyPointList
      If first Then
        X6 = p.x : X1 = p.x : Y6 = p.y : Y1 = p.y
        first = False
      End If
      If p.x > X1 Then X1 = p.x
      If p.x < X6 Then X6 = p.x
      If p.y > Y1 Then Y1 = p.y
      If p.y < Y6 Then Y6 = p.y
    Next

    Dim px As Single = (X1 - X6) * 0.5F + X6
    Dim py As Single = (Y1 - Y6) * 0.5F + Y6
    Return New Drawing.PointF(px, py)
  End Function

  ''' <summary>
  ''' The 2D points become 3D vectors in the X-Z plane, with PointF.Y as Z and zero height, so the
  ''' helper can measure about the Y axis.
  ''' </summary>
  Protected Friend Function CalculateAngle(ByVal PCenter As Drawing.PointF, ByVal PMouse As Drawing.PointF) As Double
    Dim angle As Double = V3D.Helper.MyHelper.GetAngleBetweenVectors(New SlimDX.Vector3(PCenter.X, 0, PCenter.Y), New SlimDX.Vector3(PMouse.X, 0, PMouse.Y), V3D.Helper.MyHelper.TViewAxis.Y)
    Return angle
  End Function

End Class

Public Class TFormEditorTool_DrawAndDelete
  Inherits tBaseFormEditorTool

  Public Sub New(ByVal Editor As ctrFormsEditor)
    MyBase.New()
    Me.FormsEditor = Editor

  End Sub
  Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    ' Selects the point under the cursor, or clears the selection when there is none, so a later
    ' drag moves only a point that was hit.
    Me.FormsEditor.SelectedKeyPoint = Me.FormsEditor.FindKeyPoint(e.X, e.Y)
  End Sub

  Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    If e.Button = MouseButtons.Left Then
      If Me.FormsEditor.SelectedKeyPoint IsNot Nothing Then
        ' Pixel to normalized with y flipped: width 200 and e.X 50 give 0.25; height 100 and e.Y
        ' 25 give 0.75.
        Dim x As Single = CSng(CDbl(e.X) / CDbl(Me.FormsEditor.Width))
        Dim y As Single = CSng(1 - CDbl(e.Y) / Me.FormsEditor.Height)

        ' Clamping keeps a point dragged outside the control on its edge.
        x = Me.FormsEditor.MinMax(x, 0.0F, 1.0F)
        y = Me.FormsEditor.MinMax(y, 0.0F, 1.0F)
        Me.FormsEditor.SelectedKeyPoint.x = x
        Me.FormsEditor.SelectedKeyPoint.y = y
        Me.FormsEditor.Compute()
        Me.FormsEditor.Invalidate()
      End If
    End If
  End Sub

  Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
  End Sub

  ''' <summary>
  ''' A double-click on empty space adds a point; on an existing point it deletes that point.
  ''' </summary>
  Public Overrides Sub MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Dim keyPoint As TKeyPoint = Me.FormsEditor.FindKeyPoint(e.X, e.Y)
    If keyPoint Is Nothing Then
      AddPoint(e.X, e.Y)
    Else
      DeleteKeyPoint(keyPoint)
    End If
  End Sub

  Private Sub AddPoint(ByVal mouseX As Integer, ByVal mouseY As Integer)
    If Me.FormsEditor.PathEffect IsNot Nothing Then
      Dim x As Single = CSng(CDbl(mouseX) / CDbl(Me.FormsEditor.Width))
      Dim y As Single = CSng(1 - CDbl(mouseY) / CDbl(Me.FormsEditor.Height))

      x = Me.FormsEditor.MinMax(x, 0, 1)
      y = Me.FormsEditor.MinMax(y, 0, 1)

      ' The list change and Compute run between the V3D pause and resume calls, the same bracket
      ' Compute uses; the repaint is requested after resuming.
      V3D.ThreadSync.PauseThread_Control_Only()

      Dim keyPoint As New TKeyPoint(x, y)

      ' The new point is appended, so it becomes the last key point, and it is selected so it is
      ' drawn highlighted and can be dragged at once.
      Me.FormsEditor.PathEffect.KeyPointList.Add(keyPoint)
      Me.FormsEditor.SelectedKeyPoint = keyPoint

      Me.FormsEditor.Compute()

      V3D.ThreadSync.ResumeThread_Control_Only()

      Me.FormsEditor.Invalidate()
    End If
  End Sub

  Private Sub DeleteKeyPoint(ByVal keyPoint As TKeyPoint)
    ' The first and last key points are never removed, so a path with at least two points never
    ' drops below two through deletion.
    If Me.FormsEditor.PathEffect.KeyPointList.IndexOf(keyPoint) = 0 OrElse Me.FormsEditor.PathEffect.KeyPointList.IndexOf(keyPoint) = Me.FormsEditor.PathEffect.KeyPointList.Count - 1 Then Exit Sub

    V3D.ThreadSync.PauseThread_Control_Only()

    Me.FormsEditor.PathEffect.KeyPointList.Remove(keyPoint)
    ' Clearing the selection keeps it from referring to the removed point.
    Me.FormsEditor.SelectedKeyPoint = Nothing

    Me.FormsEditor.Compute()

    V3D.ThreadSync.ResumeThread_Control_Only()

    Me.FormsEditor.Invalidate()

  End Sub

End Class

Public Class TFormEditorTool_MoveFigur
  Inherits tBaseFormEditorTool

  ''' <summary>
  ''' Pixel location of the last handled mouse event; MouseDown sets it and each drag step moves it
  ''' forward.
  ''' </summary>
  Private Startposition As Point

  Public Sub New(ByVal Editor As ctrFormsEditor)
    MyBase.New()
    Me.FormsEditor = Editor

  End Sub

  Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Startposition = e.Location


  End Sub

  Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    If e.Button = MouseButtons.Left Then
      ' The delta is taken from the previous event, not from the press, so the per-step moves add
      ' up to the whole drag: a press at (10,10) then moves to (14,10) and (20,12) give (4,0) and
      ' (6,2).
      Dim pXDif As Point = e.Location - Startposition
      Startposition = e.Location

      MoveFigur(pXDif)
      Me.FormsEditor.Compute()
      Me.FormsEditor.Invalidate()
    End If

  End Sub

  Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


  End Sub

  Public Overrides Sub MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

  End Sub

  Public Sub MoveFigur(ByVal pxDelta As Point)

    ' VB's / divides as floating point, so small steps survive: 4 pixels on a 200-pixel width move
    ' by 0.02.
    Dim deltaX As Single = pxDelta.X / Me.FormsEditor.Width
    Dim deltaY As Single = pxDelta.Y / Me.FormsEditor.Height

    For Each P As TKeyPoint In Me.FormsEditor.PathEffect.KeyPointList
      Dim tx As Single = P.x + deltaX
      ' Y is subtracted because pixel y grows downward while normalized y grows upward; every
      ' point shifts by the same amount, so the figure keeps its shape.
      Dim ty As Single = P.y - deltaY

      P.x = tx
      P.y = ty
    Next

  End Sub

End Class

''' <summary>
''' Turns the whole path about its middle point as the mouse is dragged around it.
''' </summary>
Public Class TFormEditorTool_RotateFigur
  Inherits tBaseFormEditorTool

  ''' <summary>
  ''' Set on MouseDown; LastAngle then advances with each drag step.
  ''' </summary>
  Private Center As Drawing.PointF
  Private LastAngle As Double

  Public Sub New(ByVal Editor As ctrFormsEditor)
    MyBase.New()
    Me.FormsEditor = Editor
  End Sub

  ''' <summary>
  ''' Converts the mouse to normalized y-up coordinates and returns its angle around Center in
  ''' radians: with Center (0.5,0.5), a mouse at (1,0.5) gives 0 and at (0.5,1) gives π/2.
  ''' </summary>
  Private Function MouseAngle(ByVal e As System.Windows.Forms.MouseEventArgs) As Double
    Dim x As Single = CSng(e.X / Me.FormsEditor.Width)
    Dim y As Single = CSng(1 - e.Y / Me.FormsEditor.Height)
    Return Math.Atan2(y - Center.Y, x - Center.X)
  End Function

  Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    ' Without a path, Center and LastAngle keep their previous values.
    If Me.FormsEditor.PathEffect Is Nothing Then Exit Sub
    Center = FindMiddlePoint()
    LastAngle = MouseAngle(e)
  End Sub

  Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    If e.Button <> MouseButtons.Left OrElse Me.FormsEditor.PathEffect Is Nothing Then Exit Sub
    Dim angle As Double = MouseAngle(e)
    ' Only the change since the last step is applied; when the angle wraps past ±π the difference
    ' jumps by 2π, but cosine and sine give the same rotation.
    Dim c As Double = Math.Cos(angle - LastAngle), s As Double = Math.Sin(angle - LastAngle)
    LastAngle = angle
    For Each P As TKeyPoint In Me.FormsEditor.PathEffect.KeyPointList
      Dim dx As Double = P.x - Center.X, dy As Double = P.y - Center.Y
      ' Standard counter-clockwise rotation about Center: with c=0, s=1, a point at (0.6,0.5) goes
      ' to (0.5,0.6).
      P.x = CSng(Center.X + dx * c - dy * s)
      P.y = CSng(Center.Y + dx * s + dy * c)
    Next
    Me.FormsEditor.Compute()
    Me.FormsEditor.Invalidate()
  End Sub

  Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
  End Sub

  Public Overrides Sub MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
  End Sub

End Class

''' <summary>
''' Scales the whole path about its middle point by how far the mouse is dragged from it.
''' </summary>
Public Class TFormEditorTool_ScaleFigur
  Inherits tBaseFormEditorTool

  Private Center As Drawing.PointF
  Private LastDistance As Double

  Public Sub New(ByVal Editor As ctrFormsEditor)
    MyBase.New()
    Me.FormsEditor = Editor
  End Sub

  ''' <summary>
  ''' Distance from Center in normalized units: Center (0.5,0.5) and a mouse at (0.8,0.9) give 0.5.
  ''' </summary>
  Private Function MouseDistance(ByVal e As System.Windows.Forms.MouseEventArgs) As Double
    Dim x As Single = CSng(e.X / Me.FormsEditor.Width)
    Dim y As Single = CSng(1 - e.Y / Me.FormsEditor.Height)
    Return Math.Sqrt((x - Center.X) ^ 2 + (y - Center.Y) ^ 2)
  End Function

  Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    If Me.FormsEditor.PathEffect Is Nothing Then Exit Sub
    Center = FindMiddlePoint()
    LastDistance = MouseDistance(e)
  End Sub

  Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    If e.Button <> MouseButtons.Left OrElse Me.FormsEditor.PathEffect Is Nothing Then Exit Sub
    Dim distance As Double = MouseDistance(e)
    ' A press on the middle point itself gives no scale.
    If LastDistance < 0.001 Then LastDistance = distance : Exit Sub
    ' The ratio to the previous step compounds over the drag to the current distance over the
    ' starting one: 0.2 to 0.3 gives 1.5, so an offset of 0.1 becomes 0.15.
    Dim factor As Double = distance / LastDistance
    LastDistance = distance
    For Each P As TKeyPoint In Me.FormsEditor.PathEffect.KeyPointList
      ' Each offset from Center is scaled, so Center itself stays fixed.
      P.x = CSng(Center.X + (P.x - Center.X) * factor)
      P.y = CSng(Center.Y + (P.y - Center.Y) * factor)
    Next
    Me.FormsEditor.Compute()
    Me.FormsEditor.Invalidate()
  End Sub

  Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
  End Sub

  Public Overrides Sub MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
  End Sub

End Class

' Draws a normalized XY path effect over a grid and lets the mouse edit it through an exchangeable
' tool object. Key points live in 0..1 coordinates with y up; Compute has the effect rebuild its
' runtime points and maps them to pixels, and painting draws that cached curve, the key point
' squares and direction arrows. Mouse events go to the current tool, which calls back into
' FindKeyPoint, MinMax, Compute and Invalidate. The path is drawn or edited only after
' SetUserEffect has supplied an effect.
Imports V3D
Public Class ctrFormsEditor

  Friend PathEffect As TFXPathXY
  Friend SelectedKeyPoint As TKeyPoint
  ''' <summary>
  ''' Pixel positions of the runtime points, filled only by Compute; painting reads this cache, not
  ''' the effect.
  ''' </summary>
  Private PaintPathList_X As New List(Of Point)
  ''' <summary>
  ''' The current tool; it starts as the draw tool and is replaced by the EditorSet methods.
  ''' </summary>
  Public Editor As tBaseFormEditorTool

  Public Sub New()

    ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
    InitializeComponent()
    V3D.Translator.TranslateControl(Me)


    ' Double buffering with user painting keeps repaints from flickering, and ResizeRedraw
    ' repaints on every resize.
    Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)

    ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    Editor = New TFormEditorTool_DrawAndDelete(Me)

  End Sub

  Public Sub SetUserEffect(ByVal UserEffect As TFXPathXY)
    Me.PathEffect = UserEffect
    Compute()
  End Sub

  ''' <summary>
  ''' Maps each runtime point to pixels with y flipped and floored: width 201 gives XMax 200, so x
  ''' 0.5 becomes 100; height 101 and y 0.25 give 100-25=75.
  ''' </summary>
  Public Sub Compute()
    Dim XMax As Integer = Me.Width - 1
    Dim YMax As Integer = Me.Height - 1

    If PathEffect IsNot Nothing Then
      V3D.ThreadSync.PauseThread_Control_Only()

      Me.PaintPathList_X.Clear()

      PathEffect.UpdateEffect()

      For Each p In PathEffect.RunTimePointList
        Dim X As Integer = CInt(Int(XMax * p.X))
        Dim Y As Integer = CInt(YMax - Int(YMax * p.Y))
        Me.PaintPathList_X.Add(New Point(X, Y))

      Next

      V3D.ThreadSync.ResumeThread_Control_Only()
    End If
  End Sub

  Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
    MyBase.OnPaint(e)

    PaintMyGrid(e)

    If Me.PathEffect IsNot Nothing Then
      ' DrawLines needs at least two points, so the curve and its decorations are skipped below
      ' that.
      If Me.PathEffect.KeyPointList.Count >= 2 Then
        If Me.PathEffect.RunTimePointList.Count >= 2 Then
          PaintMyCurve(e)
          PaintMyKeyPoints(e)
          PaintDirectionArrows(e)
        End If
      End If

    End If

  End Sub

  Private Sub PaintMyGrid(ByVal e As Windows.Forms.PaintEventArgs)
    Dim XMax As Integer = Me.Width - 1
    Dim YMax As Integer = Me.Height - 1

    ' Steps of 1/8 are exact in binary, and the 1.05 bound stops after 1.0, so nine lines are
    ' drawn from edge to edge.
    For x As Single = 0 To 1.05F Step 1 / 8
      Dim dawX As Integer = CInt(Int(x * XMax))
      e.Graphics.DrawLine(Drawing.SystemPens.ControlLightLight, dawX, 0, dawX, YMax)
    Next

    For y As Single = 0 To 1.05F Step 1 / 8
      Dim dawY As Integer = CInt(Int(y * YMax))
      e.Graphics.DrawLine(Drawing.SystemPens.ControlLightLight, 0, dawY, XMax, dawY)
    Next

    e.Graphics.DrawString("P A N  - - >", Me.Font, Drawing.SystemBrushes.ControlText, CInt(Me.Width - 100), CInt(Me.Height - 25))

    ' The rotation draws the label vertically; ResetTransform restores the normal orientation for
    ' later painting.
    e.Graphics.RotateTransform(-90)
    e.Graphics.DrawString("T I L T  - - >", Me.Font, Drawing.SystemBrushes.ControlText, -100, 20)
    e.Graphics.ResetTransform()

  End Sub

  Private Sub PaintMyCurve(ByVal e As Windows.Forms.PaintEventArgs)
    e.Graphics.DrawLines(Drawing.SystemPens.Highlight, Me.PaintPathList_X.ToArray)

  End Sub

  Private Sub PaintDirectionArrows(ByVal e As Windows.Forms.PaintEventArgs)
    For index As Integer = 0 To Me.PathEffect.KeyPointList.Count - 1
      With Me
        ' Arrows sit at cached sample index*50+25, and the bound keeps pathIndex+6 inside the
        ' list: key point 0 uses sample 25, with neighbours 19 and 31.
        Dim pathIndex As Integer = index * 50 + 25
        If pathIndex + 1 > 1 And pathIndex + 5 < Me.PaintPathList_X.Count - 1 Then
          Dim drawPoint As Point = Me.PaintPathList_X(pathIndex)
          Dim NextPoint As Point = Me.PaintPathList_X(pathIndex - 6)
          Dim Vektor2 As Point = Me.PaintPathList_X(pathIndex + 6) - NextPoint
          ' The angle of the chord through the samples six before and after, turned by π.
          Dim angle_2 As Single = CSng(Math.Atan2(Vektor2.Y, Vektor2.X) + Math.PI)
          Globals.GDIHelper.GDITools.DrawArrow(e.Graphics, Drawing.SystemPens.Highlight, drawPoint, angle_2, 7, 25 * Math.PI / 180)
        End If
      End With
    Next

  End Sub

  Private Sub PaintMyKeyPoints(ByVal e As Windows.Forms.PaintEventArgs)
    For Each keyPoint1 As TKeyPoint In Me.PathEffect.KeyPointList
      Me.PaintMyKeyPoint(e, keyPoint1)
    Next
  End Sub

  Private Sub PaintMyKeyPoint(ByVal e As Windows.Forms.PaintEventArgs,
                              ByVal keyPoint As TKeyPoint)
    Dim XMax As Integer = Me.Width - 1
    Dim YMax As Integer = Me.Height - 1

    ' Same pixel mapping as Compute, so each square is centred on its point.
    Dim x As Integer = CInt(Int(XMax * keyPoint.x))
    Dim y As Integer = CInt(YMax - Int(YMax * keyPoint.y))
    Dim rect1 As Rectangle = New Rectangle(x - 4, y - 4, 8, 8)

    Dim brush_1 As SolidBrush = SystemBrushes.Highlight
    ' Reference comparison finds the selected point itself, not an equal copy.
    If Object.ReferenceEquals(keyPoint, Me.SelectedKeyPoint) Then
      brush_1 = Brushes.Orange
    End If

    e.Graphics.FillRectangle(brush_1, rect1)
    e.Graphics.DrawRectangle(SystemPens.ControlDarkDark, rect1)
  End Sub

  ''' <summary>
  ''' Returns the first key point, in list order, within 3 pixels on each axis of the mouse, or
  ''' Nothing.
  ''' </summary>
  Friend Function FindKeyPoint(ByVal mouseX As Integer, ByVal mouseY As Integer) As TKeyPoint
    If Me.PathEffect Is Nothing Then Return Nothing

    Dim XMax As Integer = Me.Width - 1
    Dim YMax As Integer = Me.Height - 1

    Dim num As Integer = 3
    ' Flips the mouse y so it compares with key point y computed without a flip: YMax 100 and
    ' mouse y 20 give 80, matching a key point at 0.8.
    mouseY = YMax - mouseY
    Dim index As Integer
    For index = 0 To Me.PathEffect.KeyPointList.Count - 1
      With Me
        Dim x As Integer = CInt(Int(XMax * .PathEffect.KeyPointList(index).x))
        Dim y As Integer = CInt(Int(YMax * .PathEffect.KeyPointList(index).y))
        If mouseX >= x - num And mouseX <= (x + num) And mouseY >= y - num And mouseY <= (y + num) Then
          Exit For
        End If
      End With
    Next
    ' When no point matched, the loop left index at Count.
    If index >= Me.PathEffect.KeyPointList.Count Then
      Return Nothing
    Else
      Return Me.PathEffect.KeyPointList.Item(index)
    End If
  End Function

  Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
    MyBase.OnMouseDown(e)
    If Editor IsNot Nothing Then
      Editor.MouseDown(Me, e)
    End If
    ' Repaints after every press so a change of selection is shown.
    Me.Invalidate()
  End Sub

  Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
    MyBase.OnMouseMove(e)
    If Editor IsNot Nothing Then
      Editor.MouseMove(Me, e)
    End If
  End Sub

  Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
    MyBase.OnMouseUp(e)
    If Editor IsNot Nothing Then
      Editor.MouseUp(Me, e)
    End If
  End Sub

  Protected Overrides Sub OnMouseDoubleClick(ByVal e As System.Windows.Forms.MouseEventArgs)
    MyBase.OnMouseDoubleClick(e)
    If Editor IsNot Nothing Then
      Editor.MouseDoubleClick(Me, e)
    End If
  End Sub

  Public Function MinMax(value As Single, vMin As Single, vMax As Single) As Single
    ' Clamps value to vMin..vMax: 1.3 with 0 and 1 gives 1, and -0.2 gives 0.
    Return Math.Max(Math.Min(value, vMax), vMin)
  End Function

  Public Sub EditorSet_EditFigur()
    ' Each call builds a fresh tool, so per-drag state never carries over from an earlier tool.
    Editor = New TFormEditorTool_DrawAndDelete(Me)
  End Sub

  Public Sub EditorSet_MoveFigur()
    Editor = New TFormEditorTool_MoveFigur(Me)
  End Sub

  Public Sub EditorSet_RotateFigur()
    Editor = New TFormEditorTool_RotateFigur(Me)
  End Sub

  Public Sub EditorSet_ScaleFigur()
    Editor = New TFormEditorTool_ScaleFigur(Me)
  End Sub
End Class

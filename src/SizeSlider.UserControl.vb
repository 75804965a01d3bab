''' <summary>
''' A user control that draws a horizontal or vertical slider with a minus button, a plus button and
''' a track between them, and holds a Single Value kept between Minimum and Maximum by the mouse
''' handlers. Each paint recomputes the three hit rectangles, and the mouse handlers test against
''' those stored rectangles, so hit testing reflects the layout of the last paint. Button clicks and
''' the wheel step Value by 0.1 through SetValue, dragging in the track shifts Value in proportion
''' to mouse movement, and a double-click in the track resets it to 1.0. Hover and press fields set
''' by the handlers decide the button colours on the next repaint.
''' </summary>
Public Class SizeSlider
  Inherits UserControl
  ''' <summary>
  ''' Raised with the new Value after each change made by mouse, wheel or double-click; assigning
  ''' Value from code raises nothing and does not repaint.
  ''' </summary>
  Public Event Scroll(sender As Object, e As Single)

  Public Property Minimum As Single = 0.1
  Public Property Maximum As Single = 4.0
  Public Property Value As Single = 1.0
  Public Property Orientation As Orientation
    Get
      Return _Orientation
    End Get
    Set(ByVal Value As Orientation)
      _Orientation = Value
      Invalidate()
    End Set
  End Property

  Dim _ActPartScroll As Rectangle
  Dim _ActPartMinus As Rectangle
  Dim _ActPartPlus As Rectangle
  ''' <summary>
  ''' Area codes: 0 means none, 1 the minus button and 2 the plus button; _MouseClickIndex and
  ''' SetValue use the same codes.
  ''' </summary>
  Dim _MouseOverIndex As Integer = 0
  Dim _MouseClickIndex As Integer = 0
  Dim _MarkerInGrabbing As Boolean
  ''' <summary>
  ''' Position at the previous mouse event of a drag, so each move applies only the shift since
  ''' then.
  ''' </summary>
  Dim _LastMousePos As Point
  Dim _Orientation As Orientation = Windows.Forms.Orientation.Horizontal

  Public Sub New()
    InitializeComponent()
    ' ResizeRedraw makes a resize repaint, which also recomputes the hit rectangles.
    SetStyle(ControlStyles.ResizeRedraw Or
      ControlStyles.AllPaintingInWmPaint Or
      ControlStyles.UserPaint Or
      ControlStyles.OptimizedDoubleBuffer Or
      ControlStyles.SupportsTransparentBackColor, True)
  End Sub

  Protected Overrides Sub OnPaint(e As PaintEventArgs)
    MyBase.OnPaint(e)
    e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

    If _Orientation = Windows.Forms.Orientation.Horizontal Then
      PaintLeftRight(e)
    Else
      PaintTopBottom(e)
    End If
  End Sub

  Private Sub PaintLeftRight(e As PaintEventArgs)
    'check if the control is big enough
    If Width < 11 Then
      Return
    End If

    _ActPartMinus = New Rectangle(0, 0, 20, Height)
    _ActPartPlus = New Rectangle(Width - 20, 0, 20, Height)
    ' Example: Width 200 gives minus 0..20, plus 180..200 and a track from x 20 that is 160 wide;
    ' the inflate below trims it to Left 26, Width 148, leaving 6-pixel dead gaps beside each
    ' button.
    _ActPartScroll = New Rectangle(_ActPartMinus.Width, 0, Width - _ActPartMinus.Width - _ActPartPlus.Width, Height)
    _ActPartScroll.Inflate(-6, 0)

    Dim penMark As New Pen(Globals.Colors.ButtonText, 2)
    Dim penLine1 As New Pen(Globals.Colors.ButtonPressed, 1)
    Dim y As Integer = Height / 2
    Dim x As Integer

    ' Tick at Value 1.0. With Minimum 0.1, Maximum 4.0 and width 148: 148 / 3.9 * 0.9 ≈ 34.2, plus
    ' 26 gives x = 60.
    x = (_ActPartScroll.Width / (Maximum - Minimum)) * (1 - Minimum) + _ActPartScroll.Left
    e.Graphics.DrawLine(penMark, New Point(x, y + 1), New Point(x, y + 5))
    e.Graphics.DrawLine(penMark, New Point(_ActPartScroll.Left, _ActPartScroll.Top + (_ActPartScroll.Height / 2)), New Point(_ActPartScroll.Right, _ActPartScroll.Height / 2))
    e.Graphics.DrawLine(penLine1, New Point(_ActPartScroll.Left, _ActPartScroll.Top + (_ActPartScroll.Height / 2) - 1), New Point(_ActPartScroll.Right, _ActPartScroll.Height / 2 - 1))
    penMark.Dispose()
    penLine1.Dispose()

    ' Same mapping for the marker; Value 4.0 gives 148 + 26 = 174, the track's right edge.
    x = (_ActPartScroll.Width / (Maximum - Minimum)) * (Value - Minimum) + _ActPartScroll.Left
    Dim Marker As New Rectangle(x - 4, (_ActPartScroll.Height / 2) - 4, 8, 8)
    e.Graphics.FillEllipse(Brushes.Gray, Marker)
    e.Graphics.DrawEllipse(Pens.Black, Marker)

    Dim mouseOver = False
    Dim mouseClick = False

    If _MouseOverIndex = 1 Then mouseOver = True
    If _MouseClickIndex = 1 Then mouseClick = True
    PaintButton(e, _ActPartMinus, "-", mouseOver, mouseClick)

    ' Both flags are reassigned here because they may still be True from the minus button.
    If _MouseOverIndex = 2 Then mouseOver = True Else mouseOver = False
    If _MouseClickIndex = 2 Then mouseClick = True Else mouseClick = False
    PaintButton(e, _ActPartPlus, "+", mouseOver, mouseClick)
  End Sub

  Private Sub PaintTopBottom(e As PaintEventArgs)
    'check if the control is big enough
    If Height < 11 Then
      Return
    End If

    _ActPartMinus = New Rectangle(0, 0, Width, 20)
    _ActPartPlus = New Rectangle(0, Height - 20, Width, 20)
    _ActPartScroll = New Rectangle(0, _ActPartMinus.Height, Width, Height - _ActPartMinus.Height - _ActPartPlus.Height)
    ' Mirrors the horizontal layout, with Minimum at the top of the track.
    _ActPartScroll.Inflate(0, -6)

    Dim penMark As New Pen(Globals.Colors.ButtonText, 2)
    Dim penLine1 As New Pen(Globals.Colors.ButtonPressed, 1)
    Dim x As Integer = Width / 2
    Dim y As Integer

    y = (_ActPartScroll.Height / (Maximum - Minimum)) * (1 - Minimum) + _ActPartScroll.Top
    e.Graphics.DrawLine(penMark, New Point(x + 1, y), New Point(x + 5, y))
    e.Graphics.DrawLine(penMark, New Point(_ActPartScroll.Width / 2, _ActPartScroll.Top), New Point(_ActPartScroll.Width / 2, _ActPartScroll.Bottom))
    e.Graphics.DrawLine(penLine1, New Point(_ActPartScroll.Width / 2 - 1, _ActPartScroll.Top), New Point(_ActPartScroll.Width / 2 - 1, _ActPartScroll.Bottom))
    penMark.Dispose()
    penLine1.Dispose()

    ' y grows with Value, so the marker moves downward as Value increases.
    y = (_ActPartScroll.Height / (Maximum - Minimum)) * (Value - Minimum) + _ActPartScroll.Top
    Dim marker As New Rectangle(_ActPartScroll.Width / 2 - 4, y - 4, 8, 8)
    e.Graphics.FillEllipse(Brushes.Gray, marker)
    e.Graphics.DrawEllipse(Pens.Black, marker)

    Dim mouseOver = False
    Dim mouseClick = False

    If _MouseOverIndex = 1 Then mouseOver = True
    If _MouseClickIndex = 1 Then mouseClick = True
    PaintButton(e, _ActPartMinus, "-", mouseOver, mouseClick)

    If _MouseOverIndex = 2 Then mouseOver = True Else mouseOver = False
    If _MouseClickIndex = 2 Then mouseClick = True Else mouseClick = False
    PaintButton(e, _ActPartPlus, "+", mouseOver, mouseClick)
  End Sub

  Private Sub PaintButton(e As PaintEventArgs, bounds As Rectangle, text As String, mouseOver As Boolean, mouseClick As Boolean)
    Dim sf As New StringFormat
    sf.Alignment = StringAlignment.Center
    sf.LineAlignment = StringAlignment.Center
    Dim back As Color = Globals.Colors.ApplicationBackground
    If mouseOver Then back = Globals.Colors.ButtonHover
    ' Pressed colour overrides hover because it is assigned last.
    If mouseClick Then back = Globals.Colors.ButtonPressed
    Using backBrush As New SolidBrush(back)
      e.Graphics.FillRectangle(backBrush, bounds)
    End Using
    e.Graphics.DrawString(text, SystemFonts.DefaultFont, Brushes.Gray, bounds, sf)
    sf.Dispose()
  End Sub

  Private Sub SizeSlider_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
    _LastMousePos = e.Location
    _MouseClickIndex = 0
    _MarkerInGrabbing = False

    ' The three areas don't overlap, so at most one of these branches applies to a click.
    If _ActPartMinus.Contains(e.Location) Then
      _MouseClickIndex = 1
      SetValue(1)
    End If

    If _ActPartPlus.Contains(e.Location) Then
      _MouseClickIndex = 2
      SetValue(2)
    End If

    ' A grab starts anywhere in the track, not only on the marker, and Value moves relative to the
    ' mouse rather than jumping to the click point.
    If _ActPartScroll.Contains(e.Location) Then
      _MarkerInGrabbing = True
    End If

    Invalidate()
  End Sub

  Private Sub SizeSlider_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
    _MouseOverIndex = 0

    If Not _MarkerInGrabbing Then
      If _ActPartMinus.Contains(e.Location) Then
        _MouseOverIndex = 1
      End If

      If _ActPartPlus.Contains(e.Location) Then
        _MouseOverIndex = 2
      End If
    Else
      'Get Mouse shift and remember Mouse Pos
      Dim shift = e.Location - CType(_LastMousePos, Size)
      _LastMousePos = e.Location

      'Calc act Value
      Dim actMouseShift = shift.X
      Dim actPartValueLength = _ActPartScroll.Width
      ' A downward move (positive Y) increases Value, matching how the vertical track is painted.
      If Orientation = Windows.Forms.Orientation.Vertical Then
        actMouseShift = shift.Y
        actPartValueLength = _ActPartScroll.Height
      End If

      ' Example: range 3.9 over a 148-pixel track with a 10-pixel shift gives a change of about
      ' 0.26.
      Dim change = ((Maximum - Minimum) / actPartValueLength) * (actMouseShift)
      Value += change
      If Value < Minimum Then Value = Minimum
      If Value > Maximum Then Value = Maximum

      Invalidate()
      RaiseEvent Scroll(Me, Value)
    End If

    ' Also repaints when only the hover area changed.
    Invalidate()
  End Sub

  Private Sub SizeSlider_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
    _MouseClickIndex = 0
    _MarkerInGrabbing = False
    Invalidate()
  End Sub

  Private Sub SizeSlider_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
    ' Wheel up lowers Value one step and wheel down raises it, whatever the size of Delta.
    If e.Delta > 0 Then
      SetValue(1)
    Else
      SetValue(2)
    End If
    Invalidate()
  End Sub

  Private Sub SizeSlider_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
    ' The drag flag is not cleared here; only MouseUp ends a drag.
    _MouseClickIndex = 0
    _MouseOverIndex = 0
    Invalidate()
  End Sub

  Private Sub SetValue(index As Integer)
    ' Steps by 0.1 and then clamps, e.g. 0.15 minus 0.1 gives 0.05, clamped to 0.1; Scroll is
    ' raised even when clamping leaves Value unchanged.
    If index = 1 Then Value -= 0.1
    If index = 2 Then Value += 0.1
    If Value < Minimum Then Value = Minimum
    If Value > Maximum Then Value = Maximum
    RaiseEvent Scroll(Me, Value)
  End Sub

  Private Sub SizeSlider_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Me.MouseDoubleClick
    If _ActPartScroll.Contains(e.Location) Then
      ' Resets to 1.0, the value marked by the tick.
      Value = 1.0
      RaiseEvent Scroll(Me, Value)
      Invalidate()
    End If
  End Sub

End Class

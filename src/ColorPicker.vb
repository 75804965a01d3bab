' Draws a color-picker surface and reports the color under the mouse. A cached bitmap is filled
' pixel by pixel from PositionToColor, so the drawing and the picking use the same mapping.
' Dragging moves PointerPos and updates PickedColor. Timer1 repeats OnColorChanged during a drag,
' and MouseUp sends a final one. ColorToPosition reverses the mapping to place the marker, and a
' resize only flags the bitmap for rebuilding on the next paint.
Imports Globals.GDIHelper

Public Class ColorPickerHSV


    Private Const BoxWidth As Integer = 20
    Private PointerPos As Point
    Private Pointing As Boolean = False
    ''' <summary>
    ''' Starts True so the first paint builds the bitmap, and is set again on resize.
    ''' </summary>
    Private BmpChanged As Boolean = True
    Private mouseMovePos As Point
    Private pickerBMP As Bitmap
    ''' <summary>
    ''' Handlers of OnColorChanged read the chosen color from this field.
    ''' </summary>
    Public PickedColor As Color = Color.Black

    Public Event OnColorChanged(ByVal sender As Object, ByVal e As EventArgs)

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ScaleColorBmp()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub ScaleColorBmp()
        Dim w As Integer = Me.Width
        Dim h As Integer = Me.Height
        Dim oldBMP As Bitmap = pickerBMP
        pickerBMP = New Bitmap(w, h)
        For i As Integer = 0 To w - 1
            For j As Integer = 0 To h - 1
                pickerBMP.SetPixel(i, j, PositionToColor(New Point(i, j)))
            Next
        Next
        Me.BackgroundImage = pickerBMP
        ' The old bitmap is disposed only after the new one is assigned, so BackgroundImage never
        ' refers to a disposed image.
        If oldBMP IsNot Nothing Then oldBMP.Dispose()
        Me.BackgroundImageLayout = ImageLayout.Stretch
        BmpChanged = False
    End Sub


    ''' <summary>
    ''' The left BoxWidth columns are a gray ramp from white at the top to black at the bottom. The
    ''' rest shows hue across and lightness down at full saturation. For example, at Width 120, x =
    ''' 70 gives hue (70 - 20) / 99, about 0.505. Inputs are clamped because a held drag can report
    ''' points outside the control.
    ''' </summary>
    Public Function PositionToColor(point As Point) As Color
        Dim ReturnColor As Color
        If point.X < BoxWidth Then
            'Sw grad
            Dim colX As Single
            colX = point.X / (BoxWidth - 1)
            Dim col As Single
            col = point.Y / Me.Height
            colX = clamp(colX, 0, 1)
            col = 1 - clamp(col, 0, 1)
            ReturnColor = Color.FromArgb(col * 255, col * 255, col * 255)
        Else
            'Farvegrad
            Dim Hue As Single
            Hue = (point.X - BoxWidth) / (Me.Width - BoxWidth - 1)
            Dim Lum As Single
            Lum = point.Y / (Me.Height - 1)
            Hue = clamp(Hue, 0, 1)
            Lum = clamp(Lum, 0, 1)
            ReturnColor = New HSLColor(Hue, 1, 1 - Lum)
        End If
        Return ReturnColor
    End Function

    Public Function ColorToPosition(Color As Color) As Point
        Dim cHSL As New HSLColor(Color)
        Dim R_X As Integer = BoxWidth + cHSL.Hue * (Me.Width - BoxWidth - 1)
        Dim rgbColor As System.Drawing.Color = cHSL
        ' A gray has no usable hue, so it goes to the middle of the gray strip at x = 10.
        If rgbColor.R = rgbColor.G And rgbColor.B = rgbColor.G Then R_X = BoxWidth \ 2
        Dim R_Y As Integer = (1 - cHSL.Luminosity) * (Me.Height - 1)
        PointerPos = New Point(R_X, R_Y)
        Me.Invalidate()
        Return New Point(R_X, R_Y)
    End Function

    Private Function clamp(p_Val As Single, minimum As Single, maximum As Single) As Single
        If p_Val < minimum Then
            Return minimum
        End If

        If p_Val > maximum Then
            Return maximum
        End If

        Return p_Val
    End Function

    Private Sub ColorPicker_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If BmpChanged Then ScaleColorBmp()
        If pickerBMP Is Nothing = False Then
            e.Graphics.DrawImage(pickerBMP, 0, 0, Me.Width, Me.Height)
            ' Draws a 12 by 8 outline centered on PointerPos.
            e.Graphics.DrawRectangle(Pens.White, CInt(PointerPos.X - 6), CInt(PointerPos.Y - 4), CInt(12), CInt(8))
        End If
    End Sub

    Private Sub ColorPicker_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Me.Cursor = Cursors.Cross
        Timer1.Start()
        ' Picks a color right away on the click instead of waiting for the first move.
        ColorPicker_MouseMove(sender, e)
    End Sub


    Private Sub ColorPicker_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Pointing Then Return
        ' Only movement with a button held changes the color.
        If e.Button = Windows.Forms.MouseButtons.None Then Return
        mouseMovePos = New Point(e.X, e.Y)
        PointerPos = mouseMovePos
        PickedColor = PositionToColor(mouseMovePos)
        Me.Invalidate()
    End Sub

    Private Sub ColorPicker_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Me.Cursor = Cursors.Default
        Timer1.Stop()
        mouseMovePos = New Point(e.X, e.Y)
        PickedColor = PositionToColor(mouseMovePos)
        ' This event still fires after the timer stops, so listeners get the color at the release
        ' point.
        RaiseEvent OnColorChanged(Me, New System.EventArgs)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Repeats the change event at the timer interval while the button stays down.
        RaiseEvent OnColorChanged(Me, New System.EventArgs)
    End Sub

    Private Sub ColorPicker_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        BmpChanged = True
        Me.Invalidate()
    End Sub
End Class

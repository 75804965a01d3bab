' Draws a compact transport display: a timecode readout whose digits light up by magnitude,
' HR/MIN/SEC/FR labels, two level bars and a frame-rate label, all under a glossy rounded border.
' A host pushes the time and levels through SetPositionInfo, which only stores them and requests a
' repaint, and OnPaint draws everything from those fields. Each paint also rebuilds the hit
' rectangles that the MouseUp handler tests, so clicks only register once the control has been
' painted. A click on the time raises OnClickOnTime, and choosing a menu entry raises
' OnChangeFrameRate.
Imports Globals

Public Class VUMeterControl

    Private ttimeCode As New Globals.TTimeCode(0, Globals.TimeCodeResolution.fps24)
    Private leftLevel As Single = 0, rightLevel As Single = 0
    Private ReadOnly timeFont As New Font("Segoe UI", 18, FontStyle.Regular)
    Private ReadOnly fontSmall As New Font("Segoe UI", 6, FontStyle.Bold)

    Private TimeFASTRect As System.Drawing.Rectangle
    Private TimeSLOWRect As System.Drawing.Rectangle
    Private FPSRect As System.Drawing.Rectangle

    Event OnChangeVolumen(ByVal sender As Object, ByVal newVolumen As Single)
    Event OnChangeFrameRate(ByVal sender As Object, ByVal newResolution As Globals.TimeCodeResolution)
    Event OnClickOnTime(ByVal sender As Object, ByVal e As EventArgs)
    Private FPSMenu As DevExpress.XtraBars.PopupMenu
    Private WithEvents BarManager1 As DevExpress.XtraBars.BarManager

    ''' <summary>
    ''' The fonts, the popup menu and the bar manager are created by this class rather than by the
    ''' designer, so they are released here.
    ''' </summary>
    Private Sub VUMeterControl_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        timeFont.Dispose()
        fontSmall.Dispose()
        FPSMenu.Dispose()
        BarManager1.Dispose()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Double buffering with all painting in WM_PAINT avoids flicker on the frequent repaints,
        ' and ResizeRedraw repaints the whole control on resize.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        FPSMenu = New DevExpress.XtraBars.PopupMenu()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager()
        FPSMenu.Manager = Me.BarManager1
        ' The order in which these items are added fixes their indices in BarManager1.Items, which
        ' BarManager1_ItemClick maps to 24, 25, 30 and 60 fps.
        FPSMenu.AddItem(New DevExpress.XtraBars.BarButtonItem(FPSMenu.Manager, "24 fps"))
        FPSMenu.AddItem(New DevExpress.XtraBars.BarButtonItem(FPSMenu.Manager, "25 fps"))
        FPSMenu.AddItem(New DevExpress.XtraBars.BarButtonItem(FPSMenu.Manager, "30 fps"))
        FPSMenu.AddItem(New DevExpress.XtraBars.BarButtonItem(FPSMenu.Manager, "60 fps"))

        ' Makes the same menu open on a right-click, in addition to the left-click on the fps
        ' label handled in MouseUp.
        Me.BarManager1.SetPopupContextMenu(Me, FPSMenu)
    End Sub

    Public Sub SetPositionInfo(ttimeCode As Globals.TTimeCode, LevelLeft As Single, LevelRight As Single)
        ' Nothing is drawn here; the new values are painted on the next OnPaint that Invalidate
        ' triggers.
        Me.ttimeCode = ttimeCode
        Me.leftLevel = LevelLeft
        Me.rightLevel = LevelRight
        Invalidate()
    End Sub

    Property Volumen As Integer = 100
    Property Resolution As Globals.TimeCodeResolution = Globals.TimeCodeResolution.fps30

    ''' <summary>
    ''' Draws back to front: background, text and bars, then the gloss clipped to the rounded path,
    ''' then the border stroke last so it stays on top.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim gr = e.Graphics
        gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        '----- draw border -------
        Dim borderRect As Rectangle = Rectangle.Inflate(ClientRectangle, -1, -1)
        Dim pathBorder = Globals.GDIHelper.RoundedRectangle.Create(borderRect, 4)
        gr.FillPath(SystemBrushes.Control, pathBorder)

        DrawTimecode(gr, New Point(15, 2))

        Dim activeBrush As SolidBrush = SystemBrushes.ControlLightLight
        Dim activeBrushTextActive As SolidBrush = SystemBrushes.Highlight
        gr.DrawString("HR", fontSmall, activeBrush, New PointF(25, 32))
        gr.DrawString("MIN", fontSmall, activeBrush, New PointF(53, 32))
        gr.DrawString("SEC", fontSmall, activeBrush, New PointF(85, 32))
        gr.DrawString("FR", fontSmall, activeBrush, New PointF(118, 32))
        Dim secs = ttimeCode.TotalSeconds
        ' Each label is first drawn grey and then redrawn in the highlight colour once the time
        ' reaches its unit. For example, 75 seconds lights FR, SEC and MIN but leaves HR grey.
        If secs > 0 Then gr.DrawString("FR", fontSmall, activeBrushTextActive, New PointF(118, 32))
        If secs >= 1 Then gr.DrawString("SEC", fontSmall, activeBrushTextActive, New PointF(85, 32))
        If secs >= 60 Then gr.DrawString("MIN", fontSmall, activeBrushTextActive, New PointF(53, 32))
        If secs >= 3600 Then gr.DrawString("HR", fontSmall, activeBrushTextActive, New PointF(25, 32))

        DrawVerticalBarGraph(gr, New PointF(150, 10), leftLevel)
        DrawVerticalBarGraph(gr, New PointF(162, 10), rightLevel)

        Dim fpsString As String = Globals.TimecodeHelper.FramerateToString(Resolution)
        ' The rectangle is reassigned on every paint so that the MouseUp hit test matches where
        ' the fps text is drawn.
        FPSRect = New Rectangle(177, 32, 40, 24)
        Using sf As New StringFormat(StringFormatFlags.FitBlackBox)
            gr.DrawString(fpsString, fontSmall, activeBrushTextActive, FPSRect, sf)
        End Using

        Dim mg As New Globals.GDIHelper.MirrorGradient(Color.White, 0.38F, 0.2F, 0.14F, 0.17F)
        gr.SetClip(pathBorder)
        mg.FillRectangle(gr, borderRect, 0.5F, 40)
        gr.ResetClip()
        Using lbrBorder As New System.Drawing.Drawing2D.LinearGradientBrush(System.Drawing.Rectangle.Inflate(borderRect, 1, 1), SystemColors.ControlDarkDark, SystemColors.ControlLight, System.Drawing.Drawing2D.LinearGradientMode.Vertical), borderPen As New Pen(lbrBorder, 1)
            gr.DrawPath(borderPen, pathBorder)
        End Using
        pathBorder.Dispose()

    End Sub

    Private Sub DrawTimecode(ByVal g As Graphics, ByVal p As Point)

        Dim timecodeString As String = "00:00:00:00"
        If (ttimeCode.TotalSeconds < 0) Then
            ' A negative time replaces the stored field with zero at the current Resolution, so
            ' the reset persists beyond this paint.
            ttimeCode = New Globals.TTimeCode(0, Resolution)
        End If
        timecodeString = ttimeCode.ToFullTimecodeString

        Dim activeBrush As SolidBrush = SystemBrushes.Highlight
        Dim inactiveBrush As SolidBrush = SystemBrushes.ControlLight
        Dim secs = ttimeCode.TotalSeconds
        If secs < 0 Then secs = 0
        '       down to minimum 1 frame length
        Dim colors() As SolidBrush = {If(secs >= 10 * 60 * 60, activeBrush, inactiveBrush),
                                      If(secs >= 1 * 60 * 60, activeBrush, inactiveBrush),
                                      If(secs >= 1 * 60 * 60, activeBrush, inactiveBrush),
                                      If(secs >= 10 * 60, activeBrush, inactiveBrush),
                                      If(secs >= 1 * 60, activeBrush, inactiveBrush),
                                      If(secs >= 1 * 60, activeBrush, inactiveBrush),
                                      If(secs >= 10, activeBrush, inactiveBrush),
                                      If(secs >= 1, activeBrush, inactiveBrush),
                                      If(secs >= 1, activeBrush, inactiveBrush),
                                      If(secs > 0, activeBrush, inactiveBrush),
                                      If(secs > 0, activeBrush, inactiveBrush)
                                     }

        Dim drawPos As Point = p
        Dim ci As Integer = 0
        For Each c As Char In timecodeString
            g.DrawString(c, timeFont, colors(ci), drawPos)
            ' MeasureString includes GDI+ padding around each glyph, so 8 pixels are subtracted to
            ' pack the digits tightly.
            drawPos.X += (g.MeasureString(c, timeFont).Width - 8.0F)
            ci += 1
        Next
        TimeFASTRect = New Rectangle(p.X, p.Y, 120, 40)
    End Sub


    Private Sub DrawVerticalBarGraph(ByVal g As Graphics, ByVal modelleft As PointF, ByVal Level As Single)
        Dim barLeft As Integer = modelleft.X
        Dim barTop As Integer = modelleft.Y

        Dim barWidth As Integer = 8
        Dim level2 As Single = Level

        Dim lowerBody As Rectangle = New Rectangle(barLeft, barTop, 8, 28)
        ' Level is treated as a fraction of the 28-pixel track, filled from the bottom. For
        ' example, a level of 0.5 gives a fill starting 14 pixels down that is 14 pixels tall.
        Dim upperBody As Rectangle = New Rectangle(barLeft, barTop + (28.0F - (28 * level2)), 8, 28 * level2)
        g.FillRectangle(SystemBrushes.Control, lowerBody)
        g.FillRectangle(SystemBrushes.Highlight, upperBody)
        Using mainShaft As New Pen(SystemColors.ControlDarkDark, 2)
            ' Draws eight dark lines spaced 4 pixels apart across the bar, which splits the track
            ' into segments.
            For i = 0 To 7
                g.DrawLine(mainShaft, New PointF(barLeft - 1, barTop), New PointF(barLeft + 1 + barWidth, barTop))

                barTop += 4
            Next
        End Using
    End Sub

    Private Sub VUMeterControl_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        If (TimeSLOWRect.Contains(e.Location)) Then

        End If
        If (TimeFASTRect.Contains(e.Location)) Then
            ' TimeFASTRect is the 120×40 area set by DrawTimecode.
            RaiseEvent OnClickOnTime(Me, New EventArgs)
        End If
        If (FPSRect.Contains(e.Location)) Then
            ' MousePosition is in screen coordinates, which is what ShowPopup needs, unlike
            ' e.Location.
            FPSMenu.ShowPopup(MousePosition)
        End If
    End Sub

    Private Sub BarManager1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManager1.ItemClick
        ' Resolution itself is not changed here, so the fps label only updates once a handler of
        ' OnChangeFrameRate sets Resolution.
        Select Case BarManager1.Items.IndexOf(e.Item)
            Case 0 : RaiseEvent OnChangeFrameRate(Me, Globals.TimeCodeResolution.fps24)
            Case 1 : RaiseEvent OnChangeFrameRate(Me, Globals.TimeCodeResolution.fps25)
            Case 2 : RaiseEvent OnChangeFrameRate(Me, Globals.TimeCodeResolution.fps30)
            Case 3 : RaiseEvent OnChangeFrameRate(Me, Globals.TimeCodeResolution.fps60)
        End Select

        Invalidate()
    End Sub

End Class

' A square pad that plots each selected position-capable subfixture's pan and tilt as a small
' cross and turns mouse drags and buttons into new pan/tilt programmer values. OnSelectionChange
' fills PanTiltSubList, which painting and both move methods then walk. ProgrammerTools and
' FadeMath come only from the AfterLoadProject handler, so painting and dragging depend on a
' project having been loaded. A drag runs MouseDown, then MouseMove for each step, which calls
' PanMoveDelta or PanMoveAbs depending on ckDelta; each builds fade commands for Programmer_FadeTo
' and raises the update-programmer-values event on every third step, and MouseUp raises it once
' more. A timer repaints the pad while it is visible and is switched off for the length of a drag.
Imports System.Drawing.Drawing2D
Imports V3D.Helper.MyHelper
Imports System.Windows.Forms
Imports System.Drawing
Public Class ctrPanTiltMovement

    ''' <summary>
    ''' List of Pan Tilt Subfixtures currently selected
    ''' </summary>
    ''' <remarks></remarks>
    Dim PanTiltSubList As New List(Of V3D.TSubFixture)

    Private ProgrammerTools As V3D.TProgrammerTools
    Private chaseManager As V3D.TChaseManager
    Private FadeMath As V3D.TFadeMath
    ''' <summary>
    ''' Last mouse position with Y flipped so that up is positive; each move step measures its delta
    ''' from here and then replaces it.
    ''' </summary>
    Private pan_xy As System.Drawing.Point
    Private pan_xy2 As System.Drawing.Point
    ''' <summary>
    ''' Step counter for throttling the update event, which is raised when it reaches 3 and then
    ''' reset to 0.
    ''' </summary>
    Private timer_tick As Integer = 0
#Region "SelectionChange / Paint / Draw"

    ''' <summary>
    ''' Caches the loaded project's services; it runs on every project load, so the cached
    ''' references follow the current project.
    ''' </summary>
    Private Sub InitProject(proj As V3D.TProject)

        ProgrammerTools = proj.ProgrammerTools
        chaseManager = proj.ChaseManager
        FadeMath = proj.FadeMath
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        V3D.Translator.TranslateControl(Me)
        AddHandler V3D.TEvent.AfterLoadProject, AddressOf InitProject
        AddHandler V3D.TEvent.AfterClickRelease, AddressOf AfterClickReleaseActivation
    End Sub

    Private Sub ctrPanTiltMovement_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.DesignMode Then
            ' Repaint polling runs only while the control is shown; in the designer the timer is
            ' left alone.
            Timer1.Enabled = Me.Visible
        End If

    End Sub

    ''' <summary>
    ''' If the Selection of Sources changes in the Program
    ''' </summary>
    ''' <param name="AllSelectedFunctions"></param>
    ''' <param name="UniqueFeatureTypeList"></param>
    ''' <remarks></remarks>
    Public Sub OnSelectionChange(ByVal AllSelectedFunctions As System.Collections.Generic.List(Of V3D.TSource_DMX), ByVal UniqueFeatureTypeList As List(Of V3D.TBaseFeature))


        'Get all Subfixtures
        Dim selectedSubs As New List(Of V3D.TSubFixture)
        ' Collects every subfixture of each selected function's fixture; the Contains check stops
        ' a fixture from being added twice when several of its functions are selected.
        For Each xFunction As V3D.TSource_DMX In AllSelectedFunctions
            For Each subFix As V3D.TSubFixture In xFunction.MyFixture.SubFixtures
                If Not selectedSubs.Contains(subFix) Then
                    selectedSubs.Add(subFix)
                End If
            Next
        Next

        'filter Subfixtures After Pan/Tilt
        PanTiltSubList.Clear()
        ' Tracks the highest SubFixID among position-capable subs, e.g. subs with IDs 1, 2 and 3
        ' give 3, which becomes the sub selector's count.
        Dim _SubPointsExist As Integer = 0
        For Each xPanTilt As V3D.TSubFixture In selectedSubs
            'filter selected Subfixtures
            If xPanTilt.ParentFixture.PatchedMode Is Nothing Then Continue For
            Dim p As List(Of V3D.TFeatureFunction) = xPanTilt.ParentFixture.PatchedMode.GetFeatureList(Globals.PARAMETER_TYPES.POSITION_FEATURES, xPanTilt.SubFixID, True)
            If p.Count > 0 Then
                'Do something with selected subs
                PanTiltSubList.Add(xPanTilt)
                If xPanTilt.SubFixID > _SubPointsExist Then
                    _SubPointsExist = xPanTilt.SubFixID
                End If
            End If
        Next

        Me.pDraw.Invalidate()
        Me.CtrSubSelector1.SetSubCount(_SubPointsExist)
    End Sub

    Private Sub AfterClickReleaseActivation()
        Activity_Info(False)
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        If Me.Visible Then
            pDraw.Invalidate()
        End If

    End Sub
    Private Sub pDraw_Paint(sender As Object, e As PaintEventArgs) Handles pDraw.Paint
        If Me.DesignMode Then Exit Sub

        DrawGrid(e.Graphics)

        ' Positions are read from the programmer chase, so the crosses show programmed values, not
        ' live output.
        Dim CurrProgCHASE As V3D.TChase = ProgrammerTools.GetProgrammerChase

        Dim bx As Integer = pDraw.Width
        Dim by As Integer = pDraw.Height

        Dim p As New List(Of Point)

        For Each spantilt As V3D.TSubFixture In PanTiltSubList

            Dim PanFunction As V3D.TFixtureFunction = spantilt.GetPanFunction
            Dim TiltFunction As V3D.TFixtureFunction = spantilt.GetTiltFunction

            ' -1 marks a channel that has no value in the programmer chase; a subfixture lacking a
            ' pan or tilt function is instead placed at 0.5, the middle of that axis.
            Dim PosPan As Single = -1
            Dim PosTilt As Single = -1

            'Check all functions

            If Not PanFunction Is Nothing Then
                If CurrProgCHASE.ContainsChannel(PanFunction.Source) Then
                    PosPan = CurrProgCHASE.GetProgrammerValue(PanFunction.Source).ChannelValue.Center
                End If
            Else
                PosPan = 0.5
            End If
            If Not TiltFunction Is Nothing Then
                If CurrProgCHASE.ContainsChannel(TiltFunction.Source) Then
                    PosTilt = CurrProgCHASE.GetProgrammerValue(TiltFunction.Source).ChannelValue.Center
                End If
            Else
                PosTilt = 0.5
            End If

            'convert for inverted settings
            If ckSwapPT.Checked Then
                Dim t As Single = PosPan
                PosPan = PosTilt
                PosTilt = t
            End If
            If ckInvTilt.Checked Then
                PosTilt = 1 - PosTilt
            End If
            If ckInvPan.Checked Then
                PosPan = 1 - PosPan
            End If

            ''convert from byte to point
            Dim xp As Single = bx * PosPan
            ' Tilt is drawn bottom-up: on a 280 px pad, tilt 0.25 gives yp = 280 - 70 = 210, and
            ' pan 0.5 gives xp = 140.
            Dim yp As Single = by - by * PosTilt

            If PosPan > -1 And PosTilt > -1 Then
                DrawXY(e.Graphics, spantilt.ParentFixture.Selected, New Point(xp, yp))

            End If
        Next
    End Sub

    Private Sub DrawGrid(graphics As Graphics)

        ' Tenth lines are drawn in the dark pen first, then quarter lines in the lighter pen on
        ' top; on a 280 px pad that gives lines every 28 px, with quarters at 70, 140 and 210.
        For _f As Single = 0 To 1 Step 0.1
            Dim MappedX As Integer = pDraw.Width * _f
            Dim MappedY As Integer = pDraw.Height * _f

            graphics.DrawLine(SystemPens.ControlDarkDark, MappedX, 0, MappedX, pDraw.Height)
            graphics.DrawLine(SystemPens.ControlDarkDark, 0, MappedY, pDraw.Width, MappedY)

        Next

        For _f As Single = 0 To 1 Step 0.25
            Dim MappedX As Integer = pDraw.Width * _f
            Dim MappedY As Integer = pDraw.Height * _f

            graphics.DrawLine(SystemPens.Control, MappedX, 0, MappedX, pDraw.Height)
            graphics.DrawLine(SystemPens.Control, 0, MappedY, pDraw.Width, MappedY)

        Next

    End Sub

    Private Sub DrawXY(graphics As Graphics, DrawGreen As Boolean, p As Point)
        ' Each cross has arms 3 px long; crosses for fixtures that are currently selected use the
        ' highlight pen.
        Dim r As Integer = 3
        Dim p1 As Pen = SystemPens.ControlLight
        If DrawGreen Then
            p1 = SystemPens.Highlight
        End If
        graphics.DrawLine(p1, p.X - r, p.Y, p.X + r, p.Y)
        graphics.DrawLine(p1, p.X, p.Y - r, p.X, p.Y + r)

    End Sub

#End Region

#Region "Direct Modification Mouse"

    Private Sub pDraw_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseDown
        ' Stops timed repaints so that during the drag the pad is redrawn only by the move
        ' handler.
        Timer1.Enabled = False
        ' Storing the press point as the start means the forwarded move below sees a zero delta,
        ' and setting timer_tick to 4 makes that first step raise the update event at once.
        Dim a As System.Drawing.Point = New System.Drawing.Point(e.X, pDraw.Height - e.Y)
        pan_xy = a
        pan_xy2 = e.Location
        timer_tick = 4
        pDraw_MouseMove(sender, e)
    End Sub

    Private Sub pDraw_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseMove
        'convert point coordiantes
        Dim a As System.Drawing.Point = New System.Drawing.Point(e.X, pDraw.Height - e.Y)

        ' Moves with no button held only convert coordinates and change nothing.
        If (e.Button <> Windows.Forms.MouseButtons.None) Then
            Dim dd As System.Drawing.Point = a - pan_xy
            pan_xy = a

            ' Steps longer than 50 px on either axis are dropped, but pan_xy has already moved on,
            ' so the next step is measured from the new point.
            If Math.Abs(dd.X) > 50 Then
                Return
            End If
            If Math.Abs(dd.Y) > 50 Then
                Return
            End If

            If ckDelta.Checked Then
                'delta
                Dim df As System.Drawing.PointF = New System.Drawing.PointF(dd.X / pDraw.Width, dd.Y / pDraw.Height)

                If (ckSpeedSlow.Checked) Then
                    df.X *= 0.02
                    df.Y *= 0.02
                ElseIf (ckSpeedMed.Checked) Then
                    df.X *= 0.4
                    df.Y *= 0.4
                End If

                PanMoveDelta(df)
            Else
                'absolut
                Dim df As System.Drawing.PointF = New System.Drawing.PointF(a.X / pDraw.Width, a.Y / pDraw.Height)
                PanMoveAbs(df)
            End If

            pDraw.Invalidate()
        End If
    End Sub

    Private Sub pDraw_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDraw.MouseUp

        ' Ends the drag: FadeMath.WaitOneLoop is called before a final update event, and timed
        ' repaints resume.
        FadeMath.WaitOneLoop()
        V3D.TEvent.Raise_UpdateProgrammerValues(Me)
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Move Cursor to another side if out of bounds
    ''' </summary>
    ''' <param name="p"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CorrectCursorPosition(p As System.Drawing.Point) As Boolean

        If p.X > pDraw.Width Then
            Dim np As Point = System.Windows.Forms.Cursor.Position
            np.X -= pDraw.Width
            System.Windows.Forms.Cursor.Position = np
            Return True
        ElseIf p.X < 0 Then
            Dim np As Point = System.Windows.Forms.Cursor.Position
            np.X += pDraw.Width
            System.Windows.Forms.Cursor.Position = np
            Return True
        ElseIf p.Y > pDraw.Height Then
            Dim np As Point = System.Windows.Forms.Cursor.Position
            np.Y -= pDraw.Height
            System.Windows.Forms.Cursor.Position = np
            Return True
        ElseIf p.Y < 0 Then
            Dim np As Point = System.Windows.Forms.Cursor.Position
            np.Y += pDraw.Height
            System.Windows.Forms.Cursor.Position = np
            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Adds the offset to each subfixture's current programmer value, falling back to the
    ''' function's HomeValue, e.g. pan 0.48 plus 0.1 gives 0.58, while 0.95 plus 0.1 is passed
    ''' through Clamp with bounds 0 and 1.
    ''' </summary>
    Private Sub PanMoveDelta(p1 As System.Drawing.PointF)
        Dim dmx As V3D.TChase = ProgrammerTools.GetProgrammerChase
        Dim PList As New List(Of V3D.TFadeCommand)
        Dim ft As Double = FadeMath.FRAMETIME
        For Each xUni As V3D.TSubFixture In PanTiltSubList
            Dim p As System.Drawing.PointF = p1

            Dim PosPan As Single = -1
            Dim PosTilt As Single = -1

            Dim PanFunction As V3D.TFixtureFunction = xUni.GetPanFunction
            Dim TiltFunction As V3D.TFixtureFunction = xUni.GetTiltFunction

            If Not PanFunction Is Nothing Then
                If dmx.ContainsChannel(PanFunction.Source) Then
                    PosPan = dmx.GetProgrammerValue(PanFunction.Source).ChannelValue.Center
                End If
            End If
            If Not TiltFunction Is Nothing Then
                If dmx.ContainsChannel(TiltFunction.Source) Then
                    PosTilt = dmx.GetProgrammerValue(TiltFunction.Source).ChannelValue.Center
                End If
            End If

            If Not PanFunction Is Nothing Then
                If PosPan = -1 Then PosPan = PanFunction.HomeValue
            End If
            If Not TiltFunction Is Nothing Then
                If PosTilt = -1 Then PosTilt = TiltFunction.HomeValue
            End If

            'convert for inverted settings
            If ckInvPan.Checked Then
                ' Inversion negates the offset, and the swap is applied after inversion.
                p = New System.Drawing.PointF(p.X * -1, p.Y)
            End If
            If ckInvTilt.Checked Then
                p = New System.Drawing.PointF(p.X, p.Y * -1)
            End If
            If ckSwapPT.Checked Then
                p = New System.Drawing.PointF(p.Y, p.X)
            End If

            'modify actual programmer value
            If Not ckLockPan.Checked Then PosPan += p.X
            If Not ckLockTilt.Checked Then PosTilt += p.Y

            PosPan = Clamp(0, 1, PosPan)
            PosTilt = Clamp(0, 1, PosTilt)

            Dim DoFade As Boolean = True
            ' When no sub is checked in the selector, every subfixture moves; otherwise only those
            ' whose SubFixID is checked receive commands.
            If Not Me.CtrSubSelector1.IsNothingChecked Then
                If Not Me.CtrSubSelector1.IsChecked(xUni.SubFixID) Then
                    DoFade = False
                End If
            End If
            If DoFade Then
                If Not PanFunction Is Nothing Then
                    ' Each command fades a source to its new value over one frame time with the
                    ' INSTANTPROGRAMMER value type.
                    PList.Add(New V3D.TFadeCommand(PanFunction.Source, V3D.TChaseChannel.FADE_VALUE_TYPES.INSTANTPROGRAMMER, PosPan, ft, 0, True))
                End If
                If Not TiltFunction Is Nothing Then
                    PList.Add(New V3D.TFadeCommand(TiltFunction.Source, V3D.TChaseChannel.FADE_VALUE_TYPES.INSTANTPROGRAMMER, PosTilt, ft, 0, True))
                End If
            End If
        Next
        'set programmer
        ProgrammerTools.Programmer_FadeTo(PList)
        If PList.Count > 0 Then
            Activity_Info(True)
        End If
        ' Raising the update event only on every third step limits how often listeners refresh
        ' during a drag.
        timer_tick += 1
        If timer_tick >= 3 Then
            timer_tick = 0
            V3D.TEvent.Raise_UpdateProgrammerValues(Me)
        End If

    End Sub


    ''' <summary>
    ''' Sets every listed subfixture that has both pan and tilt functions to the same pad position,
    ''' with inversion mirroring it as 1 - x and a locked axis sending no command.
    ''' </summary>
    Private Sub PanMoveAbs(p1 As System.Drawing.PointF)
        Dim DMX As V3D.TChase = ProgrammerTools.GetProgrammerChase
        Dim PList As New List(Of V3D.TFadeCommand)
        Dim ft As Double = FadeMath.FRAMETIME
        For Each xPan As V3D.TSubFixture In PanTiltSubList


            Dim p As System.Drawing.PointF = p1

            Dim PosPan As Single = -1
            Dim PosTilt As Single = -1

            Dim PanFunction As V3D.TFixtureFunction = xPan.GetPanFunction
            Dim TiltFunction As V3D.TFixtureFunction = xPan.GetTiltFunction
            If Not PanFunction Is Nothing And Not TiltFunction Is Nothing Then


                If DMX.ContainsChannel(PanFunction.Source) Then
                    PosPan = DMX.GetProgrammerValue(PanFunction.Source).ChannelValue.Center
                End If
                If DMX.ContainsChannel(TiltFunction.Source) Then
                    PosTilt = DMX.GetProgrammerValue(TiltFunction.Source).ChannelValue.Center
                End If

                If PosPan = -1 Then PosPan = PanFunction.HomeValue
                If PosTilt = -1 Then PosTilt = TiltFunction.HomeValue


                'convert for inverted settings

                If ckInvPan.Checked Then
                    ' Absolute inversion mirrors the position around the middle, unlike the delta
                    ' path, which negates the offset.
                    p = New System.Drawing.PointF(1 - p.X, p.Y)
                End If
                If ckInvTilt.Checked Then
                    p = New System.Drawing.PointF(p.X, 1 - p.Y)
                End If
                If ckSwapPT.Checked Then
                    p = New System.Drawing.PointF(p.Y, p.X)
                End If
                'modify actual programmer value


                PosPan = Clamp(0, 1, p.X)
                PosTilt = Clamp(0, 1, p.Y)
                If Not ckLockPan.Checked Then PList.Add(New V3D.TFadeCommand(PanFunction.Source, V3D.TChaseChannel.FADE_VALUE_TYPES.INSTANTPROGRAMMER, PosPan, ft, 0, True))
                If Not ckLockTilt.Checked Then PList.Add(New V3D.TFadeCommand(TiltFunction.Source, V3D.TChaseChannel.FADE_VALUE_TYPES.INSTANTPROGRAMMER, PosTilt, ft, 0, True))
            End If
        Next
        'set programmer
        ProgrammerTools.Programmer_FadeTo(PList)
        If PList.Count > 0 Then
            Activity_Info(True)
        End If
        timer_tick += 1
        If timer_tick >= 3 Then
            timer_tick = 0
            V3D.TEvent.Raise_UpdateProgrammerValues(Me)
        End If

    End Sub

#End Region

#Region "Buttons Move"


    Private Sub ckSpeed_Fast_Click(sender As Object, e As EventArgs) Handles ckSpeedSlow.Click, ckSpeedMed.Click, ckSpeedFast.Click
        ' The three speed buttons act as a radio group; Fast means the delta is not scaled.
        ckSpeedFast.Checked = If(ckSpeedFast Is sender, True, False)
        ckSpeedMed.Checked = If(ckSpeedMed Is sender, True, False)
        ckSpeedSlow.Checked = If(ckSpeedSlow Is sender, True, False)
    End Sub

    ''' <summary>
    ''' Delta and Absolute act as a radio group, and the speed buttons are enabled only in delta
    ''' mode, the only mode that reads them.
    ''' </summary>
    Private Sub ckAbsolut_Click(sender As Object, e As EventArgs) Handles ckDelta.Click, ckAbsolut.Click
        ckAbsolut.Checked = If(ckAbsolut Is sender, True, False)
        ckDelta.Checked = If(ckDelta Is sender, True, False)

        ckSpeedFast.Enabled = ckDelta.Checked
        ckSpeedMed.Enabled = ckDelta.Checked
        ckSpeedSlow.Enabled = ckDelta.Checked
    End Sub

    Private Sub ck_Click(sender As Object, e As EventArgs) Handles ckLockPan.Click, ckLockTilt.Click, ckSwapPT.Click, ckInvTilt.Click, ckInvPan.Click
        ' Toggled through the late-bound checked property, so the handler works for any of these
        ' buttons.
        sender.checked = Not sender.checked
    End Sub

    Private Sub btnCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCenter.Click
        ' 0.5 maps to itself under inversion and swap, so every subfixture with both functions
        ' goes to the centre unless an axis is locked.
        PanMoveAbs(New System.Drawing.PointF(0.5, 0.5))

        pDraw.Invalidate()

        FadeMath.WaitOneLoop()
        V3D.TEvent.Raise_UpdateProgrammerValues(Me)
    End Sub

#End Region

    Private Sub pDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pDraw.Click

    End Sub

    Private Sub ctrPanTiltMovement_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged, Panel1.SizeChanged
        pDraw.Top = 0
        Dim mh As Integer = Panel1.Height
        Dim mw As Integer = Panel1.Width
        ' The pad is kept square with side min(height, width) capped at 280, e.g. a 400x300 panel
        ' gives 280 and a 200x300 panel gives 200.
        Dim b As Integer = mh

        If mw < b Then b = mw
        If b > 280 Then b = 280

        pDraw.Height = b
        pDraw.Width = b
    End Sub

    Private Sub Activity_Info(a As Boolean)
        ' The control's parent is cast to a TabNavigationPage; True shows the marker image on that
        ' tab and False clears it.
        Dim myTab As DevExpress.XtraBars.Navigation.TabNavigationPage = Me.Parent
        myTab.ItemShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        If a Then
            myTab.Image = activityImage
            myTab.Refresh()
        Else
            myTab.Image = Nothing
        End If
    End Sub
    ''' <summary>
    ''' The marker image is loaded from the application resources once for each instance.
    ''' </summary>
    Dim activityImage As Image = Global.Depence_2.My.Resources.Resources.Marker16

    Private Sub CtrSubSelector1_SubCheckedChanged(obj As Object, subID As Integer, isChecked As Boolean) Handles CtrSubSelector1.SubCheckedChanged

    End Sub
End Class

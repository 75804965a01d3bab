' Resizes selected sequencer blocks by dragging their edges. Hovering with no button finds the
' track and selected blocks under the pointer. Within 5 pixels of an edge, it records which edge
' (ClickDist 1 is the start, 2 is the end) and shows the resize cursor. A later left drag uses
' that recorded edge, takes its pixel delta from the block-times snap tool, and rewrites
' StartTime, LengthTime and the scene fade and delay values from their stored memo and temp
' values. MouseDown opens and MouseUp closes one undo action around the whole drag, and fade-in
' rounding is done just before it closes.
Imports Rentelin.Shared
Imports V3D
Imports V3D.Layer

Public Class TSequencerTool_ChangeBlockLenght
    Inherits TSequencerEditorBaseTool

    ''' <summary>
    ''' Catch radius in pixels around a block edge, converted to time on each move.
    ''' </summary>
    Private WhatEndMouseIsCloseTo As Integer = 5
    ''' <summary>
    ''' Edge chosen by the last hover: 0 none, 1 start, 2 end. It is kept through the press, so the
    ''' drag acts on whatever edge was under the pointer just before pressing.
    ''' </summary>
    Private ClickDist As Integer = 0
    Private MouseDownPoint As Point
    Private TrackToChangeBlocktLength As V3D.TBaseTrack
    ''' <summary>
    ''' Snapshot of the selection taken at press. Resizing and quantising work on this list, not on
    ''' the live selection.
    ''' </summary>
    Dim SelectedObjects As New List(Of TBaseBlock)
    ''' <summary>
    ''' Receives all three mouse events so that GetDeltaPixel can supply the snapped drag distance.
    ''' </summary>
    Private myTSequencerSnapTool As TSequencerSnapTool_Base
    ''' <summary>
    ''' True while the hover logic has found a resizable edge under the pointer.
    ''' </summary>
    Public WillChangeBlockLenght As Boolean = False

    Public Sub New(ByVal mTimeLine As TimeLineControl)
        Me.TimeLine = mTimeLine
        myTSequencerSnapTool = New TSequencerSnapTool_BlockTimes(Me.TimeLine)
    End Sub

    ''' <summary>
    ''' Every press sets the resize cursor, clears Handled and opens an undo action, whether or not
    ''' an edge was found. MouseUp always closes that action.
    ''' </summary>
    Public Overrides Sub MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MouseDownPoint = e.Location
        Cursor.Current = Windows.Forms.Cursors.SizeWE

        myTSequencerSnapTool.MouseDown(sender, e)

        Me.Handled = False
        SelectedObjects = Me.TimeLine.GetSelectedBlocks
        UndoRedo.UndoManager.BeginAction("Change Event length")

    End Sub

    Public Overrides Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' MouseTime is the absolute time under the pointer, and CatchDist is the 5-pixel radius in
        ' time. For example, if 5 pixels equal 0.25 and a block ends at 8, the end edge catches
        ' from 7.75 to 8.25.
        Dim MouseTime As Double = Me.TimeLine.PixelToTime(e.Location.X) + Me.TimeLine.TimeLeft
        Dim CatchDist As Double = Me.TimeLine.PixelToTime(WhatEndMouseIsCloseTo)

        ' While Ctrl is held, the move is ignored completely, so the cursor, ClickDist and the
        ' recorded track keep their values.
        If G3D.Keyboard.CtrlKeyDown Then
            Exit Sub
        End If


        If e.Button = Windows.Forms.MouseButtons.None Then

            Dim myCursor = System.Windows.Forms.Cursors.Default
            Dim myTrack = Me.TimeLine.GetTrackAtPoint(e.Location)
            ' Each hover clears the chosen edge and remembers the track under the pointer. That
            ' track must exist for a later drag to resize anything.
            ClickDist = 0
            Me.TrackToChangeBlocktLength = myTrack

            'check for Move Or Resize
            WillChangeBlockLenght = False
            ' Keyframe tracks are never resized by this tool. This exit also skips the cursor
            ' update.
            If TypeOf myTrack Is TTrack_BaseKeyFrame Then
                Exit Sub
            End If

            If Not myTrack Is Nothing Then

                ' Every selected block on the track is tested in turn, and a later match
                ' overwrites ClickDist from an earlier one.
                For Each myBlock As TBaseBlock In myTrack.GetSelectedBlocks(True)
                    Dim DontMoveBlock As Boolean = True
                    Dim BorderMargin As Integer = 6

                    ' Despite its name, DontMoveBlock True marks a block as eligible. Keyframe and
                    ' combination blocks are excluded.
                    If TypeOf myBlock Is TBlock_Keyframe Then
                        DontMoveBlock = False
                    End If
                    If TypeOf myBlock Is TBlock_Combination Then
                        DontMoveBlock = False
                    End If


                    ' The pointer must be at least 6 pixels inside the block's top and bottom, so
                    ' the block's horizontal borders do not trigger resizing.
                    If e.Y >= myBlock.DrawingRectangle.Top + BorderMargin And e.Y <= myBlock.DrawingRectangle.Bottom - BorderMargin And DontMoveBlock = True Then

                        Dim mT As Double = myBlock.StartTime

                        If (TypeOf myBlock Is TBlock_Scene) Then
                            With DirectCast(myBlock, TBlock_Scene)
                                ' A tracking scene with no fade-in and no delay-in cannot be
                                ' resized. The method returns at once, skipping later blocks and
                                ' the cursor update.
                                If .Tracking And .FadeOptions.FadeTime_In = 0 And .FadeOptions.DelayTime_In = 0 Then
                                    Exit Sub
                                Else
                                    ' The end edge is tested first. On a block shorter than twice
                                    ' the catch radius, where both zones overlap, the end edge
                                    ' wins.
                                    If MouseTime >= (mT + myBlock.LengthTime - CatchDist) And MouseTime <= mT + myBlock.LengthTime + CatchDist Then
                                        ClickDist = 2
                                        myCursor = System.Windows.Forms.Cursors.SizeWE
                                        WillChangeBlockLenght = True
                                        Me.Handled = True
                                    ElseIf MouseTime >= (mT - CatchDist) And MouseTime <= mT + CatchDist Then
                                        ClickDist = 1
                                        myCursor = System.Windows.Forms.Cursors.SizeWE
                                        WillChangeBlockLenght = True
                                        Me.Handled = True
                                    End If
                                End If
                            End With
                        Else
                            ' Audio and video blocks can only be resized at their end.
                            If TypeOf myBlock Is TBlock_AudioFile _
                                    Or TypeOf myBlock Is TBlock_VideoFile Then
                                If MouseTime >= (mT + myBlock.LengthTime - CatchDist) And _
                                    MouseTime <= mT + myBlock.LengthTime + CatchDist Then
                                    ClickDist = 2
                                    myCursor = System.Windows.Forms.Cursors.SizeWE
                                    WillChangeBlockLenght = True
                                    Me.Handled = True
                                End If
                            Else
                                ' Sequence blocks can likewise only be resized at their end; all
                                ' other block types are left alone.
                                If TypeOf myBlock Is TBlock_Sequence Then
                                    If MouseTime >= (mT + myBlock.LengthTime - CatchDist) And _
                                        MouseTime <= mT + myBlock.LengthTime + CatchDist Then
                                        ClickDist = 2
                                        myCursor = System.Windows.Forms.Cursors.SizeWE
                                        WillChangeBlockLenght = True
                                        Me.Handled = True
                                    End If
                                End If
                            End If
                        End If

                    End If

                Next
            End If
            Cursor.Current = myCursor
            Exit Sub

        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            'This is the case for the change of extends
            Dim myCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursors.Default


            Dim DeltaPoint As Point = e.Location - MouseDownPoint
            MouseDownPoint = e.Location
            If Not TrackToChangeBlocktLength Is Nothing Then
                myTSequencerSnapTool.MouseMove(sender, e)
                ' The snap tool's delta is used rather than the raw mouse step, so edges can lock
                ' onto block times.
                Dim myRightSnapDelta = myTSequencerSnapTool.GetDeltaPixel

                If ClickDist = 1 Then
                    ChangeSelectedBlockSize(1, myRightSnapDelta)
                    myCursor = System.Windows.Forms.Cursors.SizeWE
                    Me.Handled = True
                ElseIf ClickDist = 2 Then
                    ChangeSelectedBlockSize(2, myRightSnapDelta)
                    myCursor = System.Windows.Forms.Cursors.SizeWE
                    Me.Handled = True
                End If
                ' The timeline is redrawn on every left drag over a known track, even if no edge
                ' was chosen.
                TimeLine.UpdateTimeLine(TimeLineControl.TimeLineViewTypes.Timeline)
            End If
            Cursor.Current = myCursor
        End If

    End Sub

    Public Overrides Sub MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Rundungen absetzen
        QuantiseSceneFadeTime()

        UndoRedo.UndoManager.EndAction()

        myTSequencerSnapTool.MouseUp(sender, e)
        Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Resetting ClickDist makes the next drag depend on a fresh hover.
        ClickDist = 0

    End Sub

    ''' <summary>
    ''' New values are recomputed from each block's Memo_ and tempFadeOptions values plus DeltaTime,
    ''' not from its current values. DeltaTime therefore acts as an offset from those stored values,
    ''' and repeated calls do not accumulate.
    ''' </summary>
    Public Sub ChangeSelectedBlockSize(ByVal PickPoint As Integer, ByVal PixelDelta As Integer)
        Dim DeltaTime As Double = Me.TimeLine.PixelToTime(PixelDelta)
        ' One resolution step is the smallest allowed length. For example, Resolution 10 gives
        ' 0.1.
        Dim minTime As Double = 1 / Me.TimeLine.Resolution

        For Each blok As TBaseBlock In SelectedObjects


            ' Fade-out length of audio and scene blocks; it is 0 for other types.
            Dim OutLength As Double = 0
            If TypeOf blok Is TBlock_AudioFile Then
                OutLength = DirectCast(blok, TBlock_AudioFile).FadeTime_Out
            End If

            If TypeOf blok Is TBlock_Scene Then
                OutLength = DirectCast(blok, TBlock_Scene).FadeOptions.FadeTime_Out
            End If

            If PickPoint = 1 Then
                Dim TempStartTime = blok.StartTime
                ' Only scene blocks react to a start-edge drag; other selected blocks keep their
                ' values.
                If TypeOf blok Is TBlock_Scene Then
                    With DirectCast(blok, TBlock_Scene)
                        UndoRedo.UndoManager.BeforePropertyChange(blok, "StartTime")
                        ' For a tracking scene, the length follows the in-phase: delay-in shrinks
                        ' first while it is positive, then fade-in. For example, temp delay 2,
                        ' temp fade 1, memo start 10 and DeltaTime 0.5 give start 10.5, delay 1.5,
                        ' fade 1 and length 2.5.
                        .StartTime = .Memo_StartTime + DeltaTime

                        'Hier muss sichergestellt werden, wie sich das T_in auf den DelayTime_In und FadeTime_In auswirkt
                        'Je nachdem was werden die Variablen angepasst...
                        If .Tracking Then
                            'Wenn DelayTime_In > 0 DelayTime in reduzieren, sonst FadeTime_In reduzieren.
                            If .FadeOptions.DelayTime_In > 0 Then
                                'DelayTime_In ändern
                                UndoRedo.UndoManager.BeforePropertyChange(.FadeOptions, "DelayTime_In")
                                .FadeOptions.DelayTime_In = .tempFadeOptions.DelayTime_In - DeltaTime
                            Else 'Else FadeTime_In ändern
                                UndoRedo.UndoManager.BeforePropertyChange(.FadeOptions, "FadeTime_In")
                                .FadeOptions.FadeTime_In = .tempFadeOptions.FadeTime_In - DeltaTime
                            End If

                            If .FadeOptions.DelayTime_In < 0 Then
                                UndoRedo.UndoManager.BeforePropertyChange(.FadeOptions, "DelayTime_In")
                                .FadeOptions.DelayTime_In = 0
                            End If


                            If .FadeOptions.FadeTime_In <= 0 Then
                                UndoRedo.UndoManager.BeforePropertyChange(.FadeOptions, "FadeTime_In")
                                .FadeOptions.FadeTime_In = 0
                            End If

                            UndoRedo.UndoManager.BeforePropertyChange(blok, "LengthTime")
                            .LengthTime = .FadeOptions.FadeTime_In + .FadeOptions.DelayTime_In


                        Else
                            UndoRedo.UndoManager.BeforePropertyChange(blok, "LengthTime")
                            ' Without tracking, the end stays fixed: memo start 10, memo length 4
                            ' and DeltaTime 1 give start 11 and length 3.
                            .LengthTime = .Memo_Lenght - DeltaTime
                        End If

                        'alte Werte
                        Dim MinLength = .FadeOptions.FadeTime_In + OutLength
                        ' A scene is never shorter than its fade-in plus the fade-out, for example
                        ' 1 plus 2 gives at least 3.
                        If .LengthTime < MinLength Then
                            .LengthTime = MinLength
                        End If
                        ' If the length would drop below one step, the start is put back to where
                        ' it was at the beginning of this call, so the left edge stops instead of
                        ' passing the end.
                        If .LengthTime < minTime Then
                            UndoRedo.UndoManager.BeforePropertyChange(blok, "LengthTime")
                            UndoRedo.UndoManager.BeforePropertyChange(blok, "StartTime")
                            .LengthTime = minTime
                            .StartTime = TempStartTime
                        End If

                        'gilt für Szenen: Wenn FadeTime_In + DelayTime_In > LengthTime dann muss DelayTime_In angepasst werden...
                        If .FadeOptions.FadeTime_In + .FadeOptions.DelayTime_In > .LengthTime Then
                            ' Delay-in is taken from its temp value minus DeltaTime, shrinking it
                            ' as the start moves right.
                            UndoRedo.UndoManager.BeforePropertyChange(.FadeOptions, "DelayTime_In")
                            .FadeOptions.DelayTime_In = .tempFadeOptions.DelayTime_In - DeltaTime
                        End If

                        'gilt für Szenen: Wenn FadeTime_Out + DelayTime_Out > LengthTime dann muss DelayTime_Out angepasst werden...
                        If .FadeOptions.DelayTime_Out + .FadeOptions.FadeTime_Out > .LengthTime Then
                            ' Delay-out ends up as its temp value minus DeltaTime.
                            UndoRedo.UndoManager.BeforePropertyChange(.FadeOptions, "DelayTime_Out")
                            .FadeOptions.DelayTime_Out -= DeltaTime
                            .FadeOptions.DelayTime_Out = .tempFadeOptions.DelayTime_Out - DeltaTime
                        End If

                        ' The start is kept at zero or later. The fade-in goes back to its memo
                        ' value, and without tracking the end stays where it was.
                        If .StartTime < 0 Then
                            .StartTime = 0
                            .FadeOptions.FadeTime_In = .Memo_FadeTime_In
                            If Not .Tracking Then
                                UndoRedo.UndoManager.BeforePropertyChange(blok, "LengthTime")
                                ' For example, memo start 1, memo length 4 and DeltaTime -2 give
                                ' start -1. The start is then set to 0 and the length to 5, so the
                                ' end stays at 5.
                                .LengthTime = .Memo_StartTime + .Memo_Lenght
                            End If
                        End If
                    End With
                End If

            ElseIf PickPoint = 2 Then
                UndoRedo.UndoManager.BeforePropertyChange(blok, "LengthTime")
                ' The end-edge drag applies to every selected block type: memo length 4 and
                ' DeltaTime 1.5 give length 5.5.
                blok.LengthTime = blok.Memo_Lenght + DeltaTime


                If TypeOf blok Is TBlock_Scene Then
                    With DirectCast(blok, TBlock_Scene)
                        'gilt für Szenen: LengthTime geändert, FadeTime_In und LengthTime anpassen...
                        If .Tracking Then
                            If .FadeOptions.FadeTime_In >= 0 Then
                                UndoRedo.UndoManager.BeforePropertyChange(.FadeOptions, "FadeTime_In")
                                UndoRedo.UndoManager.BeforePropertyChange(blok, "LengthTime")
                                ' For a tracking scene, fade-in grows with the drag and the length
                                ' is rebuilt as fade-in plus delay-in. For example, temp fade 2,
                                ' delay 1 and DeltaTime 1 give fade 3 and length 4.
                                .FadeOptions.FadeTime_In = .tempFadeOptions.FadeTime_In + DeltaTime

                                .LengthTime = .FadeOptions.FadeTime_In + .FadeOptions.DelayTime_In
                            End If

                            If .FadeOptions.FadeTime_In < 0 Then
                                UndoRedo.UndoManager.BeforePropertyChange(.FadeOptions, "FadeTime_In")
                                .FadeOptions.FadeTime_In = 0
                            End If
                        End If
                    End With
                End If

                'alt
                Dim MinLenght As Double = 0
                If TypeOf blok Is TBlock_Scene Then
                    MinLenght = DirectCast(blok, TBlock_Scene).FadeOptions.FadeTime_In + OutLength
                End If

                ' Only scenes have a fade-based minimum here; for other blocks just the one-step
                ' minimum below applies.
                If blok.LengthTime < MinLenght Then
                    blok.LengthTime = MinLenght
                End If

                If blok.LengthTime < minTime Then
                    UndoRedo.UndoManager.BeforePropertyChange(blok, "LengthTime")
                    blok.LengthTime = minTime
                End If

                If TypeOf blok Is TBlock_Scene Then
                    With DirectCast(blok, TBlock_Scene)
                        'gilt für Szenen: Wenn FadeTime_Out + DelayTime_Out > LengthTime dann muss DelayTime_Out angepasst werden...
                        If .FadeOptions.DelayTime_Out + .FadeOptions.FadeTime_Out > .LengthTime Then
                            UndoRedo.UndoManager.BeforePropertyChange(.FadeOptions, "DelayTime_Out")
                            ' When the out-phases no longer fit, delay-out is recomputed as its
                            ' temp value plus DeltaTime.
                            .FadeOptions.DelayTime_Out = .tempFadeOptions.DelayTime_Out + DeltaTime
                        End If

                        'wenn fade in + delay größer als neue länge, dann muss delay in der Szene zu beginn kleiner gemacht werden
                        If .LengthTime < .FadeOptions.FadeTime_In + .FadeOptions.DelayTime_In Then
                            UndoRedo.UndoManager.BeforePropertyChange(.FadeOptions, "DelayTime_In")
                            ' When the in-phases exceed the new length, delay-in is recomputed as
                            ' its temp value plus DeltaTime.
                            .FadeOptions.DelayTime_In = .tempFadeOptions.DelayTime_In + DeltaTime
                        End If
                    End With
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Only tracking scenes in the press-time snapshot are rounded, and only their fade-in. For
    ''' example, with Resolution 10, a fade-in of 1.234 becomes 1.2.
    ''' </summary>
    Private Sub QuantiseSceneFadeTime()
        For Each myBlock As TBaseBlock In SelectedObjects
            If TypeOf myBlock Is TBlock_Scene Then
                With DirectCast(myBlock, TBlock_Scene)
                    If .Tracking Then
                        .FadeOptions.FadeTime_In = QuantizeTime(.FadeOptions.FadeTime_In)
                    End If
                End With
            End If
        Next
    End Sub

End Class

' Trims the left edge of selected audio blocks. With no button pressed, hovering over a selected
' audio block's rcCutLeft area shows the resize cursor. A left drag converts each horizontal pixel
' step into time and shifts start, stream offset and length of every selected audio block by it,
' then redraws the timeline. The cursor falls back to the default on any move that does not set
' it.
Imports System.Windows.Forms.Cursors
Imports V3D

Public Class TSequencerTool_ChangeAudioLength
    Inherits TSequencerEditorBaseTool

    Dim MouseDownPoint As Point

    Public Sub New(ByVal mTimeLine As TimeLineControl)
        Me.TimeLine = mTimeLine
    End Sub

    Public Overrides Sub MouseDown(sender As Object, e As MouseEventArgs)
        ' The press position is the reference for the first drag step. A left press on a selected
        ' audio block only changes the cursor and sets Handled.
        MouseDownPoint = e.Location
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Dim myBlock = TimeLine.GetBlockAtPoint(e.Location)
                If Not myBlock Is Nothing Then
                    If TypeOf myBlock Is TBlock_AudioFile Then
                        If myBlock.Selected Then
                            Cursor.Current = SizeWE
                            Handled = True
                        End If
                    End If
                End If
        End Select
    End Sub


    Public Overrides Sub MouseMove(sender As Object, e As MouseEventArgs)
        Dim myCursor = System.Windows.Forms.Cursors.Default
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' The pixel step since the last event becomes a time delta, and the reference
                ' moves on, so each call applies only the increment. Dragging right gives a
                ' positive delta, which moves the start later.
                Dim DifPoint As Point = (e.Location - MouseDownPoint)
                Dim DifTime As Double = TimeLine.PixelToTime(DifPoint.X)
                MouseDownPoint = e.Location

                Change_L_StartTime(DifTime)

                Handled = True ' der Aufrufer soll sich also weiter um die Maus Aktion kümmern
                myCursor = Cursors.SizeWE
                TimeLine.UpdateTimeLine(TimeLineControl.TimeLineViewTypes.Timeline)
            Case Windows.Forms.MouseButtons.None
                Dim myMouseOverBlock = TimeLine.GetBlockAtPoint(e.Location)
                If Not myMouseOverBlock Is Nothing Then
                    If TypeOf myMouseOverBlock Is TBlock_AudioFile Then
                        If myMouseOverBlock.Selected Then
                            Dim myAudioBlock As TBlock_AudioFile = DirectCast(myMouseOverBlock, TBlock_AudioFile)
                            If myAudioBlock.rcCutLeft.Contains(e.Location) Then
                                myCursor = System.Windows.Forms.Cursors.SizeWE
                                Handled = True
                            End If
                        End If
                    End If
                End If
        End Select
        Cursor.Current = myCursor
    End Sub

    Public Overrides Sub MouseUp(sender As Object, e As MouseEventArgs)
    End Sub

    ''' <summary>
    ''' Adding the delta to the start and to the stream offset and subtracting it from the length
    ''' keeps the block's end fixed. The same audio also stays at the same timeline position. For
    ''' example, start 10, length 4 and delta 1 give start 11, length 3 and stream offset plus 1.
    ''' </summary>
    Private Sub Change_L_StartTime(ByVal DeltaLenght As Double)
        Dim RefNewLength As Double
        Dim RefStartTime As Double

        For Each Block As TBaseBlock In TimeLine.GetSelectedBlocks()
            If TypeOf (Block) Is TBlock_AudioFile Then
                With DirectCast(Block, TBlock_AudioFile)
                    .StartTimeInAudioStream += DeltaLenght
                    .StartTime += DeltaLenght
                    .LengthTime -= DeltaLenght

                    RefStartTime = .StartTime
                    ' Despite its name, RefNewLength holds the block's end time.
                    RefNewLength = .StartTime + .LengthTime
                    ' RefNewLength − RefStartTime equals LengthTime. When it reaches zero or less,
                    ' the block becomes 1 long and ends at the old end. StartTimeInAudioStream
                    ' moves back by the same amount as the start.
                    If (RefNewLength - RefStartTime <= 0) Then
                        ' For example, start 10, length 4 and delta 5 give start 15 and length -1,
                        ' so the end is 14. The clamp then sets the stream offset by minus 2, the
                        ' start to 13 and the length to 1.
                        .StartTimeInAudioStream += (RefNewLength - 1) - RefStartTime
                        .StartTime = RefNewLength - 1
                        .LengthTime = 1
                    End If
                End With
            End If
        Next
    End Sub

End Class

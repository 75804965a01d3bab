' Abstract base for mouse tools on a sequencer timeline. Subclasses assign TimeLine themselves and
' implement press, move and release. QuantizeTime snaps times to the timeline's resolution grid.
Imports V3D
Imports V3D.Sequence

Public MustInherit Class TSequencerEditorBaseTool
    Protected Friend TimeLine As TimeLineControl
    Public Handled As Boolean = False

    Public MustOverride Sub MouseDown(sender As Object, e As MouseEventArgs)
    Public MustOverride Sub MouseMove(sender As Object, e As MouseEventArgs)
    Public MustOverride Sub MouseUp(sender As Object, e As MouseEventArgs)

    Protected Sub New()
    End Sub

    ''' <summary>
    ''' Rounds to the nearest multiple of 1/Resolution. For example, Resolution 10 turns 1.234 into
    ''' 12.34, which rounds to 12, giving 1.2.
    ''' </summary>
    Protected Function QuantizeTime(ByVal value As Double) As Double
        Return Math.Round(value * TimeLine.Resolution) / TimeLine.Resolution
    End Function

End Class

Imports Depence_2
Imports Xunit

' The program's own controls, driven with the mouse as a user would.
Public Class ControlTests

    Private Shared Sub Drag(ByVal c As Control, ByVal fromPoint As Point, ByVal toPoint As Point)
        BehindTheCheck.Invoke(c, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, fromPoint.X, fromPoint.Y, 0))
        BehindTheCheck.Invoke(c, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, toPoint.X, toPoint.Y, 0))
        BehindTheCheck.Invoke(c, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, toPoint.X, toPoint.Y, 0))
    End Sub

    <Fact>
    Public Sub DraggingAShutterBladeEditsTheFramingShuttersValue()
        Dim editor As New TPGEdit_ManualFramingShutters(False)
        Dim changed As Boolean
        AddHandler editor.EditValueChanged, Sub(s, e) changed = True
        ' The top blade's left end (A) is pulled half way in to the beam's centre.
        Drag(editor.FramesControl, New Point(0, 0), New Point(0, 30))
        Dim value As DControls.FourFramingShutters = CType(editor.EditValue, DControls.FourFramingShutters)
        Assert.True(changed)
        Assert.InRange(value.A(0), 0.45F, 0.55F)
        Assert.Equal(0F, value.B(0))
    End Sub

    <Fact>
    Public Sub ABarnDoorMovesAsOne()
        Dim editor As New TPGEdit_ManualFramingShutters(True)
        Drag(editor.FramesControl, New Point(0, 0), New Point(0, 30))
        Dim value As DControls.FourFramingShutters = CType(editor.EditValue, DControls.FourFramingShutters)
        Assert.Equal(value.A(0), value.B(0))
        Assert.True(value.A(0) > 0)
    End Sub

    <Fact>
    Public Sub TheColourPickerFindsThePositionOfTheColourItShows()
        Dim picker As New ColorPickerHSV With {.Size = New Size(257, 121)}
        Dim picked As Color = picker.PositionToColor(New Point(150, 40))
        Dim back As Point = picker.ColorToPosition(picked)
        Assert.InRange(back.X, 148, 152)
        Assert.InRange(back.Y, 38, 42)
    End Sub

    <Fact>
    Public Sub DraggingACornerMovesTheGeometricCorrectionsTexelPoint()
        Dim picking As New TPerspectivePicking With {.Size = New Size(201, 151)}
        Dim changes As Integer
        AddHandler picking.Onchange, Sub() changes += 1
        Drag(picking, New Point(0, 0), New Point(50, 30))
        Assert.Equal(New PointF(0.25F, 0.2F), picking.GetTexelPoint(0))
        Assert.Equal(New PointF(1, 1), picking.GetTexelPoint(2))
        Assert.Equal(1, changes)
    End Sub

End Class

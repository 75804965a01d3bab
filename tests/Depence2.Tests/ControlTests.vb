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

    Private Shared Function Render(ByVal c As Control) As Bitmap
        Dim picture As New Bitmap(c.Width, c.Height)
        c.DrawToBitmap(picture, New Rectangle(Point.Empty, c.Size))
        Return picture
    End Function

    <Fact>
    Public Sub TheMirroredWingRunsItsBlocksTheOtherWay()
        Dim preview As New Depence_2.WingsBlocksPreview With {.Size = New Size(301, 20)}
        preview.SetWingCount(2)
        preview.SetBlockCount(3)
        preview.SetIsSymetricMirror(True)
        Using picture = Render(preview)
            ' Three blocks of 50 pixels a wing; a block's shade is its red.
            Dim shades = {25, 75, 125, 175, 225, 275}.Select(Function(x) CInt(picture.GetPixel(x, 10).R)).ToArray()
            Assert.True(shades(0) < shades(1) AndAlso shades(1) < shades(2))
            Assert.Equal({shades(2), shades(1), shades(0)}, shades.Skip(3))
        End Using
        preview.SetIsSymetricMirror(False)
        Using picture = Render(preview)
            Assert.Equal(picture.GetPixel(25, 10), picture.GetPixel(175, 10))
        End Using
    End Sub

    <Fact>
    Public Sub TheProfilePreviewDrawsTheProfileItIsGiven()
        Dim preview As New ctProfilePreview With {.Size = New Size(101, 51)}
        Using picture = Render(preview)
            Assert.NotEqual(Color.Orange.ToArgb(), picture.GetPixel(50, 25).ToArgb())
        End Using
        ' A straight profile from 0 to 1 crosses the middle.
        preview.SetProfile(New V3D.TProfile)
        Using picture = Render(preview)
            Assert.Equal(Color.Orange.ToArgb(), picture.GetPixel(50, 25).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub TheUniverseViewDrawsAGridOfMoreThan256CellsWithItsNumbers()
        Dim view As New UniverseActivityView With {.Size = New Size(400, 400)}
        view.LedCount_Vertical = 17
        Assert.True(view.IndexVisible)
        ' Cells 256 and on have no universe number; the view still paints them.
        Render(view).Dispose()
    End Sub

    <Fact>
    Public Sub TheVectorEditorKeepsShowingItsVectorWhenItsLabelsAreRebuilt()
        Dim editor As New VectorEditor
        editor.OutputValue = New SlimDX.Vector3(1, 2, 3)
        editor.MaxValue = 50
        editor.UpdateEditorControls()
        Dim shown = editor.TableLayoutPanel1.Controls.OfType(Of DControls.InputLabel)().Select(Function(l) CSng(l.Value)).ToArray()
        Assert.Equal({1.0F, 2.0F, 3.0F}, shown)
    End Sub

End Class

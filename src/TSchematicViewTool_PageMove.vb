' Pans the view of the current page while the right button is dragged over an unlocked page. The
' pixel distance since the last event is converted with PixelToCenti and subtracted from ViewLeft
' and ViewTop, so the content follows the pointer.
Imports Rentelin.V3D.V3DEngine
Imports V3D

Public Class TSchematicViewTool_PageMove : Inherits TSchematicViewEditorBaseTool
    Private mousedownpoint As Point

    Public Sub New(ByVal CurPage As V3D.TSchematic_Page)
        MyBase.New(CurPage)
    End Sub


    Public Overrides Sub MouseDown(sender As Object, e As MouseEventArgs)
        mousedownpoint = e.Location
    End Sub

    Public Overrides Sub MouseMove(sender As Object, e As MouseEventArgs)
        If Me._CurrentPage IsNot Nothing AndAlso (e.Button = MouseButtons.Right And Not _CurrentPage.Locked) Then
            Dim difpoint = e.Location - mousedownpoint
            Dim deltaX = _CurrentPage.PixelToCenti(difpoint.X)
            Dim deltaY = _CurrentPage.PixelToCenti(difpoint.Y)

            _CurrentPage.ViewLeft -= deltaX
            _CurrentPage.ViewTop -= deltaY

            ' Moving the reference point makes each delta incremental: a drag of 4 pixels and then
            ' 3 pixels pans by the page equivalent of 7 pixels in total.
            mousedownpoint = e.Location
            Handled = True
        End If
    End Sub

    Public Overrides Sub MouseUp(sender As Object, e As MouseEventArgs)
    End Sub

End Class

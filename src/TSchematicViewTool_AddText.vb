' Asks for a text when the mouse is released on the page. If one is entered, it creates a white
' text object at size 30 in the default font family, at the release point. The new object becomes
' the only selected one, its addition is recorded for undo, and it is handed to the settings
' display.
Imports DevExpress.Utils.Drawing
Imports Rentelin.Shared
Imports Rentelin.V3D
Imports Rentelin.V3D.V3DEngine
Imports V3D

Public Class TSchematicViewTool_AddText : Inherits TSchematicViewEditorBaseTool

    <V3D.LocalizedField>
    Private Const InsertNewText As String = "Insert new Text"

    Public Sub New(ByVal CurPage As V3D.TSchematic_Page)
        MyBase.New(CurPage)
    End Sub

    Public Overrides Sub MouseDown(sender As Object, e As MouseEventArgs)

    End Sub

    Public Overrides Sub MouseMove(sender As Object, e As MouseEventArgs)
        Cursor.Current = Cursors.IBeam
    End Sub

    Public Overrides Sub MouseUp(sender As Object, e As MouseEventArgs)
        Dim tmpvalue As String

        tmpvalue = InputBox(InsertNewText, "", "New Text", False)

        ' An empty answer, which is also what a cancelled InputBox returns, creates nothing and
        ' leaves Handled unchanged.
        If tmpvalue <> "" Then
            Dim newTextObj As New TSchematic_TextObject(_CurrentPage) With {.Text = tmpvalue, .Font = New Font(Globals.Fonts.DefaultFont.FontFamily, 30), .Color = Color.White}
            Dim newPoint As PointF = Me._CurrentPage.PixelToPosition(e.Location)

            newTextObj.x = newPoint.X
            newTextObj.y = newPoint.Y

            newTextObj.Selected = True

            ' DeselectAll runs before the Add. The new object is already flagged Selected, so it
            ' ends up as the sole selection.
            _CurrentPage.DeselectAll()
            _CurrentPage.Items.Add((newTextObj))

            UndoRedo.UndoManager.BeginAction("Add Text")
            UndoRedo.UndoManager.AddObject(_CurrentPage.Items, newTextObj)
            UndoRedo.UndoManager.EndAction()

            V3D.TEvent.Raise_DisplayExternalObjectInSettings(Me, newTextObj, True)
            _CurrentPage.Locked = False
            Handled = True
        End If

    End Sub

End Class

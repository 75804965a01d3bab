' Implements selecting and moving on a schematic page. A left press on an object that is already
' selected starts moving the whole selection; any other left drag draws a selection rectangle.
' Release either ends the move or selects what the rectangle covers, or what lies under the
' pointer for a tiny rectangle. Ctrl toggles, Shift adds, and no modifier replaces the selection.
' After a select, the selected fixtures are copied into the project's fixture selection. Moving
' and MovePoint carry state from press through move to release.
Imports Rentelin.Shared.UndoRedo
Imports V3D
Imports V3D.V3DEngine

Public Class TSchematicViewTool_Selection : Inherits TSchematicViewEditorBaseTool
    Private Moving As Boolean
    Private MultipleSelection As Boolean = False
    Private MovePoint As PointF
    Private mousedownpoint As Point

    Public Sub New(ByVal CurPage As V3D.TSchematic_Page)
        MyBase.New(CurPage)
    End Sub

    Public Overrides Sub MouseDown(sender As Object, e As MouseEventArgs)
        If Me._CurrentPage IsNot Nothing Then
            MultipleSelection = False
            mousedownpoint = e.Location
            MovePoint = _CurrentPage.PixelToPosition(mousedownpoint)

            _CurrentPage.ResetSelectionFrame()

            ' Verschieben von Objekten
            If e.Button = MouseButtons.Left And Not G3D.Keyboard.CtrlKeyDown Then
                ' Only the first object returned at the press point decides. If it is already
                ' selected, the press begins moving the whole selection, and x and y of every
                ' selected object are captured for undo before anything moves. With Ctrl held,
                ' this is skipped, so a Ctrl-click goes to toggling instead.
                Dim items = _CurrentPage.GetObjectAtPoint(MovePoint)
                If items.Count > 0 Then
                    If items.First.Selected = True Then
                        Moving = True ' Starten wir gleich ein Move
                        UndoManager.BeforePropertyChangeList("Move Schematic Objects", _CurrentPage.GetSelectedObjects.ToArray, {"x", "y"})
                    End If
                End If
            End If
        End If
    End Sub

    Public Overrides Sub MouseMove(sender As Object, e As MouseEventArgs)
        ' With no move in progress, a left drag only redraws the selection rectangle. It stays
        ' anchored at the press position because MovePoint is not advanced in this branch.
        If e.Button = MouseButtons.Left And Not Moving Then
            Dim pointerpos As PointF = Me._CurrentPage.PixelToPosition(e.Location)
            _CurrentPage.UpdateSelectionRectangle(MovePoint, pointerpos)

            Handled = True
        End If

        ' On a locked page a started move shifts nothing, but Moving stays set until release.
        If e.Button = MouseButtons.Left And Moving And Not _CurrentPage.Locked Then
            Dim pointerpos As PointF = Me._CurrentPage.PixelToPosition(e.Location)

            ' The step is measured from the previous event and MovePoint then advances, so each
            ' call moves objects only by the increment. For example, pointer positions 5, 7 and 8
            ' shift the objects by 2 and then by 1.
            Dim Xdif As Single = (pointerpos.X - MovePoint.X)
            Dim Ydif As Single = (pointerpos.Y - MovePoint.Y)

            MovePoint = pointerpos

            _CurrentPage.MoveSelectedObjects(New PointF(Xdif, Ydif))

            ' Es wurde ein Control manipuliert
            Handled = True
        End If

    End Sub

    Public Overrides Sub MouseUp(sender As Object, e As MouseEventArgs)
        If Me._CurrentPage IsNot Nothing Then
            Dim pointerpos As PointF = _CurrentPage.PixelToPosition(e.Location)
            Dim selItems As List(Of V3D.TSchematic_BaseObject)

            If e.Button = MouseButtons.Left And Not Moving Then
                Dim newsel = _CurrentPage.UpdateSelectionRectangle(MovePoint, pointerpos)
                ' Auswählen oder auswahl aufheben
                selItems = _CurrentPage.GetObjectsFromRect(_CurrentPage.SelectionFrame)
                ' A frame of 3 or less in both width and height counts as a click, so only the
                ' objects at the release point are picked instead of those inside the frame.
                If _CurrentPage.SelectionFrame.Width <= 3 And _CurrentPage.SelectionFrame.Height <= 3 Then
                    selItems = _CurrentPage.GetObjectAtPoint(pointerpos)
                End If

                ' A plain click or drag clears both the whole schematic view's selection and the
                ' fixture selection first. Shift or Ctrl keep what was selected before.
                If Not G3D.Keyboard.ShiftKeyDown And Not G3D.Keyboard.CtrlKeyDown Then
                    Core.Session.Project.SchematicView.DeSelectAll()
                    Core.GUIActionControl.DeselectAllFixtures()
                End If

                ' Nur einzelne Objekte herausfiltern
                If G3D.Keyboard.CtrlKeyDown Then
                    If selItems.Count > 0 Then
                        ' With Ctrl, the current state of the first picked object decides for all
                        ' of them. If it was selected, every picked object is deselected;
                        ' otherwise every picked object is selected.
                        _CurrentPage.SelectObjects(selItems, Not selItems.First.Selected, newsel)
                    End If
                Else
                    _CurrentPage.SelectObjects(selItems, True, newsel)
                End If

                _CurrentPage.ResetSelectionFrame()
                ' Fixture selection is refreshed only after a select, not after a move.
                UpdateSelectionToPanorama()
            End If
            ' Es wurde ein Control manipuliert
            If Moving Then
                Moving = False
            End If
            ' Handled is set on every release while a page is present, including the end of a
            ' move.
            Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Collects the SubFixture of each selected fixture object that has one and sorts them by
    ''' SelectionIndex. It then stores schematic positions, replaces the selection manager's
    ''' contents with that ordered list and refreshes the panorama and controls.
    ''' </summary>
    Private Sub UpdateSelectionToPanorama()
        Dim mySelList = _CurrentPage.GetSelectedObjects
        Dim mySubFixtureList As New List(Of TSubFixture)

        For Each elem In mySelList
            If TypeOf elem Is TSchematic_FixtureObject Then
                If DirectCast(elem, TSchematic_FixtureObject).SubFixture IsNot Nothing Then
                    mySubFixtureList.Add(DirectCast(elem, TSchematic_FixtureObject).SubFixture)
                End If
            End If
        Next


        Dim myorderdSubFixtureResult = From tsubFixture In mySubFixtureList Order By tsubFixture.SelectionIndex

        Dim SubFixtureResult As New List(Of TSubFixture)
        SubFixtureResult.AddRange(myorderdSubFixtureResult)

        UpdateTempPosition(SubFixtureResult)
        ' Clearing first makes the new list replace the previous selection instead of extending
        ' it.
        Core.Session.Project.SelectionManager.Selection_Clear(Me, False)
        Core.Session.Project.SelectionManager.Selection_Add(Me, SubFixtureResult, True)

        ' The flag is set before UpdatePanorama runs.
        Core.Session.V3DEngine.Toolset.FixtureSelectionTool.SelectFromSchematicView = True
        Core.Session.Project.SelectionManager.UpdatePanorama(ArrangerModes.Preset, PanoramaTypes.Absolut, 1, 1, False)
        V3D.TEvent.Raise_UpdateControls(Me)
    End Sub

    ''' <summary>
    ''' Copies x and y of every fixture object on the page, selected or not, onto its SubFixture's
    ''' temporary schematic position.
    ''' </summary>
    Private Sub UpdateTempPosition(ByVal list As List(Of TSubFixture))
        For Each obj In Me._CurrentPage.Items
            If TypeOf obj Is TSchematic_FixtureObject Then
                Dim myObj = DirectCast(obj, TSchematic_FixtureObject)
                If myObj.SubFixture IsNot Nothing Then
                    myObj.SubFixture.TempSchematicPosition_X = myObj.x
                    myObj.SubFixture.TempSchematicPosition_Y = myObj.y
                End If
            End If
        Next
    End Sub
End Class

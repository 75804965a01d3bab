' Lets the user edit a selection group's item list on a cloned copy, so grid deletions and
' reorderings touch only that copy until OK is pressed. ShowDialog stores the original, clones it,
' binds the clone's items to the grid and then shows the form. On OK, one undo action records the
' swap from the original items to the edited ones, and the original list is then rebuilt and its
' sub-fixtures updated.
Imports V3D
Imports Rentelin.Shared

Public Class dlgEditSelectionGroup

    Private GroupToEdit As TSelectionGroup = Nothing
    Private WorkingGroup As TSelectionGroup = Nothing
    Private Const cFixtureID As String = "FixtureID"

    Public Overloads Function ShowDialog(ByVal owner As Form, ByVal GroupToEdit As V3D.TSelectionGroup) As DialogResult

        Me.GroupToEdit = GroupToEdit
        WorkingGroup = GroupToEdit.Clone(True)

        ShowGroup()
        Return Me.ShowDialog(owner)

    End Function

    Private Sub ShowGroup()

#If DEBUG Then
        Dim sw As New Stopwatch
        sw.Start()
#End If
        ' Clearing the source first makes the grid rebind even when the same list object is
        ' assigned again.
        Me.DataGrid.DataSource = Nothing
        Me.DataGrid.DataSource = Me.WorkingGroup.Items
        Me.GridView1.ViewCaption = WorkingGroup.Name
#If DEBUG Then
        sw.Stop()
        V3D.TDebug.WriteInfoLine("ShowGroup-Time: " & sw.ElapsedMilliseconds & " ms")
#End If

    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        Dim list As New List(Of TFixtureGroupItem)

        'Find the selected rows
        Dim selectedRowHandles = GridView1.GetSelectedRows

        ' Items are collected before any removal, because removing while walking row handles would
        ' shift the handles still to be read.
        For i As Integer = 0 To selectedRowHandles.Length - 1
            Dim rowHandle As Integer = selectedRowHandles(i)
            Dim obj As Object = GridView1.GetRow(rowHandle)
            If obj IsNot Nothing Then list.Add(CType(obj, TFixtureGroupItem))
        Next

        If list.Count = 0 Then Exit Sub

        For Each item In list
            WorkingGroup.Items.Remove(item)
        Next

        GridView1.ClearSelection()
        DataGrid.RefreshDataSource()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' The undo action is recorded before the live list changes, as a delete of every old item
        ' followed by an add of every edited item.
        UndoRedo.UndoManager.BeginAction("Edit Selection Group")
        UndoRedo.UndoManager.DeleteObjectList(GroupToEdit.Items, GroupToEdit.Items.ToArray)
        UndoRedo.UndoManager.AddObjectList(GroupToEdit.Items, WorkingGroup.Items.ToArray)
        UndoRedo.UndoManager.EndAction()
        GroupToEdit.Items.Clear()
        GroupToEdit.Items.AddRange(WorkingGroup.Items)
        GroupToEdit.UpdateSubFixtures()

        DialogResult = DialogResult.OK
        Close()

    End Sub


    Private Sub btnMoveUp_Click(sender As Object, e As EventArgs) Handles btnMoveUp.Click
        With GridView1
            .GridControl.Focus()
            Dim index As Integer = .FocusedRowHandle
            ' Row handles are used directly as list indices; a negative handle or the top row has
            ' nothing above it.
            If index <= 0 Then Exit Sub

            Dim fromItem As Object = .GetRow(index)
            Dim ToItem As Object = .GetRow(index - 1)
            ' Example: focused row 2 swaps with row 1, and focus and selection follow to row 1.
            WorkingGroup.Items(index) = ToItem
            WorkingGroup.Items(index - 1) = fromItem
            .FocusedRowHandle = index - 1

            .ClearSelection()
            .SelectRow(index - 1)

        End With
    End Sub

    Private Sub btnMoveDown_Click(sender As Object, e As EventArgs) Handles btnMoveDown.Click
        With GridView1
            .GridControl.Focus()
            Dim index As Integer = .FocusedRowHandle
            ' With 5 rows, DataRowCount - 1 is 4, so the last row (index 4) cannot move down.
            If index < 0 OrElse index >= .DataRowCount - 1 Then Exit Sub

            Dim fromItem As Object = .GetRow(index)
            Dim ToItem As Object = .GetRow(index + 1)
            WorkingGroup.Items(index) = ToItem
            WorkingGroup.Items(index + 1) = fromItem
            .FocusedRowHandle = index + 1

            .ClearSelection()
            .SelectRow(index + 1)
        End With
    End Sub
End Class

' Shows the editor's current play list in a grid. Users add sequences by dragging them onto the
' grid and remove items through a right-click Delete menu. Each addition and deletion is recorded
' with UndoManager, and the grid is refreshed after every undo or redo so it matches the restored
' list. UpdateView binds the grid to the play list's items.
Imports V3D
Imports Rentelin.Shared.Common
Imports Rentelin.Shared.UndoRedo

Public Class PlayListEditorTool

    Private playListEditor As TPlayListEditor
    ''' <summary>
    ''' Row handle stored on right-click and read by PlaybackListDeleteItem when Delete is chosen.
    ''' </summary>
    Private selectedRow As Integer
    ''' <summary>
    ''' Keeps the last context menu so it can be disposed before a new one replaces it.
    ''' </summary>
    Private rowMenu As ContextMenuStrip

    Public Sub New(ByVal _editor As TPlayListEditor)
        playListEditor = _editor
        InitializeComponent()

        Translator.TranslateControl(Me)
        ' An undo or redo can change the Items list without the grid knowing, so the grid reloads
        ' its rows after each one.
        AddHandler UndoManager.AfterDoUndoRedo, AddressOf DataGridUndoUpdate

        UpdateView()
    End Sub

    Private Sub DataGridUndoUpdate(ByVal aktion As Integer)
        GridView1.RefreshData()
    End Sub

    Public Sub UpdateView()
        ' With no play list this does nothing, and any earlier binding stays in place.
        If Not playListEditor.PlayList Is Nothing Then
            DataGrid.DataSource = playListEditor.PlayList.Items

            GridView1.ViewCaption = playListEditor.PlayList.Name

            colTimeCode.FieldName = "TimecodeStarTime"
            colSequence.FieldName = "SequenceName"
            colLength.FieldName = "Length"
        End If
    End Sub

    Private Sub DataGrid_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGrid.DragEnter
        If ValidateData(e) Then
            e.Effect = e.AllowedEffect
        End If
    End Sub

    Private Sub DataGrid_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGrid.DragOver
        If ValidateData(e) Then
            e.Effect = e.AllowedEffect
        End If
    End Sub

    Private Sub DataGrid_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGrid.DragDrop
        If ValidateData(e) AndAlso Not playListEditor.PlayList Is Nothing Then

            Dim tPL As New TPlayListItem
            tPL.Sequence = CType(e.Data.GetData("V3D.TSequence"), TSequence)
            ' The new item starts where the list currently ends: its time code is built from the
            ' play list's total length at 30 frames per second, so each drop appends after the
            ' last item.
            tPL.TimeCode = New Globals.TTimeCode(playListEditor.PlayList.GetTimeLenght, Globals.TimeCodeResolution.Frames30)

            playListEditor.PlayList.Items.Add(tPL)
            ' The same item object added to Items is registered for undo, so undoing removes
            ' exactly this entry.
            UndoManager.SingleActionAddObject("Add PlayList Item", playListEditor.PlayList.Items, tPL)

            GridView1.RefreshData()

        End If
    End Sub

    Private Sub GridView1_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles GridView1.RowClick
        ' Only right-clicks on a row that holds data open the menu; GetRow returns Nothing
        ' elsewhere.
        If e.Button = Windows.Forms.MouseButtons.Right And Not GridView1.GetRow(e.RowHandle) Is Nothing Then
            selectedRow = e.RowHandle

            If Not rowMenu Is Nothing Then rowMenu.Dispose()
            Dim mnu As New ContextMenuStrip
            rowMenu = mnu
            mnu.Tag = e
            mnu.Items.Add("Delete", Nothing, AddressOf PlaybackListDeleteItem)
            mnu.Show(Control.MousePosition)

        End If

    End Sub

    Private Sub PlaybackListDeleteItem(ByVal sender As Object, ByVal e As EventArgs)
        ' The item is fetched before the row is deleted, so the same object can be handed to
        ' UndoManager for restoring.
        Dim t As TPlayListItem = CType(GridView1.GetRow(selectedRow), TPlayListItem)
        If Not t Is Nothing Then
            GridView1.DeleteRow(selectedRow)
            UndoManager.SingleActionDeleteObject("Delete Playlist Item", playListEditor.PlayList.Items, t)
        End If

    End Sub

    Private Function ValidateData(ByVal dragArgs As System.Windows.Forms.DragEventArgs) As Boolean
        ' A drag is accepted only when its data offers the V3D.TSequence format, with conversions
        ' allowed; drag enter, drag over and drop all use this check.
        If (dragArgs.Data.GetFormats(True).Contains("V3D.TSequence")) Then
            Return True
        Else
            Return False
        End If

    End Function

End Class

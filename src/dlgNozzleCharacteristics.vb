' Edits, in a grid, the item rows of the first nozzle characteristic in a list, and lets the user
' add rows or move the focused row up or down. ShowDialog must be called first because it stores
' the list that every handler reads. On closing, each later entry is replaced by a clone of the
' first, so all entries end up matching the edited one.
Imports V3D.Objects

Public Class dlgNozzleCharacteristics

    Private fList As List(Of TNozzleCharacteristic)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        V3D.Translator.TranslateForm(Me)
    End Sub

    Public Overloads Function ShowDialog(ByVal ObjList As List(Of TNozzleCharacteristic)) As DialogResult

        fList = ObjList

        ' The list needs at least one entry, since only fList(0) is read here and edited
        ' afterwards.
        GridControl1.DataSource = fList(0).Items

        Return MyBase.ShowDialog

    End Function

    Private Sub dlgNozzleCharacteristics_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If fList.Count > 1 Then
            For ii As Integer = 1 To fList.Count - 1
                ' The caller's list object is written in place, so the caller gets these clones
                ' back.
                fList(ii) = fList(0).Clone
            Next
        End If

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Dim lInfo As New TNozzleHeightInfo
        fList(0).Items.Add(lInfo)
        GridControl1.RefreshDataSource()

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

        Dim lView As DevExpress.XtraGrid.Views.Grid.GridView = CType(GridControl1.FocusedView, DevExpress.XtraGrid.Views.Grid.GridView)

        Dim lSelObj As Object = lView.GetRow(lView.FocusedRowHandle)

        Dim lIndex As Integer = fList(0).Items.IndexOf(lSelObj)

        lView.ClearSelection()

        ' A top row (index 0) or a row not found in Items (index -1) is left where it is.
        If lIndex > 0 Then

            Dim tmpitem As TNozzleHeightInfo = fList(0).Items(lIndex)
            fList(0).Items(lIndex) = fList(0).Items(lIndex - 1)
            fList(0).Items(lIndex - 1) = tmpitem

        End If

        ' Focus moves to lIndex - 1 even when no swap happened, so a top row gives handle -1.
        lView.FocusedRowHandle = lIndex - 1

        GridControl1.RefreshDataSource()

    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Dim lView As DevExpress.XtraGrid.Views.Grid.GridView = CType(GridControl1.FocusedView, DevExpress.XtraGrid.Views.Grid.GridView)

        Dim lSelObj As Object = lView.GetRow(lView.FocusedRowHandle)

        Dim lIndex As Integer = fList(0).Items.IndexOf(lSelObj)

        lView.ClearSelection()

        ' For 5 items, a focused row at index 4 is the last row and is not swapped.
        If lIndex >= 0 AndAlso lIndex < fList(0).Items.Count - 1 Then

            Dim tmpitem As TNozzleHeightInfo = fList(0).Items(lIndex)
            fList(0).Items(lIndex) = fList(0).Items(lIndex + 1)
            fList(0).Items(lIndex + 1) = tmpitem

        End If

        ' For 5 items, a row at index 2 swaps with index 3, and focus follows it to 3.
        lView.FocusedRowHandle = lIndex + 1

        GridControl1.RefreshDataSource()

    End Sub

End Class

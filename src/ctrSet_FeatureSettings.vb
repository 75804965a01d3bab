' A settings panel that edits one or more features together. Setting Current_Features loads all of
' them into the PG1 property grid and binds the list box to the linked objects of the first
' feature only. Drag-drop, the add button and the remove button change the links of every feature
' in the list. The conditions dialog edits the first feature, and its conditions are copied to the
' rest when the dialog closes. Most edits raise EntryChanged. Current_Features must be set before
' any handler runs, because they read List_Features(0).
Imports DevExpress.XtraTreeList.Nodes
Imports V3D
Imports V3D.Objects

Public Class ctrSet_FeatureSettings

    Public Event EntryChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Every handler treats element 0 as the representative feature for display and for project
    ''' lookup, so the list must not be empty once it is assigned.
    ''' </summary>
    Private List_Features As New List(Of TBaseFeature)
    <LocalizedField>
    Const sz1 As String = "Do you want to add selected objects?"
    <LocalizedField>
    Const sz2 As String = "Add"
    <LocalizedField>
    Const sz3 As String = "Remove all linked objects?"
    <LocalizedField>
    Const sz4 As String = "You have selected more than one feature. Please note that the conditions will be overwritten for all features once you close the following dialog."

    Public WriteOnly Property Current_Features As List(Of TBaseFeature)
        Set(value As List(Of TBaseFeature))
            Me.List_Features = value
            Rebuild_Interface()

        End Set
    End Property

    ''' <summary>
    ''' The grid is reset and refreshed before the new array is assigned, so no rows from the
    ''' previous selection stay in view. The list box is then bound to the links of the first
    ''' feature only.
    ''' </summary>
    Private Sub Rebuild_Interface()
        Me.PG1.Grid.SelectedObjects = Nothing
        Me.PG1.Grid.SelectedObject = Nothing
        Me.PG1.Grid.UpdateRows()
        Me.PG1.Grid.SelectedObjects = Me.List_Features.ToArray

        Me.ListBox1.DataSource = Nothing
        ' Setting DataSource to Nothing first forces the ListBox to rebind. A plain List(Of T)
        ' raises no change notifications, so assigning the same list again would not refresh the
        ' view. Every handler below repeats this pattern.
        Me.ListBox1.DataSource = List_Features(0).LinkedObjects

    End Sub

    Private Sub ListBox1_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragEnter
        ' Masking with all bits set (-1) makes the test true whenever the source allows any effect
        ' at all.
        If (e.AllowedEffect And CType(-1, DragDropEffects)) <> 0 Then
            If e.Data.GetDataPresent(GetType(TreeListNode)) = True Then e.Effect = DragDropEffects.Link
            If e.Data.GetDataPresent(GetType(ListViewItem)) = True Then e.Effect = DragDropEffects.Link
        End If
    End Sub

    Private Sub PG1_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragOver
        If (e.AllowedEffect And CType(-1, DragDropEffects)) <> 0 Then
            If e.Data.GetDataPresent(GetType(TreeListNode)) = True Then e.Effect = DragDropEffects.Link
            If e.Data.GetDataPresent(GetType(ListViewItem)) = True Then e.Effect = DragDropEffects.Link
            ' The DragOver handler, unlike DragEnter, also accepts a list of TLedSub items.
            If e.Data.GetDataPresent(GetType(List(Of TLedSub))) = True Then e.Effect = DragDropEffects.Link
        End If

    End Sub

    Private Sub PG1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragDrop
        If (e.AllowedEffect And CType(-1, DragDropEffects)) <> 0 Then
            ' o stays Nothing unless a tree node or a list view item was dropped. If both formats
            ' are present, the ListViewItem Tag is used, because it is assigned last.
            Dim o As Object = Nothing
            If e.Data.GetDataPresent(GetType(TreeListNode)) = True Then
                Dim w_Node As TreeListNode = (e.Data.GetData(GetType(TreeListNode)))
                o = w_Node.TreeList.GetDataRecordByNode(w_Node)
            End If
            If e.Data.GetDataPresent(GetType(ListViewItem)) = True Then
                o = CType(e.Data.GetData(GetType(ListViewItem)), ListViewItem).Tag
            End If
            For Each f As TBaseFeature In List_Features
                ' The IndexOf check keeps duplicates out. The GUID is appended in the same step,
                ' so LinkedObjects and LinkedObjectGUIDs grow together.
                If Not o Is Nothing AndAlso TypeOf o Is TDepenceObject AndAlso f.LinkedObjects.IndexOf(CType(o, TDepenceObject)) = -1 Then
                    f.LinkedObjects.Add(CType(o, TDepenceObject))
                    f.LinkedObjectGUIDs.Add(CType(o, TDepenceObject).SpecifiedObjectGUID)
                    Me.ListBox1.DataSource = Nothing
                    Me.ListBox1.DataSource = List_Features(0).LinkedObjects
                End If
                ' This is checked inside the feature loop, so each feature receives the whole
                ' TLedSub list, skipping items it already holds.
                If e.Data.GetDataPresent(GetType(List(Of TLedSub))) = True Then
                    Dim col As List(Of TLedSub) = (e.Data.GetData(GetType(List(Of TLedSub))))
                    For Each w As TLedSub In col
                        If f.LinkedObjects.IndexOf(w) = -1 Then
                            f.LinkedObjects.Add(w)
                            f.LinkedObjectGUIDs.Add(w.SpecifiedObjectGUID)
                        End If
                    Next
                    Me.ListBox1.DataSource = Nothing
                    Me.ListBox1.DataSource = List_Features(0).LinkedObjects
                End If
            Next
            RaiseEvent EntryChanged(Me, New System.EventArgs)
        End If
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton1.Click
        ' The guard reads only the first feature's project selection. The loop below reads each
        ' feature's own project.
        If CType(CType(List_Features(0).Source.MyFixture, TNullObject).MyEngine.MyProject, TBaseProject).SelectionManager.SelectedObjects.Count = 0 Then Exit Sub 'Checks if something is selected
        If ShowMessage(sz1, sz2, MessageBoxButtons.YesNo) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
        For Each f As TBaseFeature In List_Features
            Dim lst As List(Of TNullObject) = CType(CType(f.Source.MyFixture, TNullObject).MyEngine.MyProject, TBaseProject).SelectionManager.SelectedObjects.Values.ToList
            If lst.Count > 0 Then
                For e1 As Integer = 0 To lst.Count - 1
                    ' For example, with three objects selected and one already linked, only two
                    ' are added to that feature, each together with its GUID.
                    If f.LinkedObjects.IndexOf(lst(e1)) = -1 Then
                        f.LinkedObjects.Add(lst(e1))
                        f.LinkedObjectGUIDs.Add(lst(e1).SpecifiedObjectGUID)
                    End If
                Next
                Me.ListBox1.DataSource = Nothing
                Me.ListBox1.DataSource = List_Features(0).LinkedObjects
            End If
        Next
        RaiseEvent EntryChanged(Me, New System.EventArgs)
    End Sub

    Private Sub btnDelLink_Click(sender As Object, e As System.EventArgs) Handles btnDelLink.Click
        If Me.ListBox1.SelectedItem Is Nothing Then Exit Sub

        If ShowMsgBox(sz3, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Nothing) <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
        ' This handler clears every link of every feature, not just the selected item. The
        ' selection only enables the button and gates the confirmation prompt.
        Dim obj As TDepenceObject = Me.ListBox1.SelectedItem
        For Each f As TBaseFeature In List_Features
            f.LinkedObjects.Clear()
            f.LinkedObjectGUIDs.Clear()
        Next
        Me.ListBox1.DataSource = Nothing
        Me.ListBox1.DataSource = List_Features(0).LinkedObjects

        RaiseEvent EntryChanged(Me, New System.EventArgs)

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If Me.ListBox1.SelectedItem Is Nothing Then
            Me.btnDelLink.Enabled = False
        Else
            Me.btnDelLink.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This always returns Nothing, so no image is supplied for any row.
    ''' </summary>
    Public Function ImageGetterDelegate(ByVal rowObject As Object) As Object
        Return Nothing
    End Function

    Private Sub PG1_PropertyWasChanged(sender As Object, e As System.EventArgs) Handles PG1.PropertyWasChanged
        RaiseEvent EntryChanged(Me, New System.EventArgs)
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If List_Features.Count > 1 Then
            ' The warning appears only when several features are edited, because closing the
            ' dialog replaces their conditions.
            If ShowMessage(sz4, "Conditions", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.Cancel Then Exit Sub
        End If
        Dim nConditions As New dlgConditions
        AddHandler nConditions.FormClosed, AddressOf Conditions_Closing
        ' The dialog is shown modeless and only receives the first feature. The FormClosed handler
        ' attached above carries the result over to the other features.
        nConditions.Show(Me, List_Features.First)

    End Sub

    ''' <summary>
    ''' For example, with three features where the first has two conditions, features two and three
    ''' are each cleared and then receive two clones. Cloning gives each feature its own condition
    ''' objects instead of shared references.
    ''' </summary>
    Private Sub Conditions_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        If List_Features.Count > 1 Then
            For i As Integer = 1 To List_Features.Count - 1
                Dim F As TBaseFeature = List_Features(i)
                F.Conditions.Clear()
                For Each cd As TCondition In List_Features.First.Conditions
                    F.Conditions.Add(cd.Clone)
                Next
            Next
        End If

    End Sub
End Class

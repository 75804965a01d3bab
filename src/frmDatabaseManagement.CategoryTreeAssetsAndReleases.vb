' Category tree and asset grid handlers for the asset library form. Selecting a tree node loads
' that category's assets into DGV1 through ReadDGV1, and each grid row's Tag keeps its DataRow so
' the asset buttons can read LibraryGUID from it; after a change they call RefreshCurrentNode or
' FillTreeList to reload. Tree nodes carry their category DataRow in Tag, and GUID and ParentGUID
' in those rows drive renaming, deletion and drag-and-drop. The fixture import is watched by a
' form-level timer that polls the importer, and the release tab builds reports and uploads a
' database dump.
Imports System.IO
Imports Rentelin.Shared
Imports Rentelin.Cloud.AssetLibrary

Partial Public Class frmDatabaseManagement
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Folder and manufacturers file from the last fixture import, kept so the path dialog is
    ''' prefilled the next time it opens.
    ''' </summary>
    Private directoryInfo_0 As DirectoryInfo
    Private fileInfo_0 As FileInfo
    ''' <summary>
    ''' Wait window, importer and timer are set together by ImportAndVerifyFixtures and torn down by
    ''' timer_Tick once the import is no longer in progress.
    ''' </summary>
    Private dlgPleaseWait_0 As dlgPleaseWait

    Private tcarallonImport_0 As TCarallonImport
    Private timer_0 As System.Windows.Forms.Timer


    '!!NODE GUI
    Private Sub ImportDirectory_Click(sender As Object, e As EventArgs)
        ' Import needs a selected node whose Tag holds a category DataRow; its GUID becomes the
        ' target category of every imported file.
        Dim selectedNode As TreeNode = Me.TreeView1.SelectedNode
        Dim nodeGUID As String = ""

        If Not selectedNode Is Nothing Then
            Dim data As DataRow = selectedNode.Tag
            If Not data Is Nothing Then
                nodeGUID = data("GUID").ToString
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        Dim list As New List(Of FileInfo)
        Dim fromDlg As New System.Windows.Forms.FolderBrowserDialog
        If fromDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim selectedFolder As New DirectoryInfo(fromDlg.SelectedPath)
            ' Searches all subfolders, and the extension test ignores case, so "A.DFIX" in a
            ' nested folder is picked up too.
            Dim allFiles() As FileInfo = selectedFolder.GetFiles("*.*", SearchOption.AllDirectories)
            Dim containFixtures As Boolean = False
            For Each entry As FileInfo In allFiles
                If entry.Extension.ToLower = ".dfix" Or entry.Extension.ToLower = ".dmod" Then
                    list.Add(entry)
                    If entry.Extension.ToLower = ".dfix" Then
                        containFixtures = True
                    End If
                End If
            Next
            If list.Count > 0 Then
                If MessageBox.Show("Do you want to import " & list.Count & " assets?", "Import", MessageBoxButtons.YesNo) = DialogResult.Yes Then

                    ' The manufacturer-subfolder question is asked only if at least one .dfix file
                    ' was found; .dmod-only imports always pass False.
                    Dim withFolders As Boolean = False
                    If containFixtures = True Then
                        If MessageBox.Show("Do you want to create Manufacturer-Subfolders", "Folders", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                            withFolders = True
                        End If
                    End If
                    Dim ppwait As New dlgProgressDialog
                    ppwait.ProgressBar1.Maximum = 100
                    ppwait.Label1.Text = "Importing.."
                    ppwait.TopMost = True
                    ppwait.ProgressBar1.Style = ProgressBarStyle.Continuous
                    ppwait.Show(Me)
                    Dim i As Integer = 0
                    For Each assetFile As FileInfo In list
                        ' Percent of files done, with the divisor kept at least 1. With 5 files
                        ' the divisor is 4, so i = 2 gives 50 and i = 4 gives 100; with one file i
                        ' = 0 gives 0.
                        Dim v As Integer = CInt((CDbl(i) / CDbl(Math.Max(list.Count - 1, 1))) * 100)
                        ' The counter shows files already finished, so the first file reads
                        ' "(0/5)".
                        ppwait.Label1.Text = "Import: " & assetFile.Name & " (" & i & "/" & list.Count & ")"
                        ppwait.ProgressBar1.Value = v
                        ' Files are imported one after another on the UI thread, so the dialog
                        ' updates only between files.
                        AssetManagementTools.ImportAssetFromFile(database, assetFile, nodeGUID, withFolders, True)
                        i = i + 1
                    Next
                    ppwait.Close()
                    MsgBox("Done.")


                    ' The tree is rebuilt because the import may have added manufacturer
                    ' subfolders, then the grid is reloaded for the selected node.
                    Call FillTreeList()
                    Call RefreshCurrentNode()
                    Exit Sub
                End If
            Else
                MsgBox("No asset files found.")
            End If

        End If
    End Sub

    Private Sub NewNode_Click(sender As Object, e As EventArgs)
        Dim selectedNode As TreeNode = Me.TreeView1.SelectedNode
        ' With no node selected nodeGUID stays empty, so the new category is created with an empty
        ' parent GUID, the value root nodes have.
        Dim nodeGUID As String = ""

        If Not selectedNode Is Nothing Then
            Dim data As DataRow = selectedNode.Tag
            If Not data Is Nothing Then
                nodeGUID = data("GUID").ToString
            End If
        End If


        Dim nodeName As String = InputBox("Input new node name")
        If Not nodeName = "" Then
            Dim nodeID As String = System.Guid.NewGuid.ToString
            ' The tree is rebuilt only when the database reports the category was created.
            If DataBaseAction.CreateCategory(database, nodeID, nodeGUID, nodeName) = True Then
                Call FillTreeList()
            End If
        End If
    End Sub

    Private Sub Rename_Click(sender As Object, e As EventArgs)
        Dim selectedNode As TreeNode = Me.TreeView1.SelectedNode
        If Not selectedNode Is Nothing Then
            Dim data As DataRow = selectedNode.Tag
            If Not data Is Nothing Then
                ' Any category whose GUID value contains the text "GUID" is treated as a system
                ' node and is never renamed.
                If InStr(data("GUID").ToString, "GUID") > 0 Then
                    MsgBox("This node is a system node and can not renamed.", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                Dim nodeGUID As String = data("GUID").ToString
                Dim oldName As String = data("Category").ToString

                Dim newName As String = InputBox("Insert new node name", , oldName)
                If Not newName = "" Then
                    ' Only the node text is updated on success; the DataRow in Tag keeps the old
                    ' Category value until the tree is refilled.
                    If DataBaseAction.RenameCategory(database, nodeGUID, newName) = True Then
                        selectedNode.Text = newName
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub DeleteNode_Click(sender As Object, e As EventArgs)
        Dim selectedNode As TreeNode = Me.TreeView1.SelectedNode
        If Not selectedNode Is Nothing Then
            Dim data As DataRow = selectedNode.Tag
            If Not data Is Nothing Then
                ' Same system-node test as in Rename_Click.
                If InStr(data("GUID").ToString, "GUID") > 0 Then
                    MsgBox("This node is a system node and can not deleted.", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                If MsgBox("Delete Node?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = DialogResult.Yes Then
                    ' Deletes the category and all categories below it in the tree, then rebuilds
                    ' the tree from the database.
                    DeleteCategory(selectedNode)
                    Call FillTreeList()
                Else
                    Exit Sub
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the node's category first, then recurses depth-first into its child nodes, so only
    ''' descendants loaded into the tree are reached.
    ''' </summary>
    Private Sub DeleteCategory(treeNode As TreeNode)
        Dim categoryGUID As String = CType(treeNode.Tag, DataRow)("GUID").ToString
        DataBaseAction.DeleteCategory(database, categoryGUID)
        For Each innerNode As TreeNode In treeNode.Nodes
            DeleteCategory(innerNode)
        Next
    End Sub


    Private Sub TreeView1_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles TreeView1.ItemDrag
        'Set the drag node and initiate the DragDrop
        If database.IntToBool(currentUser.EditCategories) Then
            ' Dragging starts only for users with category edit rights; the drop handler checks
            ' the same right again.
            DoDragDrop(e.Item, DragDropEffects.Move)
        End If
    End Sub

    Private Sub TreeView1_DragEnter(sender As Object, e As DragEventArgs) Handles TreeView1.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Moves a category to a new parent both in the tree and in the database.
    ''' </summary>
    Private Sub TreeView1_DragDrop(sender As Object, e As DragEventArgs) Handles TreeView1.DragDrop
        If Not database.IntToBool(currentUser.EditCategories) Then
            Exit Sub
        End If

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
            ' Retrieve the client coordinates of the drop location.
            Dim targetPoint As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))

            ' Retrieve the node at the drop location.
            Dim targetNode As TreeNode = CType(sender, TreeView).GetNodeAt(targetPoint)

            ' Retrieve the node that was dragged.
            Dim draggedNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

            ' A node may not be dropped onto one of its own descendants, which would make a cycle.
            If IsParentOf(draggedNode, targetNode) Then
                '!Impossible to assign an parent to a child
            Else
                'If targetNode Is Nothing and draggedNode Is a Child then set draggedNode ParentID as ""
                If targetNode Is Nothing Then
                    ' Dropped on empty space: the node and its subtree become a root category with
                    ' an empty ParentGUID.
                    TreeView1.Nodes.Add(draggedNode.Clone())
                    draggedNode.Remove()

                    Dim draggedNodeRoot As DataRow = CType(draggedNode.Tag, DataRow)
                    Dim draggedNodeRootGUID As String = draggedNodeRoot("GUID").ToString

                    ' The in-memory row is updated as well so later IsParentOf walks see the new
                    ' parent without a reload.
                    draggedNodeRoot("ParentGUID") = ""

                    DataBaseAction.WriteCategoryParentGUID(database, draggedNodeRootGUID, "")

                ElseIf Not targetNode Is draggedNode Then
                    'set the parent node of the draggedNode to targetNode
                    targetNode.Nodes.Add(draggedNode.Clone())

                    Dim rootDataRow As DataRow = CType(targetNode.Tag, DataRow)
                    Dim draggedNodeRoot As DataRow = CType(draggedNode.Tag, DataRow)

                    Dim rootGUID As String = rootDataRow("GUID").ToString
                    Dim draggedNodeRootGUID As String = draggedNodeRoot("GUID").ToString


                    ' Database and in-memory row both get the target's GUID as the new parent; the
                    ' old node is removed only after the clone is placed.
                    DataBaseAction.WriteCategoryParentGUID(database, draggedNodeRootGUID, rootGUID)
                    draggedNodeRoot("ParentGUID") = rootGUID

                    targetNode.Expand()
                    draggedNode.Remove()

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' True when parentNode is an ancestor of childNode, found by walking up from childNode until a
    ''' ParentGUID equals parentNode's GUID. For A &gt; B &gt; C, dragging A onto C checks C (parent
    ''' B), then B (parent A) and returns True. childNode being parentNode itself returns False.
    ''' </summary>
    Private Function IsParentOf(parentNode As TreeNode, childNode As TreeNode) As Boolean
        If childNode Is Nothing Then
            Return False
        End If
        Dim root1GUID As String = CType(parentNode.Tag, DataRow)("GUID").ToString

        Do Until CType(childNode.Tag, DataRow)("ParentGUID").ToString = root1GUID
            Dim root2 As DataRow = CType(childNode.Tag, DataRow)
            ' An empty ParentGUID marks a root, so the walk ends without a match.
            If root2("ParentGUID").ToString = "" Then
                Return False
            End If

            childNode = childNode.Parent
            If childNode Is Nothing Then
                Return False
            End If
        Loop

        Return True

    End Function
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        If Not e.Node Is Nothing Then
            If Not e.Node.Tag Is Nothing Then
                Dim rootData As DataRow = CType(e.Node.Tag, DataRow)
                Dim rootGUID As String = rootData("GUID").ToString

                ' Reloads the asset grid for the selected category and remembers its GUID.
                ReadDGV1(rootGUID)

                LastSelectedNode = rootGUID
            End If
        End If


    End Sub
    '!!
    '!!NODE and VIEW

    Private Sub RefreshCurrentNode()
        ' Reloads the grid for the selected node; does nothing when no node or no DataRow is
        ' selected.
        Dim selectedNode As TreeNode = Me.TreeView1.SelectedNode
        If Not selectedNode Is Nothing Then
            Dim data As DataRow = selectedNode.Tag
            If Not data Is Nothing Then
                ReadDGV1(CStr(data("GUID")))
            End If
        End If
    End Sub
    Private Sub btnNewAsset_Click(sender As Object, e As EventArgs) Handles btnNewAsset.Click

        Dim selectedNode As TreeNode = Me.TreeView1.SelectedNode
        If Not selectedNode Is Nothing Then
            Dim data As DataRow = selectedNode.Tag
            If Not data Is Nothing Then
                ' The asset is saved with a fresh GUID, a fixed type and edit-state GUID and both
                ' visibility flags before the edit dialog opens, since that dialog loads the asset
                ' by LibraryGUID.
                Dim dbEntry As New TDatabaseAsset(System.Guid.NewGuid().ToString)
                dbEntry.AssetTypeGUID = "54269a6c-aea5-4a8e-bcb3-63a12965a4c8"
                dbEntry.AssetName = "Unnamed Asset"
                dbEntry.CategoryGUID = CStr(data("GUID"))
                dbEntry.EditStateGUID = "cbdb614e-9313-4d41-a80c-7baef7e8645e"
                dbEntry.VisibleFor = AssetVisibleFor.vis_Realizer Or AssetVisibleFor.vis_Show
                'Save to Db
                DataBaseAction.SaveAsset(database, dbEntry)

                'load entry dlg
                Dim en As New frmEditSingleAssetEntry
                ' Any result other than OK deletes the placeholder, so a cancelled creation leaves
                ' no record.
                If en.ShowDialog(Me, database, dbEntry.LibraryGUID) <> DialogResult.OK Then
                    DataBaseAction.DeleteAsset(database, dbEntry.LibraryGUID)
                End If
                Call RefreshCurrentNode()
            End If
        End If
    End Sub

    Private Sub btnEditAsset_Click(sender As Object, e As EventArgs) Handles btnEditAsset.Click
        Call Edit_One_Asset()
    End Sub
    ''' <summary>
    ''' Edits only the first selected row, also used by the grid's double-click.
    ''' </summary>
    Private Sub Edit_One_Asset()
        If Me.DGV1.SelectedRows.Count > 0 Then
            Dim dr As DataRow = CType(Me.DGV1.SelectedRows(0).Tag, DataRow)
            Dim selectedAssetLibraryGUID As String = dr("LibraryGUID").ToString

            Dim en As New frmEditSingleAssetEntry
            ' The grid is reloaded only if the edit dialog returns OK.
            If en.ShowDialog(Me, database, selectedAssetLibraryGUID) = DialogResult.OK Then
                Call RefreshCurrentNode()
            End If
        End If
    End Sub
    Private Sub btnDelAsset_Click(sender As Object, e As EventArgs) Handles btnDelAsset.Click
        If Not Me.DGV1.SelectedRows.Count > 0 Then
            Exit Sub
        End If

        If MessageBox.Show("Do you really want to delete the selected Assets? This cannot be undone!", "Delete Assets", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> System.Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        ' Each selected asset is deleted together with its history events; rows with an empty
        ' LibraryGUID are skipped.
        For Each dgvRow As DataGridViewRow In Me.DGV1.SelectedRows

            Dim dr As DataRow = CType(dgvRow.Tag, DataRow)
            Dim selectedAssetLibraryGUID As String = dr("LibraryGUID").ToString

            If selectedAssetLibraryGUID <> "" Then
                DataBaseAction.DeleteAsset(database, selectedAssetLibraryGUID)
                DataBaseAction.DeleteHistoryEventsFromAsset(database, selectedAssetLibraryGUID)
            End If
        Next

        Call RefreshCurrentNode()
    End Sub
    Private Sub btnState_Click(sender As Object, e As EventArgs) Handles btnState.Click
        If Not Me.DGV1.SelectedRows.Count > 0 Then
            Exit Sub
        End If


        ' Works out the state shared by the selection to preset the dialog: it starts as the first
        ' row's state and becomes empty once another non-empty state differs. "Draft", "Draft"
        ' keeps "Draft"; "Draft", "Done" gives "".
        Dim primaryState As String = ""
        Dim EditStateCaptions As New List(Of String)
        Dim SelectedStateFound As Boolean = False

        For Each row In editStatusTable.Rows
            EditStateCaptions.Add(row("EditStateName").ToString)
        Next

        'Ist state gleich?
        For Each dgvRow As DataGridViewRow In Me.DGV1.SelectedRows
            ' Column 1 shows "LOCKED from ..." for locked assets, so such a row counts as a
            ' different state.
            Dim state As String = CStr(dgvRow.Cells(1).Value)
            If Not SelectedStateFound Then
                primaryState = state
                SelectedStateFound = True
            End If

            If state <> "" And state <> primaryState Then
                primaryState = ""
            End If
        Next

        Dim dlgState As New frmTool_GetFromCombo
        If dlgState.ShowDialog(Me, "Select new State", EditStateCaptions.ToArray(), , primaryState) = Windows.Forms.DialogResult.OK Then
            Dim selectedStateCaption As String = CStr(dlgState.ComboBox1.SelectedItem)
            If selectedStateCaption = "" Then
                Exit Sub
            End If

            Dim selectedStateGUID As String = ""

            ' Caption to GUID lookup takes the first row with that name; if none matches nothing
            ' is changed.
            For Each row In editStatusTable.Rows
                If row("EditStateName").ToString = selectedStateCaption Then
                    selectedStateGUID = row("GUID").ToString
                    Exit For
                End If
            Next

            If selectedStateGUID = "" Then
                Exit Sub
            End If

            ' The chosen state is written to every selected asset, not only the first.
            For Each dgvRow As DataGridViewRow In Me.DGV1.SelectedRows
                Dim dr As DataRow = CType(dgvRow.Tag, DataRow)
                Dim selectedAssetLibraryGUID As String = dr("LibraryGUID").ToString
                DataBaseAction.ChangeAssetEditState(database, selectedAssetLibraryGUID, selectedStateGUID)
            Next
            Call RefreshCurrentNode()
        End If
    End Sub

    Private Sub btnVisibility_Click(sender As Object, e As EventArgs) Handles btnVisibility.Click
        If Not Me.DGV1.SelectedRows.Count > 0 Then
            Exit Sub
        End If

        Dim selectedAssetLibraryGUID As String
        Dim dr As DataRow = CType(Me.DGV1.SelectedRows(0).Tag, DataRow)
        ' The dialog starts from the first selected row's flags, but the result is written to all
        ' selected rows.
        Dim CurrentVisibility As AssetVisibleFor = CType(CInt(dr("VisibleFor")), AssetVisibleFor)

        Dim dlgVisibility As New dlgAssetVisibleFrom
        If dlgVisibility.ShowDialog(Me, "", CurrentVisibility) = DialogResult.OK Then
            ' The new value is built from the two checkboxes alone: both checked gives
            ' vis_Realizer Or vis_Show, none gives vis_None.
            Dim newVisibility As AssetVisibleFor = AssetVisibleFor.vis_None
            If dlgVisibility.cbRealizzer.Checked = True Then
                newVisibility = newVisibility Or AssetVisibleFor.vis_Realizer
            End If
            If dlgVisibility.cbShowTime.Checked = True Then
                newVisibility = newVisibility Or AssetVisibleFor.vis_Show
            End If

            For Each dgvRow As DataGridViewRow In Me.DGV1.SelectedRows
                Dim drNew As DataRow = CType(dgvRow.Tag, DataRow)
                selectedAssetLibraryGUID = drNew("LibraryGUID").ToString
                DataBaseAction.ChangeVisibleFor(database, selectedAssetLibraryGUID, CInt(newVisibility))
            Next
            Call RefreshCurrentNode()
        End If
    End Sub
    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        If Not Me.DGV1.SelectedRows.Count > 0 Then
            Exit Sub
        End If
        Dim selectedAssetLibraryGUID As String
        Dim dr As DataRow = CType(Me.DGV1.SelectedRows(0).Tag, DataRow)
        selectedAssetLibraryGUID = dr("LibraryGUID").ToString

        Dim dbEntry As TDatabaseAsset = DataBaseAction.LoadAsset(database, selectedAssetLibraryGUID)
        ' An asset already locked by a user is not opened.
        If dbEntry.LockedFrom <> "" Then
            MessageBox.Show("This Asset is already in use by " & dbEntry.LockedFrom, "Locked", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Assets with a stored file are downloaded first; the lock is set and the form closed only
        ' when the download succeeds, otherwise nothing changes.
        If dbEntry.Filename.Length > 0 Then
            Dim localFile As FileInfo = Nothing
            If AssetManagementTools.DownloadAsset(database, dbEntry, localFile) Then
                DataBaseAction.SetLockedFrom(database, selectedAssetLibraryGUID, currentUser.Username)
                mainForm.OpenAsset(localFile.FullName, dbEntry)
                Me.Close()
                Exit Sub
            End If
        Else
            ' Without a file the asset is locked and a new asset of its package type is started in
            ' the main form.
            DataBaseAction.SetLockedFrom(database, selectedAssetLibraryGUID, currentUser.Username)
            Dim assetPackage As V3D.PackageInfo = AssetManagementTools.GetPackageInfoFromDatabaseEntry(dbEntry)
            mainForm.NewAsset(assetPackage.PackageType, dbEntry)
            Me.Close()
        End If

    End Sub
    Private Sub btnDuplicate_Click(sender As Object, e As EventArgs) Handles btnDuplicate.Click
        If Not Me.DGV1.SelectedRows.Count > 0 Then
            Exit Sub
        End If

        Dim selectedAssetLibraryGUID As String
        Dim dr As DataRow = CType(Me.DGV1.SelectedRows(0).Tag, DataRow)
        selectedAssetLibraryGUID = dr("LibraryGUID").ToString

        ' Duplicating loads the asset, gives it a new LibraryGUID and saves it, so the source
        ' record is left as it was.
        Dim tdass As TDatabaseAsset = DataBaseAction.LoadAsset(database, selectedAssetLibraryGUID)
        If tdass.LockedFrom <> "" Then
            MessageBox.Show("This Asset is actually in use by " & tdass.LockedFrom, "Locked", MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim oldAssetName As String = tdass.AssetName

        tdass.LibraryGUID = System.Guid.NewGuid.ToString
        Dim dbFilename As String = tdass.Filename
        If dbFilename.Length > 0 Then
            Dim fi As New FileInfo(tdass.Filename)
            ' The copied file is named after the new GUID with the old extension: "abc.dfix"
            ' becomes "<new GUID>.dfix".
            Dim newFilename As String = tdass.LibraryGUID & fi.Extension
            If Not AssetManagementTools.DublicateAsset(database, tdass.Filename, newFilename) Then
                MsgBox("Asset could not be cloned!")
                Exit Sub
            Else
                tdass.Filename = newFilename
            End If

        End If
        tdass.AssetName &= " Copy"

        DataBaseAction.SaveAsset(database, tdass)

        'load entry dlg
        Dim en As New frmEditSingleAssetEntry
        ' Cancelling the edit dialog deletes the copy's record; only a confirmed copy gets a
        ' creation history entry that names its source.
        If en.ShowDialog(Me, database, tdass.LibraryGUID) <> DialogResult.OK Then
            'remove if canceled
            DataBaseAction.DeleteAsset(database, tdass.LibraryGUID)
        Else
            'Loging Entry
            Dim he As New THistoryEvent
            he.GUID = System.Guid.NewGuid.ToString
            he.EventDate = Date.Now
            he.UserItent = Core.AssetBuilderUser.GUID
            he.LibraryGUID = tdass.LibraryGUID
            he.EventType = HistoryEventType.pCreation
            he.Description = ("Cloned from " & oldAssetName)
            DataBaseAction.AddHistoryEntry(database, tdass.LibraryGUID, he)
        End If

        Call RefreshCurrentNode()
    End Sub
    Private Sub btnHistory_Click(sender As Object, e As EventArgs) Handles btnHistory.Click
        If Not Me.DGV1.SelectedRows.Count > 0 Then
            Exit Sub
        End If

        Dim selectedAssetLibraryGUID As String
        Dim dr As DataRow = CType(Me.DGV1.SelectedRows(0).Tag, DataRow)
        selectedAssetLibraryGUID = dr("LibraryGUID").ToString

        Dim fh As New frmAssetHistory
        fh.ShowDialog(Me, database, selectedAssetLibraryGUID)
    End Sub
    '!!
    '!!DGV1 Functions
    Private Sub ReadDGV1(ByVal ParentGuid As String)
        ' Fills the grid from the category's asset table; the whole table goes in DGV1.Tag and
        ' each row's DataRow in its row Tag, which the asset buttons read.
        Dim dt As DataTable = DataBaseAction.ReadAssetTableFromCategory(database, ParentGuid)
        Me.DGV1.Rows.Clear()
        Me.DGV1.Tag = dt

        For Each row As DataRow In dt.Rows
            Dim id As Integer = Me.DGV1.Rows.Add()
            With Me.DGV1.Rows(id)
                .Tag = row
                '0           1             2             3                     4                         5                 6
                '"Asset Name", "Edit State", "Priority", "Detailed3DModel", "CorrectPhotometrics", "Last Event", "Visible for"
                .Cells(0).Value = row("AssetName").ToString
                Dim editStateName As String = row("EditStateName").ToString
                Dim lockedFrom As String = row("LockedFrom").ToString
                ' A locked asset shows who holds it in place of its edit state.
                If lockedFrom <> "" Then
                    editStateName = "LOCKED from " & lockedFrom
                End If
                .Cells(1).Value = editStateName
                .Cells(2).Value = row("PriorityLevel").ToString
                .Cells(3).Value = CBool(row("Detailed3DModel"))
                .Cells(4).Value = CBool(row("CorrectPhotometrics"))
                ' Last event column reads "date - initials".
                .Cells(5).Value = row("LastEventDate").ToString & " - " & row("UserInitials")
                .Cells(6).Value = getAssetVisibleForString(CType(CInt(row("VisibleFor")), AssetVisibleFor))

            End With

        Next
    End Sub
    ''' <summary>
    ''' Short text for the two visibility flags: both give "R S", Show alone " S", Realizer alone
    ''' "R", vis_None "NONE", and any other value with neither flag "".
    ''' </summary>
    Private Function getAssetVisibleForString(ByVal visibleFor As Rentelin.Cloud.AssetLibrary.AssetVisibleFor) As String
        Dim s As String = ""
        If visibleFor = Rentelin.Cloud.AssetLibrary.AssetVisibleFor.vis_None Then
            Return "NONE"
        Else
            If (visibleFor And AssetVisibleFor.vis_Realizer) = AssetVisibleFor.vis_Realizer Then
                s &= "R"
            End If
            If (visibleFor And AssetVisibleFor.vis_Show) = AssetVisibleFor.vis_Show Then
                s &= " S"
            End If
            Return s
        End If
    End Function

    Private Sub DGV1_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV1.CellContentDoubleClick
        Edit_One_Asset()
    End Sub
    '!!

    Private Sub LoadOpenAssets()
        ' Lists the files in the open-assets folder; each row Tag keeps its FileInfo for the
        ' double-click handler.
        For Each fileEntry As FileInfo In Globals.Folders.Path_CurrentOpenAssets.GetFiles()
            Dim id As Integer = Me.DGVOpenAssets.Rows.Add()
            With Me.DGVOpenAssets.Rows(id)
                .Cells(0).Value = fileEntry.Name
                .Cells(1).Value = fileEntry.LastWriteTime.ToString
                .Tag = fileEntry
            End With
        Next
    End Sub
    Private Sub DGVOpenAssets_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVOpenAssets.CellDoubleClick
        If Not Me.DGVOpenAssets.SelectedRows.Count > 0 Then
            Exit Sub
        End If

        If Me.DGVOpenAssets.SelectedRows(0).Tag Is Nothing Then
            Exit Sub
        Else
            Dim openFile As FileInfo = CType(Me.DGVOpenAssets.SelectedRows(0).Tag, FileInfo)
            ' A file that has since disappeared is ignored.
            If openFile.Exists Then

                Dim tbass As TDatabaseAsset = AssetManagementTools.GetDatabaseEntryFromFile(database, openFile.FullName)
                If tbass Is Nothing Then
                    ' A file with no database entry is still opened, with Nothing passed as its
                    ' entry.
                    MsgBox("WARNING: This Asset seams to be not listed in our Database yet! Use Import function instead!")
                End If
                Call mainForm.OpenAsset(openFile.FullName, tbass)
                Me.Close()
            End If
        End If
    End Sub
    '!!Node - Car File Magment
    Private Sub btnImportCarFiles_Click(sender As Object, e As EventArgs) Handles btnCarallonImport.Click
        ImportCarallonFiles()
    End Sub

    ''' <summary>
    ''' Shows the path dialog, prefilled with the last paths, until both paths exist or the user
    ''' cancels. A missing path shows a message and reopens the dialog; a finished import or an
    ''' exception leaves the loop.
    ''' </summary>
    Private Sub ImportCarallonFiles()
        Dim inputCarallonPathes As New frmInputCarallonPathes

        Do
            If Not directoryInfo_0 Is Nothing Then
                inputCarallonPathes.txtPathAllFixtures.Text = directoryInfo_0.FullName
            End If
            If Not fileInfo_0 Is Nothing Then
                inputCarallonPathes.txtFileManufacturer.Text = fileInfo_0.FullName
            End If
            If inputCarallonPathes.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Do
            End If
            Try
                directoryInfo_0 = New DirectoryInfo(inputCarallonPathes.txtPathAllFixtures.Text)
                fileInfo_0 = New FileInfo(inputCarallonPathes.txtFileManufacturer.Text)

                If Not directoryInfo_0.Exists Then
                    MsgBox("Path not found - All Carallon Fixtures", MsgBoxStyle.Critical)
                    Continue Do
                End If
                If Not fileInfo_0.Exists Then
                    MsgBox("File not found - manufacturers.xml", MsgBoxStyle.Critical)
                    Continue Do
                End If

                ImportAndVerifyFixtures(directoryInfo_0, fileInfo_0)
            Catch e As Exception
                MsgBox(e.Message, MsgBoxStyle.Critical)
            End Try
            Exit Do
        Loop
    End Sub
    Private Sub ImportAndVerifyFixtures(ByVal fixturesFolder As DirectoryInfo, ByVal manufacturersFile As FileInfo)
        ' Made before the wait window opens, so an importer that cannot start leaves no window open.
        tcarallonImport_0 = New TCarallonImport(database, fixturesFolder, manufacturersFile)

        ' Order matters: wait window and cancel handler are set up, the window shown, the import
        ' started, and only then the 250 ms timer enabled to poll it.
        dlgPleaseWait_0 = New dlgPleaseWait
        dlgPleaseWait_0.lblInfo1.Text = "Import and Verify all Fixtures."

        AddHandler dlgPleaseWait_0.CancelHasClick, AddressOf dlgPleaseWait_CancelHasClick

        timer_0 = New System.Windows.Forms.Timer
        AddHandler timer_0.Tick, AddressOf timer_Tick
        timer_0.Interval = 250

        dlgPleaseWait_0.Show(Me)

        tcarallonImport_0.StartFixtureImport()

        timer_0.Enabled = True
    End Sub
    Private Sub dlgPleaseWait_CancelHasClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Only sets the importer's Cancel flag; the timer closes the window once InProgress turns
        ' False.
        tcarallonImport_0.Cancel = True
    End Sub
    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' When the import is finished, timer and wait window are disposed and cleared, and the
        ' tree is rebuilt to show the imported categories.
        If tcarallonImport_0.InProgress = False Then
            timer_0.Enabled = False
            timer_0.Dispose()
            timer_0 = Nothing
            dlgPleaseWait_0.Close()
            dlgPleaseWait_0.Dispose()
            dlgPleaseWait_0 = Nothing
            Call FillTreeList()
        Else
            ' While running, the labels copy the importer's current text and counter on each tick.
            dlgPleaseWait_0.lblInfo1.Text = tcarallonImport_0.ExportText
            dlgPleaseWait_0.lblInfo2.Text = "Number : " & tcarallonImport_0.ExportCounter
            dlgPleaseWait_0.lblInfo2.Invalidate()
        End If
    End Sub

    Private Sub LinedTabSelector1_OnSelectionChanged(sender As Object, selectedIndex As Integer) Handles LinedTabSelector1.OnSelectionChanged
        ' Keeps the tab page in step with the custom tab selector.
        TabControl1.SelectedIndex = selectedIndex
    End Sub

    Private Sub DGV1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DGV1.CellPainting

    End Sub
    Private Sub DGV1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DGV1.RowPrePaint

    End Sub

    Private Sub LinedTabSelector1_Load(sender As Object, e As EventArgs) Handles LinedTabSelector1.Load
        ' The page follows the tab the selector starts on.
        TabControl1.SelectedIndex = LinedTabSelector1.SelectedIndex
    End Sub

    '!!Cut and paste: moves assets to another category
    Private Sub AssetContext_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles AssetContext.Opening
        ' Cut needs selected rows and category edit rights; Paste needs cut assets and a selected
        ' node.
        CutToolStripMenuItem.Enabled = DGV1.SelectedRows.Count > 0 AndAlso database.IntToBool(currentUser.EditCategories)
        PasteToolStripMenuItem.Enabled = list_asset.Count > 0 AndAlso TreeView1.SelectedNode IsNot Nothing
    End Sub

    Private Sub CutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.Click
        ' A new cut replaces any earlier one; assets that no longer load are skipped.
        list_asset.Clear()
        For Each dgvRow As DataGridViewRow In DGV1.SelectedRows
            Dim asset As TDatabaseAsset = DataBaseAction.LoadAsset(database, CType(dgvRow.Tag, DataRow)("LibraryGUID").ToString)
            If asset IsNot Nothing Then list_asset.Add(asset)
        Next
    End Sub

    ''' <summary>
    ''' Each cut asset is read again, so changes made since the cut are kept, and saved under the
    ''' selected category.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click
        ' The target category is the selected tree node's GUID.
        Dim categoryGUID As String = CType(TreeView1.SelectedNode.Tag, DataRow)("GUID").ToString
        For Each cutAsset As TDatabaseAsset In list_asset
            Dim asset As TDatabaseAsset = DataBaseAction.LoadAsset(database, cutAsset.LibraryGUID)
            If asset Is Nothing Then Continue For
            asset.CategoryGUID = categoryGUID
            DataBaseAction.SaveAsset(database, asset)
        Next
        ' The list is cleared after the paste, so each cut moves its assets once.
        list_asset.Clear()
        RefreshCurrentNode()
    End Sub

    '!!Report
    ''' <summary>
    ''' Per user the assets created (creation events) by kind: modules count as fixtures, blocks
    ''' as models. Per asset type the number of assets in the library.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' One query loads every history event with its asset's type, so the per-user counts below
        ' run in memory.
        Dim events As DataTable = database.ReadTable("SELECT h.UserIdent, h.EventType, m.AssetType FROM tblAssetHistory AS h JOIN tblAssetLibrary AS m ON m.LibraryGUID=h.LibraryGUID")
        DGV_Report.Rows.Clear()
        For Each user As DataRow In DataBaseAction.ReadUserTable(database).Rows
            ' Initialised here, since a loop-local Dim keeps the value of the last pass.
            Dim fixtures As Integer = 0, models As Integer = 0, materials As Integer = 0, total As Integer = 0
            For Each row As DataRow In events.Rows
                ' Only creation events of this user are counted; total also counts creation events
                ' whose type is none of the three kinds.
                If row("UserIdent").ToString <> user("GUID").ToString OrElse CInt(row("EventType")) <> HistoryEventType.pCreation Then Continue For
                Select Case AssetManagementTools.GetPackageInfoFromAssetTypeGUID(row("AssetType").ToString)
                    Case V3D.PackageType.Module : fixtures += 1
                    Case V3D.PackageType.Block : models += 1
                    Case V3D.PackageType.MaterialLibrary : materials += 1
                End Select
                total += 1
            Next
            DGV_Report.Rows.Add(user("Username"), fixtures, models, materials, total)
        Next

        DGV_Cloud.Rows.Clear()
        ' The LEFT JOIN keeps asset types with no assets, listed with a count of 0.
        For Each row As DataRow In database.ReadTable("SELECT t.TypeName, COUNT(m.LibraryGUID) AS Assets FROM tblAssetTypes AS t LEFT JOIN tblAssetLibrary AS m ON m.AssetType=t.GUID GROUP BY t.GUID, t.TypeName ORDER BY t.TypeName").Rows
            DGV_Cloud.Rows.Add(row("TypeName"), row("Assets"))
        Next
    End Sub

    '!!Administrator: release
    ''' <summary>
    ''' Writes the release dump to the temp folder, uploads it to the server's release folder and
    ''' records version, date and file name in tblUpdate; each step runs only if the one before
    ''' succeeded.
    ''' </summary>
    Private Sub btnRelease_Click(sender As Object, e As EventArgs) Handles btnRelease.Click
        ' The version defaults to today's date in year.month.day form; an empty answer cancels.
        Dim version As String = InputBox("Version of the release", , Now.ToString("yyyy.MM.dd"))
        If version = "" Then Exit Sub
        Dim releaseDate As Date = Now
        ' Version "3.1" gives the dump file AssetLibrary_3.1.db in the temp folder.
        Dim dump As New FileInfo(Path.Combine(Path.GetTempPath(), "AssetLibrary_" & version & ".db"))
        If DatabaseDump.CreateSQLDump(database, "", dump.FullName, releaseDate, version) AndAlso
           DatabaseDump.UploadDumpToServer(database, dump) AndAlso
           DatabaseDump.WritePublicReleaseDate(database, version, releaseDate, dump.Name) Then
            MsgBox("Release " & version & " done.")
        End If
    End Sub

    ''' <summary>
    ''' LEFT JOINs keep assets that have no edit state or type; their columns come back empty.
    ''' </summary>
    Private Const ReleaseItemsSQL As String = "SELECT m.LibraryGUID, m.AssetName, m.LockedFrom, s.EditStateName, t.TypeName FROM tblAssetLibrary AS m LEFT JOIN tblEditStates AS s ON s.GUID=m.EditState LEFT JOIN tblAssetTypes AS t ON t.GUID=m.AssetType"

    ''' <summary>
    ''' Lists the assets changed since the last release: their last history event is newer than
    ''' tblUpdate's ReleaseDate, or they have none.
    ''' </summary>
    Private Sub btnCheckRelease_Click(sender As Object, e As EventArgs) Handles btnCheckRelease.Click
        Dim lastRelease As Date = Date.MinValue
        ' Only the first tblUpdate row is read; without it or with a null date, Date.MinValue lets
        ' every asset through.
        Dim update As DataTable = database.ReadTable("SELECT ReleaseDate FROM tblUpdate")
        If update.Rows.Count > 0 AndAlso Not IsDBNull(update.Rows(0)("ReleaseDate")) Then lastRelease = CDate(update.Rows(0)("ReleaseDate"))
        ShowReleaseItems(ReleaseItemsSQL & " ORDER BY m.AssetName", lastRelease)
    End Sub

    Private Sub btnShowLocked_Click(sender As Object, e As EventArgs) Handles btnShowLocked.Click
        ' Date.MinValue turns off the date filter, so every locked asset is listed.
        ShowReleaseItems(ReleaseItemsSQL & " WHERE m.LockedFrom<>'' ORDER BY m.AssetName", Date.MinValue)
    End Sub

    ''' <summary>
    ''' Fills viewReleaseItems (name, state or lock, type, last event, its user's initials) with
    ''' the assets the query returns whose last event is after changedAfter or missing.
    ''' </summary>
    Private Sub ShowReleaseItems(assetsSQL As String, changedAfter As Date)
        ' User GUID to initials, so each event's user is resolved without a query per row.
        Dim initials As New Dictionary(Of String, String)
        For Each user As DataRow In DataBaseAction.ReadUserTable(database).Rows
            initials(user("GUID").ToString) = user("Initials").ToString
        Next
        viewReleaseItems.Rows.Clear()
        For Each row As DataRow In database.ReadTable(assetsSQL).Rows
            ' One history query per asset returned.
            Dim lastEvent As THistoryEvent = DataBaseAction.GetLastHistoryEvent(database, row("LibraryGUID").ToString)
            Dim eventDate As String = "", userInitials As String = ""
            If lastEvent IsNot Nothing Then
                ' Assets whose last event is not later than changedAfter are skipped; assets with
                ' no event at all are kept with empty date and initials.
                If lastEvent.EventDate <= changedAfter Then Continue For
                eventDate = lastEvent.EventDate.ToString
                ' An unknown user GUID leaves the initials empty.
                initials.TryGetValue(lastEvent.UserItent, userInitials)
            End If
            Dim state As String = If(row("LockedFrom").ToString <> "", "LOCKED from " & row("LockedFrom").ToString, row("EditStateName").ToString)
            viewReleaseItems.Rows.Add(row("AssetName"), state, row("TypeName").ToString, eventDate, userInitials)
        Next
    End Sub

    ''' <summary>
    ''' Deletes, after asking, the files in the server's asset folder that no asset names.
    ''' </summary>
    Private Sub btnCleanFTP_Click(sender As Object, e As EventArgs) Handles btnCleanFTP.Click
        Dim files As List(Of String) = AssetManagementTools.GetAllExistingFiles(database)
        ' Nothing from the file listing ends the cleanup without a message.
        If files Is Nothing Then Exit Sub
        Dim used As New HashSet(Of String)
        For Each row As DataRow In database.ReadTable("SELECT Filename FROM tblAssetLibrary").Rows
            used.Add(row("Filename").ToString)
        Next
        ' File names are compared exactly and case-sensitively against the Filename column: a
        ' server file "x.dfix" stays only if some asset stores exactly "x.dfix".
        Dim unused As List(Of String) = files.Where(Function(f) Not used.Contains(f)).ToList()
        If unused.Count = 0 Then
            MsgBox("Every file is in use.")
        ElseIf MessageBox.Show("Delete " & unused.Count & " files that no asset uses?", "Cleanup FTP", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Dim deleted As Integer = 0
            For Each f As String In unused
                ' Failed deletions are only counted, so the message can report fewer deleted than
                ' found.
                If AssetManagementTools.DeleteAssetFile(database, f) Then deleted += 1
            Next
            MsgBox(deleted & " of " & unused.Count & " files deleted.")
        End If
    End Sub
End Class

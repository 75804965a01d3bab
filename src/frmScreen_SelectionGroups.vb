' A docked panel that shows the project's selection groups and group folders as a tree and keeps
' that tree in step with the project. Project-wide events (project load, group list change,
' control update) rebuild the tree in a fixed order: node positions are updated first, then the
' data source is replaced with the visible groups. User actions (new folder, grouping preselected
' fixtures, dropping fixtures, duplicating, deleting) change the project's SelectionGroups list,
' raise AfterSelectionGroupListChanged with this form as sender, then refresh the tree themselves.
' The flags isReloading and ignoreSelectionChangeEvents stop programmatic tree changes from
' altering the fixture selection, and stop the form's own selection events from clearing the tree.
Imports Globals
Imports V3D
Imports WeifenLuo.WinFormsUI.Docking
Imports Rentelin.Shared.UndoRedo
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Public Class frmScreen_SelectionGroups

#Region "Fields"

    ''' <summary>
    ''' Set while this form itself drives the fixture selection or rebuilds the tree, so
    ''' Event_AfterSelectionChange then leaves the tree selection untouched.
    ''' </summary>
    Dim ignoreSelectionChangeEvents As Boolean = False
    ''' <summary>
    ''' While True, SelectionChanged does nothing, so selection changes caused by rebinding or
    ''' clearing the tree never reach the fixture selection.
    ''' </summary>
    Dim isReloading As Boolean = False

    ''' <summary>
    ''' Used as both prompt and title of every name input box on this form.
    ''' </summary>
    <LocalizedField()>
    Private Const strNewName As String = "New Name"
    <LocalizedField()>
    Private Const strNoFixturesSelected As String = "No Fixtures selected!"

    ''' <summary>
    ''' Only tree selection changes raised while this is set reach SelectionChanged, so keyboard or
    ''' programmatic selection changes leave the fixture selection alone; it is reset on mouse up
    ''' and after each selection change.
    ''' </summary>
    Private _bOnMouse As Boolean = False

    <LocalizedField()>
    Private Const strRemoveSelectedGroups As String = "Do you want to remove the selected groups?"
    <LocalizedField()>
    Private Const strDelete As String = "Delete"
#End Region

#Region "Constructors"

    ''' <summary>
    ''' isReloading starts True so selection changes raised while controls are built and translated
    ''' are ignored; it stays True until one of the event handlers below first resets it.
    ''' </summary>
    Sub New()

        Me.isReloading = True

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' übersetzt alle Controls 
        Translator.TranslateForm(Me)

        ' Nachdem InitializeComponent() aufgerufen wird, Initialisierungen hinzufügen
        AddHandler V3D.TEvent.AfterLoadProject, AddressOf Me.Event_AfterLoadProject
        AddHandler V3D.TEvent.AfterSelectionChange, AddressOf Me.Event_AfterSelectionChange
        AddHandler V3D.TEvent.AfterSelectionGroupListChanged, AddressOf Me.Event_AfterSelectionGroupListChanged
        AddHandler V3D.TEvent.UpdateControls, AddressOf Me.event_UpdateControls

    End Sub

#End Region

#Region "Event Handler"
    Private Sub Event_AfterLoadProject(ByVal sender As Object)

        ' ReloadSelectionGroupList clears both flags at its end as well; clearing them again here
        ' covers the whole sequence.
        Me.ignoreSelectionChangeEvents = True
        Me.isReloading = True
        Me.UpdateNodePositions()
        Me.ReloadSelectionGroupList()
        Me.ignoreSelectionChangeEvents = False
        Me.isReloading = False
    End Sub


    Private Sub event_UpdateControls(ByVal sender As Object)
        ' Updates raised by this form or by a TEditor are skipped; any other sender triggers a
        ' rebuild.
        If sender IsNot Me AndAlso Not TypeOf sender Is TEditor Then
            Me.isReloading = True
            Me.UpdateNodePositions()
            Me.ReloadSelectionGroupList()
            Me.isReloading = False
        End If
    End Sub
    Private Sub Event_AfterSelectionGroupListChanged(ByVal sender As Object)
        ' Notifications raised by this form are skipped, because each of its actions refreshes the
        ' tree right after raising.
        If sender IsNot Me Then
            Me.isReloading = True
            Me.UpdateNodePositions()
            Me.ReloadSelectionGroupList()
            Me.isReloading = False
        End If
    End Sub

    Private Sub Event_AfterSelectionChange(ByVal sender As Object)
        ' The group button is enabled only while at least one object is selected in the project.
        Me.btnGroupSelected.Enabled = CType(Core.Session.Project, TBaseProject).SelectionManager.SelectedObjects.Count > 0

        ' A selection change from elsewhere no longer matches the highlighted groups, so the tree
        ' selection is cleared; isReloading keeps the clearing from feeding back into
        ' SelectionChanged, and any exception from Clear is swallowed.
        If Not ignoreSelectionChangeEvents Then
            Me.isReloading = True
            Try
                Me.TreeList.Selection.Clear()
            Catch
            End Try
            Me.isReloading = False
        End If

    End Sub

    Private Sub btnNewFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewFolder.Click

        Dim folderName As String = ShowInputBox(strNewName, strNewName, "New Folder", False)

        ' An empty name ends the action with no change.
        If folderName <> String.Empty Then

            Dim newFolder As TGroupFolder = New TGroupFolder
            newFolder.Name = folderName


            ' A focused folder receives the new folder as a child; a focused group gets it as a
            ' sibling with the same parent; with no focused node it goes to the top level.
            If Not Me.TreeList.FocusedNode Is Nothing Then
                Dim tmpObj As Object = Me.TreeList.GetDataRecordByNode(Me.TreeList.FocusedNode)
                If TypeOf tmpObj Is TGroupFolder Then
                    newFolder.Parent = CType(tmpObj, TBaseGroup)
                    newFolder.ParentFolderGUID = CType(tmpObj, TGroupFolder).GUID
                ElseIf TypeOf tmpObj Is TSelectionGroup Then
                    Dim sg As TSelectionGroup = CType(tmpObj, TSelectionGroup)
                    newFolder.Parent = sg.Parent
                    newFolder.ParentFolderGUID = sg.ParentFolderGUID
                End If
            End If

            CType(Core.Session.Project, TBaseProject).SelectionGroups.Add(newFolder)

            TEvent.Raise_AfterSelectionGroupListChanged(Me)

            Me.UpdateNodePositions()
            Me.ReloadSelectionGroupList()
        End If

    End Sub

    ''' <summary>
    ''' The exact-type check gives image 0 only to TGroupFolder itself; every other record,
    ''' including subclasses of it, gets image 1.
    ''' </summary>
    Private Sub TreeList_GetSelectImage(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.GetSelectImageEventArgs) Handles TreeList.GetSelectImage

        Dim nodeObj As Object = Me.TreeList.GetDataRecordByNode(e.Node)
        If nodeObj IsNot Nothing Then
            If nodeObj.GetType Is GetType(TGroupFolder) Then
                e.NodeImageIndex = 0
            Else
                e.NodeImageIndex = 1
            End If
        End If
    End Sub

    Private Sub ts_vm_preselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupSelected.Click
        Dim actFixtures As New List(Of Objects.TFixture)
        actFixtures.AddRange(CType(Core.Session.Project, TBaseProject).SelectionManager.PreSelectedFixtures.Values.ToArray)

        ' With no preselected fixtures the user is told so and nothing is created.
        If Not actFixtures.Count > 0 Then
            ShowMsgBox(strNoFixturesSelected, MsgBoxStyle.Exclamation, Nothing)
            Exit Sub
        Else
            Dim newGroup As TSelectionGroup = TSelectionGroup.CreateGroupFromFixtures(actFixtures)
            ' CreateGroupFromFixtures may return Nothing, in which case the action ends silently.
            If Not newGroup Is Nothing Then
                Dim folderName As String = ShowInputBox(strNewName, strNewName, "New Group", False)
                If folderName <> String.Empty Then
                    newGroup.Name = folderName
                    ' The group is added to the list before the undo step records it as an added
                    ' object.
                    CType(Core.Session.Project, TBaseProject).SelectionGroups.Add(newGroup)

                    UndoManager.BeginAction("Add SelectionGroup")
                    UndoManager.AddObject(CType(Core.Session.Project, TBaseProject).SelectionGroups, newGroup)
                    UndoManager.EndAction()

                    TEvent.Raise_AfterSelectionGroupListChanged(Me)

                    ' The project hierarchy is rebuilt before node positions and the tree are
                    ' refreshed.
                    Core.Session.Project.SelectionGroup_CreateHirachie()
                    Me.UpdateNodePositions()
                    Me.ReloadSelectionGroupList()
                End If
            End If
        End If
    End Sub

    Private Sub TreeList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeList.MouseDown
        _bOnMouse = True
    End Sub
    Private Sub TreeList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeList.MouseUp
        _bOnMouse = False
        ' A right click on a node opens the menu matching its record type and stores the record in
        ' the menu's Tag for the Edit and Duplicate handlers; clicks on empty space show no menu.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hinfo As TreeListHitInfo = Me.TreeList.CalcHitInfo(e.Location)
            If hinfo.Node IsNot Nothing Then
                Dim nodeObj As Object = Me.TreeList.GetDataRecordByNode(hinfo.Node)
                If TypeOf nodeObj Is TSelectionGroup Then
                    Me.cmOnGroup.Tag = nodeObj
                    Me.cmOnGroup.Show(Control.MousePosition)
                ElseIf TypeOf nodeObj Is TGroupFolder Then
                    Me.cmOnFolder.Tag = nodeObj
                    Me.cmOnFolder.Show(Control.MousePosition)
                End If
            End If
        End If
    End Sub

    Private Sub TreeList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeList.SelectionChanged
        If Me._bOnMouse Then
            SelectionChanged()
        End If
        Me._bOnMouse = False
    End Sub
    Private Sub SelectionChanged()

        If Not Me.isReloading Then
            ' Set so the AfterSelectionChange raised below does not clear the tree selection it
            ' came from.
            Me.ignoreSelectionChangeEvents = True


            Dim onlyFolder As Boolean = False
            ' A single selected folder keeps the current fixture selection; any other selection
            ' replaces it. Example: selecting group A plus a folder deselects all fixtures, then
            ' selects A's fixtures.
            If TreeList.Selection.Count = 1 AndAlso TypeOf TreeList.GetDataRecordByNode(TreeList.Selection.Item(0)) Is TGroupFolder Then onlyFolder = True

            If Not onlyFolder Then Core.GUIActionControl.DeselectAllFixtures()

            For Each nodeObj As TreeListNode In TreeList.Selection

                Dim groupObj As Object = TreeList.GetDataRecordByNode(nodeObj)

                If TypeOf groupObj Is TSelectionGroup Then
                    Core.GUIActionControl.SelectFixturesFromGroup(CType(groupObj, TSelectionGroup), False)
                End If
            Next

            TEvent.Raise_AfterSelectionChange(Me)
            TEvent.Raise_RefreshProgrammerPage(Me)

            Me.ignoreSelectionChangeEvents = False
        End If

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The confirmation is shown even when nothing is selected; only a Yes with a non-empty
        ' selection deletes.
        If ShowMessage(strRemoveSelectedGroups, strDelete, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            If Me.TreeList.Selection.Count > 0 Then
                Dim removeGroups As New List(Of Object)

                ' Reorg runs on every group before RemoveFolderItem walks the Parent links.
                Me.ReorgItems()
                Dim removeNodes As New List(Of TreeListNode)
                ' Nodes are collected first and removed in a second loop, so Selection is not
                ' altered while it is being iterated.
                For Each nodeItem As TreeListNode In Me.TreeList.Selection
                    removeNodes.Add(nodeItem)

                    Dim nodeObj As Object = Me.TreeList.GetDataRecordByNode(nodeItem)
                    If TypeOf nodeObj Is TGroupFolder Then
                        ' A folder expands to itself plus everything nested in it, so one record
                        ' can appear twice when a folder and its child are both selected; the
                        ' Contains check below skips repeats.
                        removeGroups.AddRange(RemoveFolderItem(CType(nodeObj, TGroupFolder)))
                    Else
                        removeGroups.Add(nodeObj)
                    End If
                Next

                For Each nodeItem As TreeListNode In removeNodes
                    TreeList.Nodes.Remove(nodeItem)
                Next

                ' The undo step records the whole list of removed records before they leave the
                ' project list.
                UndoManager.SingleActionDeleteObjectList("Delete Slection Group", CType(Core.Session.Project, TBaseProject).SelectionGroups, removeGroups.ToArray)

                For Each objItem As Object In removeGroups
                    If CType(Core.Session.Project, TBaseProject).SelectionGroups.Contains(CType(objItem, TBaseGroup)) Then
                        CType(Core.Session.Project, TBaseProject).SelectionGroups.Remove(CType(objItem, TBaseGroup))
                    End If
                Next



                ' The tree is not rebound here, because its nodes were already removed directly;
                ' only positions are updated.
                TEvent.Raise_AfterSelectionGroupListChanged(Me)
                Me.UpdateNodePositions()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns the folder first, then each direct child group, and each subfolder's own result in
    ''' place, matching parents by reference. Example: folder F holding group G and subfolder S with
    ''' group H, listed in that order, yields F, G, S, H.
    ''' </summary>
    Private Function RemoveFolderItem(ByVal groupFolder As TGroupFolder) As List(Of Object)
        Dim result As New List(Of Object)

        result.Add(groupFolder)

        For Each item As TBaseGroup In CType(Core.Session.Project, TBaseProject).SelectionGroups
            If TypeOf item Is TSelectionGroup Then
                If CType(item, TSelectionGroup).Parent Is groupFolder Then
                    result.Add(item)
                End If
            ElseIf TypeOf item Is TGroupFolder And item.Parent Is groupFolder Then
                result.AddRange(RemoveFolderItem(CType(item, TGroupFolder)))
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Calls Reorg on every group in the project list, in list order.
    ''' </summary>
    Private Sub ReorgItems()
        For Each item As TBaseGroup In CType(Core.Session.Project, TBaseProject).SelectionGroups
            item.Reorg(CType(Core.Session.Project, TBaseProject))
        Next
    End Sub

    Private Sub TreeList_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeList.DragEnter


    End Sub

    Private Sub TreeList_DragObjectOver(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.DragObjectOverEventArgs) Handles TreeList.DragObjectOver

    End Sub

    Private Sub TreeList_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeList.DragOver
        ' A drop is allowed only when the data offers the format named after a TNullObject array;
        ' the allowed effect is then accepted unchanged.
        If e.Data.GetFormats.Contains("V3D.Objects.TNullObject[]") Then
            e.Effect = e.AllowedEffect
        End If
    End Sub

    ''' <summary>
    ''' A selection group or a folder dropped onto a selection group is cancelled, so groups never
    ''' get children; drops onto folders or empty space go ahead.
    ''' </summary>
    Private Sub TreeList_BeforeDropNode(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.BeforeDropNodeEventArgs) Handles TreeList.BeforeDropNode

        Dim sourceObj As Object = Me.TreeList.GetDataRecordByNode(e.SourceNode)
        Dim destObj As Object = Me.TreeList.GetDataRecordByNode(e.DestinationNode)
        If TypeOf sourceObj Is TSelectionGroup Then
            If TypeOf destObj Is TSelectionGroup Then
                e.Cancel = True
            End If
        End If

        If TypeOf sourceObj Is TGroupFolder Then
            If TypeOf destObj Is TSelectionGroup Then
                e.Cancel = True
            End If
        End If

    End Sub
    Private Sub TreeList_DragObjectDrop(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.DragObjectDropEventArgs) Handles TreeList.DragObjectDrop

    End Sub
    Private Sub TreeList_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeList.DragDrop

        If e.Data.GetDataPresent(GetType(Objects.TNullObject())) Then
            Dim fx As Objects.TNullObject() = CType(e.Data.GetData(GetType(Objects.TNullObject())), Objects.TNullObject())
            ' Drop coordinates arrive in screen space and must be converted before the hit test.
            Dim pt As Point = TreeList.PointToClient(New Point(e.X, e.Y))

            Dim targetNode As TreeListNode = Me.TreeList.GetNodeAt(pt)
            Dim nodeObj As Object = Me.TreeList.GetDataRecordByNode(targetNode)

            Dim tGroup As TSelectionGroup
            Dim newFixtures As New List(Of Objects.TFixture)

            ' Only fixtures are kept from the dropped objects; if none remain, nothing happens.
            For Each noObj As Objects.TNullObject In fx
                If TypeOf noObj Is Objects.TFixture Then
                    newFixtures.Add(CType(noObj, Objects.TFixture))
                End If
            Next

            If newFixtures.Count > 0 Then

                tGroup = TSelectionGroup.CreateGroupFromFixtures(newFixtures)

                If Not tGroup Is Nothing Then

                    Dim folderName As String = ShowInputBox(strNewName, "", "New Selection Group", False)
                    If folderName <> String.Empty Then
                        tGroup.Name = folderName

                        ' Dropped on a folder, the group goes inside it; otherwise its parent
                        ' stays as CreateGroupFromFixtures set it.
                        If TypeOf nodeObj Is TGroupFolder Then
                            Dim folder As TGroupFolder = CType(nodeObj, TGroupFolder)
                            tGroup.Parent = folder
                            tGroup.ParentFolderGUID = folder.GUID
                        End If

                        CType(Core.Session.Project, TBaseProject).SelectionGroups.Add(tGroup)

                        UndoManager.BeginAction("Create Selectiongroup")
                        UndoManager.AddObject(CType(Core.Session.Project, TBaseProject).SelectionGroups, tGroup)
                        UndoManager.EndAction()

                        TEvent.Raise_AfterSelectionGroupListChanged(Me)

                        Me.ReorgItems()
                        Me.UpdateNodePositions()
                        Me.ReloadSelectionGroupList()

                        ' After the rebuild the new group's node is found by reference, selected,
                        ' and its parent expanded so it is visible.
                        Dim allNodes As List(Of TreeListNode) = Me.TreeList.GetNodeList
                        Me.TreeList.ClearSelection()
                        For Each nodeItem As TreeListNode In allNodes
                            If Me.TreeList.GetDataRecordByNode(nodeItem) Is tGroup Then
                                Me.TreeList.SelectNode(nodeItem)
                                If nodeItem.ParentNode IsNot Nothing Then
                                    nodeItem.ParentNode.Expand()
                                End If
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Callers run this before ReloadSelectionGroupList; the tree's order bookkeeping is handled by
    ''' GUIActionControl.
    ''' </summary>
    Private Sub UpdateNodePositions()
        Core.GUIActionControl.UpdateTreeListNodePositions(Me.TreeList)
    End Sub

    Private Sub ReloadSelectionGroupList()

        Me.ignoreSelectionChangeEvents = True
        Me.isReloading = True

        ' Hidden groups are left out and the rest are sorted by Order, copied into a fresh list
        ' for binding.
        Dim groups As IEnumerable(Of TBaseGroup) = From itm As TBaseGroup In CType(Core.Session.Project, TBaseProject).SelectionGroups Where itm.Hiden = False Order By itm.Order

        Dim newList As New List(Of TBaseGroup)
        newList.AddRange(groups)

        ' Clearing DataSource before assigning the new list forces a full rebind.
        Me.TreeList.DataSource = Nothing
        Me.TreeList.DataSource = newList
        Me.TreeList.RefreshDataSource()

        ' Both flags end False whatever they were on entry, which also resets flags set by the
        ' caller.
        Me.ignoreSelectionChangeEvents = False
        Me.isReloading = False
    End Sub

    ''' <summary>
    ''' Copies the node's new tree parent into the model: at root level Parent is cleared and
    ''' ParentFolderGUID set to Guid.Empty; otherwise the parent node's record becomes Parent.
    ''' Positions are updated, but the tree is not rebound.
    ''' </summary>
    Private Sub TreeList_AfterDragNode(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.AfterDragNodeEventArgs) Handles TreeList.AfterDragNode
        If e.Node IsNot Nothing Then
            Dim newNodeObj As Object = Me.TreeList.GetDataRecordByNode(e.Node)
            Dim newNodeParent As TreeListNode = e.Node.ParentNode
            Dim newNodeParentObj As Object = Nothing
            If newNodeParent IsNot Nothing Then
                newNodeParentObj = TreeList.GetDataRecordByNode(newNodeParent)
            End If

            Dim itm As TBaseGroup = CType(newNodeObj, TBaseGroup)
            If newNodeParentObj Is Nothing And itm IsNot Nothing Then
                itm.Parent = Nothing
                itm.ParentFolderGUID = Guid.Empty
            ElseIf newNodeParentObj IsNot Nothing And itm IsNot Nothing Then
                Dim folder As TBaseGroup = CType(newNodeParentObj, TBaseGroup)
                itm.Parent = folder
                itm.ParentFolderGUID = folder.GUID
            End If

            Me.UpdateNodePositions()

        End If
    End Sub
#End Region

#Region "contextmenu"
    ''' <summary>
    ''' Both delete items delete the whole tree selection, not just the right-clicked record in Tag.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem1.Click
        Me.btnDelete_Click(Nothing, Nothing)
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Me.btnDelete_Click(Nothing, Nothing)
    End Sub

    Private Sub CreateFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateFolderToolStripMenuItem.Click
        Me.btnNewFolder_Click(Nothing, Nothing)
    End Sub

    Private Sub GroupSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupSelectedToolStripMenuItem.Click
        Me.ts_vm_preselectAll_Click(Nothing, Nothing)
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        ' Uses the group stored in Tag by the right-click handler.
        Dim selGroup As TSelectionGroup = CType(Me.cmOnGroup.Tag, TSelectionGroup)

        If selGroup IsNot Nothing Then
            Core.GUIActionControl.EditSelectionGroup(selGroup)
        End If
    End Sub

    Private Sub DuplicateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicateToolStripMenuItem.Click
        ' The clone is renamed with a suffix, for example "Front" becomes "Front (clone)", then
        ' added and recorded for undo in the same order as group creation.
        Dim clonedGroup As TSelectionGroup = CType(CType(Me.cmOnGroup.Tag, TSelectionGroup).Clone(True), TSelectionGroup)
        With clonedGroup
            .Name = .Name & " (clone)"
        End With
        CType(Core.Session.Project, TBaseProject).SelectionGroups.Add(clonedGroup)

        UndoManager.BeginAction("Duplicate SelectionGroup")
        UndoManager.AddObject(CType(Core.Session.Project, TBaseProject).SelectionGroups, clonedGroup)
        UndoManager.EndAction()

        TEvent.Raise_AfterSelectionGroupListChanged(Me)

        Core.Session.Project.SelectionGroup_CreateHirachie()
        Me.UpdateNodePositions()
        Me.ReloadSelectionGroupList()

    End Sub
#End Region
End Class

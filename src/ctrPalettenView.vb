' A user control that shows a tree of choreographers and palette button folders, plus a button
' matrix, and offers context menus for both. The constructor subscribes to the project's
' programmer tools and to project loading. Those events rebuild the tree through ReloadTree, or
' the buttons through ReloadButtons and RefreshButtonSelection. Menu handlers read the current
' selection from the grid or from the context menu's Tag, then act through dialogs,
' programmerTools or the matrix item list.
Imports DControls
Imports V3D

Partial Public Class ctrPalettenView

    ''' <summary>
    ''' Its AllowStoreParameterType is passed along when a palette is edited from the button context
    ''' menu.
    ''' </summary>
    Private currentPaletteButtonFolder As TPaletteButtonFolder
    ''' <summary>
    ''' Holds the marker image at index 0 and becomes the tree's StateImageList, so a node with
    ''' state index 0 shows the marker.
    ''' </summary>
    Private stateImageList As ImageList
    Private _Marker16 As Image = My.Resources.Marker16
    ''' <summary>
    ''' Taken from the session project once in the constructor; every event subscription and palette
    ''' edit goes through this instance.
    ''' </summary>
    Private programmerTools As TProgrammerTools

    ''' <summary>
    ''' English default texts for the rename prompt and the delete confirmations; the attribute
    ''' marks them for localization.
    ''' </summary>
    <LocalizedField>
    Private Const txtInsertNewName As String = "Insert new Name"
    <LocalizedField>
    Private Const txtDeletePaletteQuestion As String = "Delete Palette and all entrys?"
    <LocalizedField>
    Private Const txtDeleteButtonQuestion As String = "Delete Button?"

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        V3D.Translator.TranslateControl(Me)
        programmerTools = Core.Session.Project.ProgrammerTools
        AddHandler programmerTools.PaletteButtonFoldersChanged, AddressOf PaletteButtonFoldersChanged
        AddHandler programmerTools.PaletteButtonFolderAdded, AddressOf PaletteButtonFolderAdded
        AddHandler programmerTools.PaletteButtonFolderMoved, AddressOf PaletteButtonFolderMoved
        AddHandler programmerTools.PaletteButtonAdded, AddressOf PaletteButtonAdded
        AddHandler programmerTools.PaletteButtonRemoved, AddressOf PaletteButtonRemoved
        ' Reloads only when a current choreographer exists, because ReloadTree reads its
        ' IsPublicUser and would throw on Nothing.
        AddHandler TEvent.AfterLoadProject, Sub(p) If Core.Session.Project.CurrentChoreographer IsNot Nothing Then ReloadTree()
        stateImageList = New ImageList
        stateImageList.ImageSize = New Size(16, 16)
        stateImageList.ColorDepth = ColorDepth.Depth32Bit
        stateImageList.Images.Add(My.Resources.Marker16)
        HiraGrid1.TreeList.StateImageList = stateImageList
        ' Drag-and-drop onto the tree is switched off.
        HiraGrid1.TreeList.AllowDrop = False
    End Sub

#Region "events"

    Private Sub PaletteButtonFoldersChanged(sender As Object)
        ReloadTree()
    End Sub

    ''' <summary>
    ''' Expands every node after the rebuild so the newly added folder is visible.
    ''' </summary>
    Private Sub PaletteButtonFolderAdded(sender As Object)
        ReloadTree()
        HiraGrid1.TreeList.ExpandAll()
    End Sub

    ''' <summary>
    ''' The index argument is not used; the whole tree is rebuilt and the matrix repainted.
    ''' </summary>
    Private Sub PaletteButtonFolderMoved(sender As Object, index As Integer)
        ReloadTree()
        HiraGrid1.ButtonMatrix1.Invalidate()
    End Sub

    Private Sub PaletteButtonAdded(sender As Object)
        ReloadButtons()
        RefreshButtonSelection()
        HiraGrid1.ButtonMatrix1.Invalidate()
    End Sub

    Private Sub PaletteButtonRemoved(sender As Object)
        ReloadButtons()
        RefreshButtonSelection()
        HiraGrid1.ButtonMatrix1.Invalidate()
    End Sub

    Private Sub HiraGrid1_FolderChanged(sender As Object, repositoryObject As TBaseRepositoryObject) Handles HiraGrid1.FolderChanged
    End Sub

    Private Function GetPaletteButtonsForGroup(tpaletteButtonFolder_ As TPaletteButtonFolder)

    End Function

    ''' <summary>
    ''' The config, rename and delete items are enabled only when the grid has a selected item;
    ''' Control.MousePosition is in screen coordinates, which is what Show expects here.
    ''' </summary>
    Private Sub HiraGrid1_OnTreeListMouseUp(sender As Object, e As MouseEventArgs) Handles HiraGrid1.OnTreeListMouseUp
        Dim obj = HiraGrid1.GetSelectedItem

        Dim enabled As Boolean = True
        If obj Is Nothing Then
            enabled = False
        End If

        Me.ConfigFolderToolStripMenuItem.Enabled = enabled
        Me.RenameFolderToolStripMenuItem.Enabled = enabled
        Me.DeleteFolderToolStripMenuItem.Enabled = enabled

        If e.Button = MouseButtons.Right Then
            Me.cmOnTree.Show(Control.MousePosition)
        End If

    End Sub

#End Region

#Region "CmOnTree"
    Private Sub AddNewFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddNewFolderToolStripMenuItem.Click
    End Sub

    Private Sub ConfigFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfigFolderToolStripMenuItem.Click
        Dim selectedGroup As TBaseRepositoryObject = HiraGrid1.GetSelectedItem()
        Dim formConfigPaletteType As New frmConfigPaletteType
        ' The dialog is owned by the main form and receives the selected item; it is disposed
        ' explicitly because a form shown modally is not disposed when it closes.
        formConfigPaletteType.ShowDialog(Core.MainForm, selectedGroup)
        formConfigPaletteType.Dispose()
    End Sub

    Private Sub RenameFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RenameFolderToolStripMenuItem.Click
        Dim selectedGroup As TBaseRepositoryObject = HiraGrid1.GetSelectedItem()
        If TypeOf selectedGroup Is TPaletteButtonFolder Then
            Dim paletteFolder As TPaletteButtonFolder = selectedGroup
            ' The box is prefilled with the current name; cancelling or clearing it returns an
            ' empty string, which leaves the name unchanged and also skips the reload below.
            Dim neueBezeichnung As String = InputBox(txtInsertNewName, "", paletteFolder.Name, False)
            If neueBezeichnung = String.Empty Then Exit Sub
            paletteFolder.Name = neueBezeichnung
        End If
        ReloadTree()
    End Sub

    Private Sub DeleteFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteFolderToolStripMenuItem.Click
        Dim selectedGroup As TBaseRepositoryObject = HiraGrid1.GetSelectedItem()
        If TypeOf selectedGroup Is TPaletteButtonFolder Then
            ' Only a Yes answer continues; any other answer leaves without reloading.
            If MsgBox(txtDeletePaletteQuestion, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Nothing) <> DialogResult.Yes Then Exit Sub
            Rentelin.Shared.UndoRedo.UndoManager.BeginAction("Delete Palette")
            Rentelin.Shared.UndoRedo.UndoManager.EndAction()
        End If
        ReloadTree()
    End Sub
#End Region

#Region "CmOnButton"

    Private Sub EditPaletteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditPaletteToolStripMenuItem.Click
        ' The button menu's Tag is expected to hold the clicked ButtonGroupItem, whose own Tag
        ' holds the palette button; reading Palette from an Object relies on late binding.
        Dim groupItem As ButtonGroupItem = cmOnButton.Tag
        Dim paletteButton As Object = groupItem.Tag
        Dim palette As TPalette = paletteButton.Palette

        programmerTools.EditPalette(palette, currentPaletteButtonFolder.AllowStoreParameterType)
    End Sub

    Private Sub DeletePaletteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeletePaletteToolStripMenuItem.Click
        If MsgBox(txtDeleteButtonQuestion, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Nothing) = DialogResult.Yes Then
            Dim groupItem As ButtonGroupItem = cmOnButton.Tag
            Dim ParamValuesOverwriteActiveGroup As TBaseRepositoryObject = groupItem.Tag
            ' Removes only the item shown in the matrix, then repaints it.
            HiraGrid1.ButtonMatrix1.Items.Remove(groupItem)
            HiraGrid1.ButtonMatrix1.Invalidate()
        End If

    End Sub

#End Region

    Private Sub ReloadButtons()
    End Sub

    Private Sub RefreshButtonSelection()
    End Sub

    ''' <summary>
    ''' A public user gets every choreographer of the project as a root; any other user gets only
    ''' the current one. For example, with three choreographers a public user sees three roots and
    ''' another user sees one. Each root gets image index 0. Setting DataSource to Nothing first
    ''' makes the tree drop its old binding before the new list is attached.
    ''' </summary>
    Private Sub ReloadTree()

        Dim allPaletteButtonFolders As New List(Of TBaseRepositoryObject)
        Dim allChoreographers As New List(Of TChoreographer)
        If Core.Session.Project.CurrentChoreographer.IsPublicUser Then
            For Each choreographer As TChoreographer In Core.Session.Project.AllChoreographer
                allChoreographers.Add(choreographer)
            Next
        Else
            allChoreographers.Add(Core.Session.Project.CurrentChoreographer)
        End If

        allPaletteButtonFolders.Clear()
        For Each choreographer As TChoreographer In allChoreographers
            choreographer.ImageIndex = 0
            allPaletteButtonFolders.Add(choreographer)
        Next

        RecursiveSort(allPaletteButtonFolders)

        HiraGrid1.TreeList.DataSource = Nothing
        HiraGrid1.TreeList.DataSource = allPaletteButtonFolders

    End Sub

    Private Sub RecursiveSort(list As List(Of TBaseRepositoryObject))

    End Sub

    Private Function ExistPaletteInProgrammer(palette As TPalette) As Boolean
        ' Checks the palette against the post-selected fixtures, passed as a list of the
        ' dictionary's values.
        If programmerTools.ExistPaletteInProgrammer(palette, Core.Session.Project.SelectionManager.PostSelectedFixtures().Values.ToList()) Then Return True
        Return False
    End Function

    Private Sub RefreshGUI()
        ' Repaints the tree without rebuilding its data source.
        Me.HiraGrid1.TreeList.Refresh()
        Dim parentContent As WeifenLuo.WinFormsUI.Docking.DockContent = CType(Me.ParentForm, WeifenLuo.WinFormsUI.Docking.DockContent)
    End Sub

End Class

' Carries out the main window's actions against the open session: selection edits, team user
' lookup and login, modal tool dialogs, the colour palette grid, deleting show objects, and the
' project lifecycle. Nearly every member reads Core.Session.Project or Core.MainForm, so a session
' and main form must already exist when they run. New and opened projects both go through
' OpenRecentProject, which opens the session and enables or disables the menus. NewProject and
' OpenProjectFromDialog set Flag_SavedOnPreSaveFolder, and SaveProject later reads it to decide
' whether the first save must ask for a real project folder. LoadColorGrid and StoreColorGrid read
' and write the same UserColors.xml layout.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Xml
Imports DevExpress.XtraTreeList.Nodes
Imports Globals
Imports Rentelin.Shared
Imports Rentelin.Shared.UndoRedo
Imports V3D

Public Class TGUIActionControl : Implements IDisposable

    Private disposedValue As Boolean ' Dient zur Erkennung von redundanten Aufrufen.

    ''' <summary>
    ''' Passes the post-selected fixtures through FixtureTools.GeFixturesWithPatchedChilds and shows
    ''' the channel patch dialog for the result, modal over ParentForm.
    ''' </summary>
    Sub ShowChannelSettings(ParentForm As Form)
        Dim listOfFixtures = V3D.FixtureTools.GeFixturesWithPatchedChilds(Core.Session.Project.SelectionManager.PostSelectedFixtures.Values.ToList)
        Dim dlg As New frmChannelPatch
        dlg.ShowDialog(ParentForm, listOfFixtures)
    End Sub

    Sub ShowMultiPatchManager(ParentForm As Form)
        Dim dlg As New frmManagedMultiPatch
        dlg.ShowDialog(ParentForm)
    End Sub

    Public Sub DeselectAllFixtures()
        Core.Session.Project.SelectionManager.Selection_Clear(Me, False)
    End Sub
    Public Sub SelectFixturesFromGroup(SelectionGroup As TSelectionGroup, Optional Raise_Event As Boolean = True)
        ' A missing group is ignored, so the selection manager never receives Nothing.
        If SelectionGroup Is Nothing Then Exit Sub
        Core.Session.Project.SelectionManager.Selection_Add(Me, SelectionGroup, Raise_Event)
    End Sub

    Public Sub SelectFixture(lstFixture As List(Of V3D.Objects.TFixture), selected As Boolean)

        ' Adding always raises the selection event. Removing goes through a call that takes no
        ' sender.
        If selected = True Then
            Core.Session.Project.SelectionManager.Selection_Add(Me, lstFixture, True)
        Else
            Core.Session.Project.SelectionManager.Selection_Remove(lstFixture)
        End If

    End Sub

    ''' <summary>
    ''' Does a linear search by GUID. An unknown GUID falls back to the public user, so the result
    ''' is Nothing only when no public user exists either.
    ''' </summary>
    Public Function GetChoreographer(GUID As Guid) As TChoreographer
        For Each J In Core.Session.Project.AllChoreographer
            If J.GUID = GUID Then Return J
        Next
        Return GetPublicUser()
    End Function
    ''' <summary>
    ''' Returns the first choreographer flagged IsPublicUser. If there is none, it shows an error
    ''' box and returns Nothing, so callers must handle Nothing.
    ''' </summary>
    Public Function GetPublicUser() As TChoreographer
        For Each User In Core.Session.Project.AllChoreographer
            If User.IsPublicUser Then Return User
        Next
        MsgBox("<TGUIDActionControl.GetPublicUser>   FEHLER HIER FEHLT DER PUBLIC USER")
        Return Nothing
    End Function
    Public Sub ShowTeamLoginDialog()
        Dim dlg As New frmTeamLogin
        ' AfterUserChange is raised only on OK. Cancelling the login leaves the current user as it
        ' was and raises nothing.
        If dlg.ShowDialog(Core.MainForm) = DialogResult.OK Then
            TEvent.Raise_AfterUserChange(Me)
        End If
    End Sub
    Public Sub ShowTeamManagerDialog()
        Dim dlg As New frmTeamManager
        dlg.ShowDialog(Core.MainForm)
    End Sub

    Public Sub TeamLogout()
        ' Switches to the first public user and stops there. If no public user exists, the loop
        ' ends with no change, no message and no event.
        For Each Choreographer In Core.Session.Project.AllChoreographer
            If Choreographer.IsPublicUser Then
                Core.Session.Project.CurrentChoreographer = Choreographer
                MsgBox("Welcome Public User", MsgBoxStyle.Information)
                TEvent.Raise_AfterUserChange(Me)
                Exit Sub
            End If
        Next
    End Sub

    Public Function ShowTimecodeInputBox(owner As Form, DefaultTime As Globals.TTimeCode) As Globals.TTimeCode
        Dim dlg As New dlgInputTimeCode
        ' The dialog's own ShowDialog overload returns the time code, so its value is passed
        ' straight back to the caller.
        Return dlg.ShowDialog(owner, DefaultTime)
    End Function

    Public Sub EditSceneFadePath(Scene As TScene)
        Dim dlg As New frmTool_SceneDelayEditor
        dlg.ShowDialog(Core.MainForm, Scene)
    End Sub

    Public Sub LoadColorGrid(ColorGridTable As DControls.ColorGridTable)
        ' Uses the same file name as StoreColorGrid, so the two methods share one settings file.
        Dim f As New FileInfo(Path.Combine(Folders.Path_ApplicationSettings.FullName, "UserColors.xml"))

        ' On first use there is no saved file yet. Only row 0 is then filled with defaults, and
        ' the grid size is left unchanged.
        If Not f.Exists Then
            LoadDefaultGrid(ColorGridTable)
            Exit Sub
        End If

        Dim MyData As New XmlDocument
        Try
            MyData.Load(f.FullName)

            Dim node = XMLIO.GetNode(MyData, "ShowTimeColorGrid")
            ' Exit Sub inside the Try still runs the Finally block, so the grid is invalidated
            ' even when the root or Cells element is missing.
            If node Is Nothing Then Exit Sub

            ' The 0 defaults remain only if XMLIO.GetAttribute does not assign them. The size is
            ' applied before any cell is written, so the stored coordinates go into a grid of the
            ' stored size.
            Dim NumX As Integer = 0
            Dim NumY As Integer = 0
            XMLIO.GetAttribute(node, "NumX", NumX)
            XMLIO.GetAttribute(node, "NumY", NumY)
            ColorGridTable.NumCellsX = NumX
            ColorGridTable.NumCellsY = NumY

            Dim CellsNode = XMLIO.GetNode(node, "Cells")
            If CellsNode Is Nothing Then Exit Sub

            ' Each child of Cells is read as one cell, with x and y defaulting to 0 and the colour
            ' to Black. For example, x="3" y="1" with red writes red at column 3, row 1.
            For Each CellNode As XmlNode In CellsNode
                Dim x As Integer = 0
                Dim y As Integer = 0
                Dim c As Color = Color.Black
                XMLIO.GetAttribute(CellNode, "x", x)
                XMLIO.GetAttribute(CellNode, "y", y)
                XMLIO.GetAttribute(CellNode, "Color", c)
                ' Color.Black is a named colour, not Color.Empty, so a cell is skipped only when
                ' the parsed attribute yields an empty Color.
                If Not c.IsEmpty Then
                    ColorGridTable.WriteColor(x, y, c)
                End If
            Next

        Catch ex As Exception
            ' A load or parse failure is only reported. Any cells written before the error stay in
            ' the grid.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            MyData = Nothing
            ' Repaints the control whatever state the load reached.
            ColorGridTable.Invalidate()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the grid row by row, y outer and x inner, as one Cell element per cell. A 10 x 2 grid
    ''' gives 20 cells in the order (0,0)…(9,0), (0,1)…(9,1). Empty cells are stored as Black, so a
    ''' reload assigns every cell.
    ''' </summary>
    Public Sub StoreColorGrid(ColorGridTable As DControls.ColorGridTable)
        Dim Data As New XmlDocument
        Try
            Dim node = XMLIO.CreateFirstNode(Data, "ShowTimeColorGrid")
            XMLIO.AddAttribute(node, "NumX", ColorGridTable.NumCellsX, Nothing)
            XMLIO.AddAttribute(node, "NumY", ColorGridTable.NumCellsY, Nothing)

            Dim CellsNode = XMLIO.AddNode(node, "Cells")

            For y As Integer = 0 To ColorGridTable.NumCellsY - 1
                For x As Integer = 0 To ColorGridTable.NumCellsX - 1
                    Dim CellNode = XMLIO.AddNode(CellsNode, "Cell")
                    Dim c = ColorGridTable.GetColorFromCell(x, y)
                    If c.IsEmpty Then c = Color.Black
                    XMLIO.AddAttribute(CellNode, "x", x, Nothing)
                    XMLIO.AddAttribute(CellNode, "y", y, Nothing)
                    XMLIO.AddAttribute(CellNode, "Color", c, Nothing)
                Next
            Next

            ' The root is appended to the document after all cells have been added under it and
            ' before saving.
            Data.AppendChild(node)

            Dim f As New FileInfo(Path.Combine(Folders.Path_ApplicationSettings.FullName, "UserColors.xml"))
            Data.Save(f.FullName)

        Catch ex As Exception
            ' A save failure, such as an unwritable settings folder, is shown in a message box and
            ' not rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Data = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills columns 0 to 9 of row 0 with ten fixed colours. Other cells and the grid size are
    ''' untouched.
    ''' </summary>
    Private Sub LoadDefaultGrid(ColorGridTable As DControls.ColorGridTable)
        ColorGridTable.WriteColor(0, 0, Color.White)
        ColorGridTable.WriteColor(1, 0, Color.Red)
        ColorGridTable.WriteColor(2, 0, Color.Yellow)
        ColorGridTable.WriteColor(3, 0, Color.Green)
        ColorGridTable.WriteColor(4, 0, Color.Blue)
        ColorGridTable.WriteColor(5, 0, Color.Cyan)
        ColorGridTable.WriteColor(6, 0, Color.Purple)
        ColorGridTable.WriteColor(7, 0, Color.Violet)
        ColorGridTable.WriteColor(8, 0, Color.Magenta)
        ColorGridTable.WriteColor(9, 0, Color.Orange)
        ColorGridTable.Invalidate()
    End Sub


    Public Sub DeleteShowTimeObject(vData As TBaseShowTime)
        ' The control thread is paused for the whole deletion. The Finally block resumes it even
        ' if a step throws.
        ThreadSync.PauseThread_Control_Only()
        Try
            ' An object that is not in the project list leaves everything unchanged apart from the
            ' pause and resume.
            If Core.Session.Project.AllShowContentObjects.Contains(vData) Then

                ' The removal is recorded as one "Delete Object" undo action. After the content is
                ' reorganised, the undo history is reset.
                UndoManager.BeginAction("Delete Object")
                Core.Session.Project.AllShowContentObjects.Remove(vData)

                UndoManager.DeleteObject(Core.Session.Project.AllShowContentObjects, vData)

                UndoManager.EndAction()
                Core.Session.Project.ReorgShowContent()

                UndoManager.Reset()

                ' Sequences also own data on disk: their stream files, and a "<GUID>.show" file in
                ' the project's Showfiles folder.
                If TypeOf vData Is TSequence Then
                    DirectCast(vData, TSequence).DeleteStreamFiles()

                    ' Datei löschen
                    Dim name As String = vData.GUID.ToString + ".show"
                    Dim cueInfo As New FileInfo(Path.Combine(Folders.Path_CurrentProject.FullName, "Showfiles\" + name))
                    If cueInfo.Exists Then
                        ' A failed file delete, for example on a locked file, is ignored so the
                        ' deletion still completes.
                        Try
                            cueInfo.Delete()
                        Catch
                        End Try
                    End If

                End If

            End If
        Finally
            ThreadSync.ResumeThread_Control_Only()
        End Try
    End Sub

    Public Function NewProject() As Boolean
        ' With CreateProjectFolderOnFirstSave off, the user picks the folder at once. The project
        ' file is named after the folder, so folder "Gala" yields "Gala\Gala.depence".
        If GlobalSettings.setting_Globals.CreateProjectFolderOnFirstSave = False Then
            ' direkt beim Erstellen einen Projekt Ordner wählen oder neu erstellen
            Dim FrmNewProjekt = New frmNewProject
            If FrmNewProjekt.ShowDialog(Core.MainForm) = DialogResult.OK Then
                Dim ProjectInfo = New DirectoryInfo(FrmNewProjekt.ProjectFolder)
                Dim ProjectFile As New FileInfo(Path.Combine(ProjectInfo.FullName, ProjectInfo.Name + ".depence"))
                Core.CurrentProjectFileTitle = ProjectFile.Name

                Globals.ProjectBrowserInfo.AddLastUsedProject(ProjectFile)

                Dim opened = OpenRecentProject(ProjectFile)

                ' Clearing the flag tells SaveProject to save in place. The flag is written
                ' whatever OpenRecentProject returned.
                setting_Globals.Flag_SavedOnPreSaveFolder = False
                Return opened
            Else
                Return False
            End If
        Else
            ' With folder creation deferred, the project starts as preSaveProject.depence in the
            ' pre-save folder. The flag is set so that the first SaveProject asks for a real
            ' folder.
            Dim projectPath As DirectoryInfo = Folders.Path_CurrentProjectPreSaveFolder
            ' Creating the directory first empties the temporary project folders, and any failure
            ' aborts the new project.
            If CreateProjectDirectory(projectPath) = False Then
                MsgBox("Project PreSave Path can't create. Please." + vbCrLf +
                       "Please restart Depence and try again.")
                Return False
            End If
            Dim projectFile As New FileInfo(Path.Combine(projectPath.FullName, "preSaveProject.depence"))
            Core.CurrentProjectFileTitle = projectFile.Name

            setting_Globals.Flag_SavedOnPreSaveFolder = True
            Return OpenRecentProject(projectFile)
        End If

    End Function
    ''' <summary>
    ''' Returns False if the temporary folders cannot be freed or the folder cannot be created.
    ''' </summary>
    Private Function CreateProjectDirectory(directoryInfo As DirectoryInfo) As Boolean
        ' stelle sicher das der Temp Ordner leer ist
        ' lösche alle dateien und ordner

        If FreeTempCurrentProject() = False Then Return False

        Try
            ' DirectoryInfo caches Exists, and FreeTempCurrentProject may have just deleted this
            ' folder. Refresh makes the check see the current disk state.
            directoryInfo.Refresh()
            If directoryInfo.Exists = False Then directoryInfo.Create()

        Catch
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Deletes the current project folder recursively, then the pre-save folder if it is present.
    ''' Both deletions run only when the current project folder exists. Otherwise the method returns
    ''' True without touching anything, and any delete exception makes it return False.
    ''' </summary>
    Public Function FreeTempCurrentProject() As Boolean

        If Folders.Path_CurrentProject.Exists Then
            Try
                Folders.Path_CurrentProject.Delete(True)
            Catch
                Return False
            End Try
            Try
                If Directory.Exists(Folders.Path_CurrentProjectPreSaveFolder.FullName) Then Folders.Path_CurrentProjectPreSaveFolder.Delete(True)
            Catch
                Return False
            End Try
        End If
        Return True
    End Function


    Public Function OpenProjectFromDialog() As Boolean
        Dim dlg As New OpenFileDialog
        dlg.InitialDirectory = Folders.Path_AllProjects.FullName
        dlg.Filter = "Depence² Projects|*.depence"

        Dim result = dlg.ShowDialog(Core.MainForm)
        If result = DialogResult.OK Then
            Dim projectDirectory As DirectoryInfo = (New FileInfo(dlg.FileName)).Directory
            Dim projectFile As New FileInfo(dlg.FileName)

            ' A project opened from disk has a real folder, so SaveProject will save it in place.
            setting_Globals.Flag_SavedOnPreSaveFolder = False

            Globals.ProjectBrowserInfo.AddLastUsedProject(projectFile)
            Return OpenRecentProject(projectFile)

        End If
        Return False
    End Function

    Public Function OpenRecentProject(projectFile As FileInfo) As Boolean

        ' Lets pending window messages, such as repainting after a dialog closes, run before the
        ' session is opened.
        Application.DoEvents()

        ' On success, the two import menu items are hidden and the menus are enabled. On failure,
        ' the menus are disabled and False is returned.
        If Core.OpenSession(projectFile, Core.SessionStartModes.Depence2) Then
            Core.MainForm.ImportDepence1ProjectToolStripMenuItem.Visible = False
            Core.MainForm.ImportRealizzer1ProjectToolStripMenuItem.Visible = False

            Core.MainForm.MenueEnabled(True)
            Return True
        Else
            Core.MainForm.MenueEnabled(False)
            Return False
        End If
    End Function

    Public Sub ImportProject()
    End Sub

    Public Sub UpdateTreeListNodePositions(Treelist As DevExpress.XtraTreeList.TreeList)
        TreeListNodeSort(Treelist.Nodes)
    End Sub
    ''' <summary>
    ''' The nodes are copied to a list first because SetNodeIndex reorders the live collection,
    ''' which would disturb a For Each over it. Children are renumbered before their parent. Each
    ''' level counts from 0, so three root nodes get Order 0, 1 and 2, and each node's children
    ''' restart at 0.
    ''' </summary>
    Private Sub TreeListNodeSort(ByVal treeListNodes As TreeListNodes)

        Dim Nodes As New List(Of TreeListNode)
        For Each Node As TreeListNode In treeListNodes
            Nodes.Add(Node)
        Next

        Dim SortIndex As Integer = 0
        For Each Node In Nodes
            TreeListNodeSort(Node.Nodes)
            Node.TreeList.SetNodeIndex(Node, SortIndex)
            Dim V3DObject = Node.TreeList.GetDataRecordByNode(Node)
            ' Only data records that implement IOrderableObject get their Order updated. Other
            ' records just keep the node position.
            If TypeOf V3DObject Is Globals.IOrderableObject Then
                Dim oObject = TryCast(V3DObject, Globals.IOrderableObject)
                oObject.Order = SortIndex
            End If
            SortIndex += 1
        Next
    End Sub


    Public Sub ShowFixtureSelectionTool()
        ' The tool type is set first so that ToolWasChanged reports the new tool. ShowToolSetting
        ' receives a named settings wrapper around the engine's fixture selection tool.
        Core.Session.V3DEngine.Toolset.CurrentToolType = TToolType.Fixture_Selection

        Dim Tool = New FixtureSelectionTool(Core.Session.V3DEngine.Toolset.FixtureSelectionTool)
        Tool.Name = "Fixture Selection"
        V3D.TEvent.Raise_ShowToolSetting(Me, Tool)
        V3D.TEvent.Raise_ToolWasChanged(Me, Core.Session.V3DEngine.Toolset.CurrentToolType)
    End Sub


    Public Function EditSelectionGroup(m_SelectionGroup As TSelectionGroup) As Boolean
        Dim dlg As New dlgEditSelectionGroup
        ' Returns True only when the dialog closes with OK.
        If dlg.ShowDialog(Core.MainForm, m_SelectionGroup) = DialogResult.OK Then
            Return True
        End If
        Return False
    End Function


    Public Sub ExitDepence()
        ' Issues the exit menu command through TCommand.Do before closing the main form.
        TCommand.Do(TCommand.TCommandTypes.MenuClick, "frmMain.MenuForm_Click_Exit")
        Core.MainForm.Close()

    End Sub

    Public Function SaveProject() As Boolean
        TCommand.Do(TCommand.TCommandTypes.MenuClick, "frmMain.MenuForm_Click_Save")

        Cursor.Current = Cursors.WaitCursor

        ' Records the project's current final path before any path change, so the save can see
        ' where the project came from.
        Folders.TempOldProjectPath = Folders.Path_CurrentProjectFinal
        ' This asks for a real folder only when folder creation is deferred and the project still
        ' lives in the pre-save folder. Otherwise the project is saved in place.
        If GlobalSettings.setting_Globals.CreateProjectFolderOnFirstSave And GlobalSettings.setting_Globals.Flag_SavedOnPreSaveFolder Then
            ' direkt beim Erstellen einen Projekt Ordner wählen oder neu erstellen
            Dim FrmNewProjekt = New frmNewProject
            If FrmNewProjekt.ShowDialog(Core.MainForm) = DialogResult.OK Then
                'Die Datei wir nur kopiert wenn auch die vorsicherung dort war
                Folders.TempOldProjectPath = Folders.Path_CurrentProjectPreSaveFolder

                Dim ProjectInfo = New DirectoryInfo(FrmNewProjekt.ProjectFolder)
                Dim ProjectFile As New FileInfo(Path.Combine(ProjectInfo.FullName, ProjectInfo.Name + ".depence"))
                ' Uses the same naming rule as NewProject. The current project path moves to the
                ' chosen folder before saving, so the save writes there.
                Folders.SetCurrentProjectPath(ProjectFile.DirectoryName)
                Globals.ProjectBrowserInfo.AddLastUsedProject(ProjectFile)

                Core.CurrentProjectFileTitle = ProjectFile.Name
                setting_Globals.Flag_SavedOnPreSaveFolder = False

                ' The pre-save folder is deleted only after the save, and a failed delete is
                ' ignored.
                Core.Session.SaveProject(False)

                Try
                    Folders.Path_CurrentProjectPreSaveFolder.Delete(True)
                Catch
                End Try

                Cursor.Current = Cursors.Default
                Return True
            Else
                Return False

            End If
        Else
            Core.Session.SaveProject(False)
            Cursor.Current = Cursors.Default
            Return True
        End If
    End Function

    Public Sub SaveProjectAs()
        TCommand.Do(TCommand.TCommandTypes.MenuClick, "frmMain.MenuForm_Click_SaveAs")

        Dim dlg = New SaveFileDialog

        dlg.Filter = "Depence Project |*.depence"

        ' The dialog opens in the current project file's folder. Cancelling changes no path, title
        ' or file.
        dlg.InitialDirectory = Folders.File_Depence_Project.DirectoryName

        If dlg.ShowDialog(Core.MainForm) = DialogResult.OK Then
            ' As in SaveProject, the old final path is recorded before the current path is
            ' switched to the chosen file's folder.
            Folders.TempOldProjectPath = Folders.Path_CurrentProjectFinal
            Dim projectFile As New FileInfo(dlg.FileName)
            Folders.SetCurrentProjectPath(projectFile.DirectoryName)
            Globals.ProjectBrowserInfo.AddLastUsedProject(projectFile)

            Core.CurrentProjectFileTitle = projectFile.Name

            Cursor.Current = Cursors.WaitCursor

            Core.Session.SaveProject(False)
            Cursor.Current = Cursors.Default

        End If

    End Sub

    Public Sub Project_Close()
        ' Issues the close menu command, then closes the session.
        TCommand.Do(TCommand.TCommandTypes.MenuClick, "frmMain.MenuForm_Click_CloseProject")

        Core.CloseSession()
    End Sub

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The class holds no other fields, so disposing only marks the instance as disposed.
        If Not Me.disposedValue Then


            Me.disposedValue = True
        End If
    End Sub

    ' Dieser Code wird von Visual Basic hinzugefügt, um das Dispose-Muster richtig zu implementieren.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ändern Sie diesen Code nicht. Fügen Sie oben in Dispose(disposing As Boolean) Bereinigungscode ein.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class

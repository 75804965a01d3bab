' Manages the lifetime of one open project. The constructor loads user settings and creates the 3D
' engine. Init may first convert an old beta folder layout. LoadProject then either extracts and
' parses an existing .depence archive or creates a new project, after which the project goes to
' the engine and the screen manager is built. Loading reads the main project XML, then
' choreographer .cfo files, controller data and .show sequences from the Showfiles and Controller
' folders beside it, and SaveProject writes the same files back before zipping the folder into a
' verified archive. Project, ScreenManager and V3DEngine are shared state read by most methods, so
' SaveProject needs a loaded project, and Close disposes them in the order screen manager, engine,
' project.
Imports System.IO
Imports System.Xml
Imports Rentelin.Shared
Imports Rentelin.Shared.PatchManagement
Imports System.Diagnostics
Imports Rentelin.Cloud
Imports Depence_2.Core
Imports V3D
Imports V3D.Objects
Imports V3D.EngineCore
Imports Rentelin.UI

#Region "Session"

Public Class TSession
    ''' <summary>
    ''' Set by Init before loading. InitGUI marks the project as asset builder for any mode other
    ''' than Depence2, and CreateScreenManager passes it to the TScreenManager constructor.
    ''' </summary>
    Private _sessionStartMode As SessionStartModes

#Region "Instance Containers"
    Public ScreenManager As TScreenManager
    Public Project As TProject
    ''' <summary>
    ''' Apart from these initialisers, no code in this class reads or writes these selection
    ''' holders.
    ''' </summary>
    Public CurrentAsset As TDatabaseAsset = Nothing
    Public CurrentAssetPackageInfo As PackageInfo = New PackageInfo()
    Public CurrentAssetThumbnail As Image = Nothing
    Public CurrentFixture As TFixture = Nothing
#End Region


    ''' <summary>
    ''' Created in the constructor and initialised in Init. InitAfterLoad hands it the loaded
    ''' project, and Close sets it to Nothing after disposing it.
    ''' </summary>
    Public V3DEngine As TV3DEngine
    Public UserSettings As TSessionUserSettings

    ''' <summary>
    ''' The texts below are the defaults passed to ShowMessage during conversion and loading, marked
    ''' with LocalizedField.
    ''' </summary>
    <LocalizedField>
    Private Const _msgOldBetaProject As String = "This project was made with an older beta version of Depence. Do you want to convert this?"
    <LocalizedField>
    Private Const _msgConvert As String = "Convert"
    <LocalizedField>
    Private Const _msgProjectFileDamaged As String = "Cannot read project file. This file seems to be damaged."
    <LocalizedField>
    Private Const _msgError As String = "Error"
    <LocalizedField>
    Private Const _msgNewerVersion As String = "This project has been created with an newer version of Depence. Please update your software and try again."

    ''' <summary>
    ''' CreateProject, CreateScreenManager and SaveProject_Project_Xml_Schreiben all look up the
    ''' root element by this name, so changing it stops existing project files from producing a
    ''' project.
    ''' </summary>
    Private Const _xmlTagProjectFile As String = "Rentelin_ProjectFile"
    Private Const _xmlTagShowFile As String = "Rentelin_ShowFile"
    ''' <summary>
    ''' Written as the FileVersionMajor and FileVersionMinor attributes on save; the loading code in
    ''' this class does not read them back.
    ''' </summary>
    Private Const _fileVersionMajor As String = "1"
    Private Const _fileVersionMinor As String = "0"

    ''' <summary>
    ''' Resets thread synchronisation before anything else, then loads stored user settings and
    ''' creates the engine, which Init initialises later. The SaveProjectFromV3D handler lets the
    ''' engine trigger a save, passing True for NoSyncMessage.
    ''' </summary>
    Public Sub New()
        ThreadSync.Reset()

        UserSettings = New TSessionUserSettings
        UserSettings.Load()
        V3DEngine = New TV3DEngine
        AddHandler TEvent.SaveProjectFromV3D, _
         Sub(sender As Object)
             SaveProject(True)
         End Sub
    End Sub

    ''' <summary>
    ''' Revalidates the current project's patch. When called from a worker thread it re-enters
    ''' itself on the main form's thread through Invoke, so ValidatePatch runs only on the UI
    ''' thread, and only when a project is loaded.
    ''' </summary>
    Private Sub DoPatchWasChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Core.MainForm.InvokeRequired Then
            Core.MainForm.Invoke(New MethodInvoker(Sub() DoPatchWasChanged(sender, e)))
        Else
            If Project IsNot Nothing Then
                Project.ValidatePatch()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens a session for the given project file. Returns False when the user declines the beta
    ''' conversion, loading fails or no project results. On success it prepares GUI state and raises
    ''' AfterOpenSession.
    ''' </summary>
    Public Overridable Function Init(ByVal ProjectFile As FileInfo, ByVal StartMode As SessionStartModes) As Boolean
        If StartMode = SessionStartModes.Depence2 Then
            If Not CheckProjectConvert(ProjectFile.Directory) Then Return False
        End If

        Rentelin.Shared.TCommand.CurrentProgress = "Initialize Session..."

        ' Stored before loading because InitGUI and CreateScreenManager, both reached from
        ' LoadProject, read it.
        Me._sessionStartMode = StartMode
        TCommand.Do(TCommand.TCommandTypes.Trace, "TSession.Init : " + ProjectFile.Name)

        If V3DEngine IsNot Nothing Then
            ' Application.Exit only requests shutdown, so this method still goes on to load the
            ' project.
            If Not V3DEngine.Init Then Application.Exit()
        End If

        Rentelin.Shared.TCommand.CurrentProgress = "Load Project..."
        If Not Me.LoadProject(projectFile:=ProjectFile) Then Return False
        ' When the extracted XML is missing or its loading fails, LoadProjectDefault still returns
        ' True but leaves Project as Nothing, so this second check is what turns that case into
        ' False.
        If Me.Project Is Nothing Then Return False

        Me.InitGUI()

        TEvent.Raise_AfterOpenSession(Me)
        Return True
    End Function


    ''' <summary>
    ''' Makes the first choreographer flagged IsPublicUser the current one; if none is flagged,
    ''' CurrentChoreographer is left as it was. The undo history is reset once the loaded state is
    ''' in place.
    ''' </summary>
    Private Sub InitGUI()
        If Project.AllChoreographer.Count >= 1 Then
            For Each ChoreoFile As TChoreographer In Project.AllChoreographer
                If ChoreoFile.IsPublicUser Then
                    Project.CurrentChoreographer = ChoreoFile
                    Exit For
                End If
            Next
        End If

        If Me._sessionStartMode <> SessionStartModes.Depence2 Then
            Project.IsAssetBuilder = True
        End If

        UndoRedo.UndoManager.Reset()
    End Sub

    ''' <summary>
    ''' Pauses worker threads before anything is stopped or disposed, then stops running shows and
    ''' closes the fullscreen window. Events and undo are disposed next, followed by screen manager,
    ''' engine and project. Each of these three is set to Nothing, so later null checks skip them.
    ''' </summary>
    Public Overridable Sub Close()
        ThreadSync.PauseThread_All()

        If Project IsNot Nothing Then Project.FadeMath.StopAllRunningShows()
        If Me.ScreenManager IsNot Nothing Then Me.ScreenManager.CloseFullScreenWindow()

        TCommand.Do(TCommand.TCommandTypes.Trace, "TSession.Dispose")
        TEvent.Dispose()
        UndoRedo.UndoManager.Dispose()

        If Me.ScreenManager IsNot Nothing Then
            Me.ScreenManager.Dispose()
            Me.ScreenManager = Nothing
        End If

        If V3DEngine IsNot Nothing Then
            V3DEngine.Dispose()
            V3DEngine = Nothing
        End If

        If Project IsNot Nothing Then
            Project.Dispose()
            Project = Nothing
        End If

        Core.GUIActionControl.FreeTempCurrentProject()
    End Sub

    ''' <summary>
    ''' Points the global project path at the file's folder and clears TempOldProjectPath, so the
    ''' next save's CheckCopyShowContentFolder copies nothing. An existing file is extracted and
    ''' parsed. Otherwise a new project is created, show files already in the folder are loaded, and
    ''' the project is saved at once. Threads paused here are resumed after either branch.
    ''' </summary>
    Private Function LoadProject(ByVal projectFile As FileInfo) As Boolean
        ThreadSync.PauseThread_All()

        Globals.Folders.SetCurrentProjectPath(projectFile.DirectoryName)
        Globals.Folders.TempOldProjectPath = Nothing

        GUIActionControl.FreeTempCurrentProject()

        Dim ProjectLoaded As Boolean = True
        ' Kept so that LoadProjectDefault and SaveProject build the archive path from this name.
        CurrentProjectFileTitle = projectFile.Name

        If projectFile.Exists Then
            ' Project gefunden, load


            ProjectLoaded = LoadProjectDefault()
        Else
            ' Project nicht gefunden, neu anlegen
            NewProject()
            LoadAllShowFiles(projectFile.Directory)

            ' Saving right away writes the project XML that InitAfterLoad then reads for the
            ' screen manager. Only the file-based overload runs in this branch, not the module
            ' check of the parameterless one.
            SaveProject()

            InitAfterLoad(Globals.Folders.File_Depence_ProjectXML)
        End If
        ThreadSync.ResumeThread_All()


        Return ProjectLoaded
    End Function

    ''' <summary>
    ''' Creates the project folder and an empty project rooted at its 3D content path.
    ''' </summary>
    Private Sub NewProject()
        TCommand.Do(TCommand.TCommandTypes.Trace, "TSession.NewProject")

        Globals.Folders.Path_CurrentProject.Create()
        Project = New TProject(Globals.Folders.Path_CurrentProject3DContent, V3DEngine, False)
    End Sub

    ''' <summary>
    ''' Converts an old beta folder, recognised by a Content subfolder together with a
    ''' project.depence file, into the single-archive layout, but only after the user agrees.
    ''' Returns False only when the user declines; folders without that layout pass through
    ''' unchanged. Show content is parked in a temp folder so it is neither zipped nor lost when the
    ''' folder is emptied.
    ''' </summary>
    Private Function CheckProjectConvert(ByVal directoryInfo As DirectoryInfo) As Boolean
        Dim dicInfoContent As New DirectoryInfo(Path.Combine(directoryInfo.FullName, "Content"))

        If dicInfoContent.Exists Then
            Dim fiProject As New FileInfo(Path.Combine(directoryInfo.FullName, "project.depence"))

            If fiProject.Exists Then
                If ShowMessage(_msgOldBetaProject, _msgConvert, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                    ' DirectoryInfo.Create does nothing if tmp_conv already exists, so an existing
                    ' temp folder is reused.
                    Dim dicInfoTemp As New DirectoryInfo(Path.Combine(Path.GetTempPath, "tmp_conv"))
                    dicInfoTemp.Create()

                    If New DirectoryInfo(Path.Combine(directoryInfo.FullName, "Showfiles\Content")).Exists Then
                        My.Computer.FileSystem.MoveDirectory(Path.Combine(directoryInfo.FullName, "Showfiles\Content"), Path.Combine(dicInfoTemp.FullName, "Show_Content"))
                    End If

                    ' Left strips the extension. For example, project.depence (15 characters)
                    ' minus .depence (8) leaves project, giving project.xml. Renaming before
                    ' zipping puts the XML into the archive under that name.
                    My.Computer.FileSystem.RenameFile(fiProject.FullName, Left(fiProject.Name, fiProject.Name.Length - fiProject.Extension.Length) + ".xml")

                    Dim zip As New Ionic.Zip.ZipFile
                    ' Both settings are None, so entries are stored uncompressed.
                    zip.CompressionLevel = Ionic.Zlib.CompressionLevel.None
                    zip.CompressionMethod = Ionic.Zip.CompressionMethod.None

                    zip.AddDirectory(directoryInfo.FullName)
                    Dim fiZip As New FileInfo(Path.Combine(dicInfoTemp.FullName, "project.depence"))
                    zip.Save(fiZip.FullName)

                    ' The archive already sits in the temp folder, so emptying the project folder
                    ' here leaves only what is moved back below.
                    For Each dic As DirectoryInfo In directoryInfo.EnumerateDirectories
                        dic.Delete(True)
                    Next

                    For Each fi As FileInfo In directoryInfo.EnumerateFiles
                        fi.Delete()
                    Next

                    ' The parked content returns as Show_Content, not under its former
                    ' Showfiles\Content path.
                    If New DirectoryInfo(Path.Combine(dicInfoTemp.FullName, "Show_Content")).Exists Then
                        My.Computer.FileSystem.MoveDirectory(Path.Combine(dicInfoTemp.FullName, "Show_Content"), Path.Combine(directoryInfo.FullName, "Show_Content"))
                    End If

                    My.Computer.FileSystem.MoveFile(fiZip.FullName, Path.Combine(directoryInfo.FullName, "project.depence"))

                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Extracts the archive named CurrentProjectFileTitle into the current project folder, builds
    ''' the project from the extracted XML, and runs both post-load steps. A missing XML shows the
    ''' damaged-file message. The only path returning False is the user cancelling the missing show
    ''' content dialog; every other path returns True.
    ''' </summary>
    Private Function LoadProjectDefault() As Boolean
        Rentelin.Shared.TCommand.CurrentProgress = "Loading Project..."

        'UNZIP!
        Rentelin.Shared.TCommand.Do(TCommand.TCommandTypes.Trace, "Extract Project to Temp-Folder...")
        V3D.Util.UnZip(New FileInfo(Path.Combine(Globals.Folders.File_Depence_Project.DirectoryName, CurrentProjectFileTitle)).FullName, Globals.Folders.Path_CurrentProject)

        Dim fiProjectXml As FileInfo = Globals.Folders.File_Depence_ProjectXML
        If fiProjectXml.Exists Then
            ' project-file gefunden
            Rentelin.Shared.TCommand.Do(TCommand.TCommandTypes.Trace, "Load Project from XML...")
            Cursor.Current = Cursors.WaitCursor

            If LoadProject_ProjectXml(fiProjectXml) Then
                Rentelin.Shared.TCommand.Do(TCommand.TCommandTypes.Trace, "Initalize after load...")

                ' The file-based overload runs first: it reorganises the project, wires it to the
                ' engine and creates the screen manager. Only then does the parameterless overload
                ' check the licensed modules.
                If Not InitAfterLoad(fiProjectXml) Then Return False
                InitAfterLoad()

            End If
        Else
            ShowMessage(_msgProjectFileDamaged, _msgError, MessageBoxButtons.OK, MessageBoxIcon.Hand)

        End If
        Cursor.Current = Cursors.Default
        Return True
    End Function

    Private Sub CheckDMotionCoreLicenseForParallelDevices()
    End Sub


    ''' <summary>Returns true if saving was success</summary>
    Public Function SaveProject(Optional ByVal NoSyncMessage As Boolean = False) As Boolean
        ' Writes all project files into the current project folder and packs that folder into the
        ' .depence archive beside File_Depence_Project. Returns True only when a verified archive
        ' ends up under the .depence name. Folder, copy and XML failures return False early, and
        ' any exception is shown in a message box.
        Dim bReturn As Boolean = False

        Try
            Rentelin.Shared.TCommand.CurrentProgress = "Save Project..."
            Dim stopWatch As New Stopwatch
            stopWatch.Start()

            TCommand.Do(TCommand.TCommandTypes.Trace, "TSession.SaveProject")

            TCommand.Do(TCommand.TCommandTypes.Trace, "Check destination folder exist...")

            If Not Globals.Folders.Path_CurrentProjectFinal.Exists Then
                TCommand.Do(TCommand.TCommandTypes.Trace, "Create destination folder..")
                Try
                    Globals.Folders.Path_CurrentProjectFinal.Create()
                Catch ex As Exception
                    TCommand.MessageDlg(TCommand.TCommandTypes.Error, "TSession.SaveProject", "Create destination folder error " + ex.Message, False)
                    Return False
                End Try
            End If

            TCommand.Do(TCommand.TCommandTypes.Trace, "CheckCopyShowContentFolder...")
            ' Show content from a previous project location is copied in first, so the archive
            ' built below includes it.
            If Not CheckCopyShowContentFolder() Then
                Return False
            End If

            TCommand.Do(TCommand.TCommandTypes.Trace, "Cleanup Project...")
            Project.CleanupRessources(True)
            TCommand.Do(TCommand.TCommandTypes.Trace, "Save Project XML...")

            Dim fiProjectXML As FileInfo = Globals.Folders.File_Depence_ProjectXML


            Cursor.Current = Cursors.WaitCursor

            If Not Save_ProjectXML(fiProjectXML) Then
                Return False
            End If

            ' Raised after every XML file has been written and before the fixture patch is copied
            ' and the folder is zipped.
            TEvent.Raise_AfterSaveProject(Me)
            Dim FixturePatch As TFixturePatch = New TFixturePatch(Globals.Folders.Path_CurrentProject)
            FixturePatch.CopyToXml()

            Dim ZipFile As New FileInfo(Path.Combine(Globals.Folders.File_Depence_Project.DirectoryName, CurrentProjectFileTitle))
            ' Forces the archive extension; for example, a title show.zip becomes show.depence.
            If ZipFile.Extension.ToLower <> ".depence" Then
                ZipFile = New FileInfo(Path.ChangeExtension(ZipFile.FullName, ".depence"))
            End If

            ' Staging name for the new zip; for example, show.depence gives show.new.
            Dim FileNew As New FileInfo(Path.ChangeExtension(ZipFile.FullName, ".new"))

            ' With an existing archive, the new zip is built as .new and verified before the old
            ' archive is touched, so a failed zip leaves the previous save in place. Without one,
            ' the archive is written directly.
            If ZipFile.Exists Then

                V3D.Util.SaveZip(FileNew.FullName, Globals.Folders.Path_CurrentProject)

                If V3D.Util.CheckZip(FileNew.FullName) Then
                    Try
                        FileNew.Refresh()
                        ZipFile.Refresh()

                        ' For example, show.depence.old. Any stale copy is deleted first so that
                        ' the rename below can succeed.
                        Dim fiOld As New FileInfo(ZipFile.FullName + ".old")

                        If ZipFile.Exists Then
                            Try

                                Dim m2 As FileInfo = New FileInfo(fiOld.FullName)
                                If m2.Exists Then
                                    Try
                                        m2.Delete()
                                        m2.Refresh()

                                    Catch ex As Exception
                                        TCommand.MessageDlg(TCommand.TCommandTypes.Error, "There was an error during the saving of the file. TSession.SaveProject - 00", ex.Message, False)
                                    End Try
                                End If

                                ' The old archive is renamed to .old and then deleted.
                                ' FileInfo.Delete does nothing for a missing file, so the
                                ' ZipFile.Delete after the rename does not throw.
                                My.Computer.FileSystem.RenameFile(ZipFile.FullName, fiOld.Name)
                                fiOld.Refresh()
                                ZipFile.Delete()
                                ZipFile.Refresh()
                                ' A failure to delete the .old copy is only reported; the new
                                ' archive is still moved into place below.
                                Try
                                    fiOld.Delete()
                                Catch ex As Exception
                                    TCommand.MessageDlg(TCommand.TCommandTypes.Error, "There was an error during the saving of the file. TSession.SaveProject - 06", ex.Message, False)
                                End Try
                            Catch ex As Exception
                                TCommand.MessageDlg(TCommand.TCommandTypes.Error, "There was an error during the saving of the file. TSession.SaveProject - 01", ex.Message, False)
                            End Try
                        End If

                        ' Renaming .new to .depence completes the swap. bReturn becomes True only
                        ' here or after a verified first-time save.
                        If FileNew.Exists Then
                            Try
                                FileNew.Refresh()

                                ' RenameFile takes a bare name without a folder, so
                                ' ChangeExtension is applied to FileNew.Name rather than the full
                                ' path.
                                Dim strName As String = Path.ChangeExtension(FileNew.Name, ".depence")

                                My.Computer.FileSystem.RenameFile(FileNew.FullName, strName)
                                bReturn = True
                            Catch ex As Exception
                                TCommand.MessageDlg(TCommand.TCommandTypes.Error, "There was an error during the saving of the file. TSession.SaveProject - 02", ex.Message, False)
                            End Try
                        End If

                    Catch ex As Exception
                        TCommand.MessageDlg(TCommand.TCommandTypes.Error, "There was an error during the saving of the file. TSession.SaveProject - 03", ex.Message, False)
                    End Try

                Else
                    TCommand.MessageDlg(TCommand.TCommandTypes.Error, "There was an error during the saving of the file. TSession.SaveProject - 04", "Zip Error", False)
                    ' A zip that fails verification is deleted, and the existing archive stays as
                    ' it was.
                    FileNew.Delete()
                End If
            Else
                ' First save of this archive: it is written directly and deleted again if the
                ' check fails.
                V3D.Util.SaveZip(ZipFile.FullName, Globals.Folders.Path_CurrentProject)
                If Not V3D.Util.CheckZip(ZipFile.FullName) Then
                    TCommand.MessageDlg(TCommand.TCommandTypes.Error, "There was an error during the saving of the file. TSession.SaveProject - 05", "Check Zip", False)
                    ZipFile.Delete()
                Else
                    bReturn = True
                End If
            End If
            ' These traces and the saved message run whenever no exception occurred, including
            ' after the zip errors reported above.
            stopWatch.Stop()
            TCommand.Do(TCommand.TCommandTypes.Trace, "Project Saved in (ms): " & stopWatch.ElapsedMilliseconds)

            TCommand.Do(TCommand.TCommandTypes.Trace, "Save Project XML...success!")
            Session.V3DEngine.ShowUserMessage("Project was saved.", System.Drawing.Color.White)

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ShowMsgBox(ex.Message, MsgBoxStyle.Critical, Nothing)
        End Try

        Return bReturn

    End Function

    ''' <summary>
    ''' Compares the objects the loaded project uses with the licensed bits in Globals.D2Dng.Modules
    ''' and collects every needed but unlicensed module into one flag set. For example, a project
    ''' with a laser and a terrain, under a licence lacking both, yields Laser Or Environment, and
    ''' the missing-module dialog is shown with that set.
    ''' </summary>
    Private Sub InitAfterLoad()
        Dim Modules As Globals.Modules = 0

        'Modul-Spotlight
        If (CInt(Globals.D2Dng.Modules) And Globals.Modules.SpotLight) <> Globals.Modules.SpotLight Then
            For Each Light As TLight In Me.Project.AllSpotlights
                If Not (Light.DependencyLighting Or Light.UnderwaterSpot) Then
                    Modules = Modules Or Globals.Modules.SpotLight
                    Exit For
                End If
            Next

            If Project.VideoSources.Count > 0 Then Modules = Modules Or Globals.Modules.SpotLight
            If Me.Project.AllMoveMotorObjects.Count > 0 Then Modules = Modules Or Globals.Modules.SpotLight
            If Me.Project.AllWheelObjects.Count > 0 Then Modules = Modules Or Globals.Modules.SpotLight
        End If

        'Modul Lasers
        If (CInt(Globals.D2Dng.Modules) And Globals.Modules.Laser) <> Globals.Modules.Laser Then
            If Me.Project.AllLaser.Count > 0 Then Modules = Modules Or Globals.Modules.Laser
        End If

        'Modul VFX
        If (CInt(Globals.D2Dng.Modules) And Globals.Modules.VFX) <> Globals.Modules.VFX Then
            If Me.Project.AllParticleEmitter.Count > 0 Then Modules = Modules Or Globals.Modules.VFX
            If Me.Project.AllFountainObjects.Count > 0 Then Modules = Modules Or Globals.Modules.VFX
        End If

        'Modul Effects
        If (CInt(Globals.D2Dng.Modules) And Globals.Modules.Effect) <> Globals.Modules.Effect Then
            If Me.Project.AllFXController.Count > 0 Then Modules = Modules Or Globals.Modules.Effect
            If Me.Project.AllEffectEmitter.Count > 0 Then Modules = Modules Or Globals.Modules.Effect
        End If

        'Modul Environment
        If (CInt(Globals.D2Dng.Modules) And Globals.Modules.Environment) <> Globals.Modules.Environment Then
            If Me.Project.AllTerrains.Count > 0 Then Modules = Modules Or Globals.Modules.Environment
            If Me.Project.AllAtmospheres.Count > 0 Then Modules = Modules Or Globals.Modules.Environment
            If Me.Project.AllBoneAnimators.Count > 0 Then Modules = Modules Or Globals.Modules.Environment
            If Me.Project.AllWaterSurfaces.Count > 0 Then Modules = Modules Or Globals.Modules.Environment
        End If

        ' Modules starts at 0, so any set bit means at least one needed module is unlicensed; if
        ' all are licensed, no dialog appears.
        If Modules > 0 Then
            Dim dlg As New dlgMissingModule
            dlg.ShowDialog(Core.MainForm, Modules)
        End If

    End Sub
    ''' <summary>
    ''' Lets the project reorganise itself, then offers the missing show content dialog and returns
    ''' False if the user cancels it. After that it gives the engine the project, raises
    ''' DoPatchWasChanged, starts the project threads, and creates the screen manager from the
    ''' project XML.
    ''' </summary>
    Private Function InitAfterLoad(ByVal fiProjectXml As FileInfo) As Boolean
        TCommand.Do(TCommand.TCommandTypes.Trace, "TSession.ReorgAfterLoad")
        Project.ReorgAfterProjectLoad()

        If Project.ListOfMissingShowContentFiles.Count > 0 Then
            If DialogMissingShowContentFiles() Then
                Return False
            End If
        End If
        If V3DEngine IsNot Nothing Then V3DEngine.MyProject = Project

        TEvent.Raise_DoPatchWasChanged(Me)
        Project.StartAllThreads()

        CreateScreenManager(fiProjectXml)

        Return True
    End Function


    ''' <summary>
    ''' Lists the missing show content files. Returns True when the dialog closes with anything
    ''' other than OK, which InitAfterLoad treats as cancel.
    ''' </summary>
    Private Function DialogMissingShowContentFiles() As Boolean
        Dim dialogUpdateProject As New dlgMissingShowContentFiles

        dialogUpdateProject.ListBox1.Items.AddRange(Project.ListOfMissingShowContentFiles.ToArray)

        If dialogUpdateProject.ShowDialog(Core.MainForm) <> DialogResult.OK Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs only when a previous location is set and differs from the final project folder,
    ''' compared case-insensitively. It copies each top-level subfolder of that location into the
    ''' final folder, but not files lying directly in it. Reports and returns False on the first
    ''' copy error.
    ''' </summary>
    Private Function CheckCopyShowContentFolder() As Boolean
        If Globals.Folders.TempOldProjectPath Is Nothing Then
            Return True
        End If

        If Globals.Folders.TempOldProjectPath.FullName.ToLower = Globals.Folders.Path_CurrentProjectFinal.FullName.ToLower Then
            Return True
        End If

        Try
            Rentelin.Shared.TCommand.CurrentProgress = "Copy ShowContent..."
            Rentelin.Shared.TCommand.CurrentProgressPercent = -1

            For Each folder As DirectoryInfo In Globals.Folders.TempOldProjectPath.GetDirectories
                Try
                    Dim test As New DirectoryInfo(Path.Combine(Globals.Folders.Path_CurrentProjectFinal.FullName, folder.Name))

                    Globals.Folders.CopyFolder(folder, test)
                    Rentelin.Shared.TCommand.CurrentProgress = "Copy ShowContent..." + folder.Name

                Catch ex As Exception
                    TCommand.MessageDlg(TCommand.TCommandTypes.Error, "TSession.CheckCopyShowContentFolder", "CheckCopyShowContentFolder " + ex.Message, False)
                    Return False
                End Try
            Next
        Catch ex As Exception
            TCommand.MessageDlg(TCommand.TCommandTypes.Error, "TSession.CheckCopyShowContentFolder", "CheckCopyShowContentFolder " + ex.Message, False)
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Creates the screen manager for the session's start mode, then re-reads the project XML and
    ''' passes its CONTENT node to OnLoadProjectContent listeners, the counterpart of
    ''' OnSaveProjectContent on save. Any error while reading is swallowed, leaving that content
    ''' unloaded.
    ''' </summary>
    Private Sub CreateScreenManager(ByVal fiProjectXml As FileInfo)
        ScreenManager = New TScreenManager(_sessionStartMode)

        Dim doc As New XmlDocument()

        Try
            doc.Load(fiProjectXml.FullName)

            Dim n_project As XmlNode = XMLIO.GetNode(doc, _xmlTagProjectFile)
            If n_project IsNot Nothing Then
                Dim n_content As XmlNode = XMLIO.GetNode(n_project, "CONTENT")
                If n_content IsNot Nothing Then
                    TEvent.Raise_OnLoadProjectContent(Me, n_content)
                End If
            End If
        Catch
        Finally
            doc = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Copies the given file over LastBackup.dat in the backup folder, so only one backup is kept
    ''' at a time. Copy errors are traced and do not propagate.
    ''' </summary>
    Private Sub BackupProjectFile(ByVal fileInfo_v3dFile As FileInfo)
        If fileInfo_v3dFile.Exists Then
            Try
                'Make Backup-Copy
                Dim fiBackup As New FileInfo(Path.Combine(Globals.Folders.Path_ProjectBackup.FullName, "LastBackup.dat"))
                If fiBackup.Exists Then fiBackup.Delete()
                fileInfo_v3dFile.CopyTo(fiBackup.FullName)

            Catch ex As Exception
                TCommand.Do(TCommand.TCommandTypes.Error, ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds the project from the XML. A project carrying a serial number and a major version
    ''' above 0 is refused when its SecCode fails the licence check. Otherwise show files,
    ''' controller data and sequences are loaded, each attempted even if an earlier one fails. On
    ''' refusal or any failure, the engine and project are disposed and Project becomes Nothing.
    ''' </summary>
    Private Function LoadProject_ProjectXml(ByVal projectFile As FileInfo) As Boolean
        If Not projectFile.Exists Then Return False

        CreateProject(fiProjectXml:=projectFile)

        Dim projectOk As Boolean = True

        If Project.ProjectInfo.D2SerialNumber <> "" And Project.ProjectInfo.D2Version_Major > 0 AndAlso Not Globals.D2Dng.CheckSecure(Project.SecCode) Then
            ShowMessage(_msgNewerVersion, _msgError, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            projectOk = False
        End If

        If projectOk Then
            Dim projectLoaded As Boolean = True

            If Not LoadAllShowFiles(projectFile.Directory) Then
                projectLoaded = False
            End If

            If Not SaveProject_Controller_Xml_Laden(projectFile.Directory) Then
                projectLoaded = False
            End If

            If Not LoadAllSequences(projectFile.Directory) Then
                projectLoaded = False
            End If

            If projectLoaded Then
                Return True
            End If

        End If

        EngineCore.Engine.Dispose()
        Project.Dispose()
        Project = Nothing

        Return False

    End Function


    ''' <summary>
    ''' Only when the root and its PROJECT child exist does this create a fresh project and fill its
    ''' patch and world data; otherwise Project keeps its current value. Malformed XML throws from
    ''' Load.
    ''' </summary>
    Private Sub CreateProject(ByVal fiProjectXml As FileInfo)
        Dim doc As New XmlDocument()
        doc.Load(fiProjectXml.FullName)


        Dim n_project As XmlNode = XMLIO.GetNode(doc, _xmlTagProjectFile)
        If n_project IsNot Nothing Then
            Dim n_V3DProject As XmlNode = XMLIO.GetNode(n_project, "PROJECT")
            If n_V3DProject IsNot Nothing Then
                Me.Project = New TProject(Globals.Folders.Path_CurrentProject3DContent, V3DEngine, False)
                Me.Project.ClearDefaultDataBeforeLoad()
                Me.Project.PatchAndWorldData_FromXML(n_V3DProject)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads every .cfo file in Showfiles, creating the folder if absent. If no choreographer
    ''' results, an undeletable public workspace is added, which gives InitGUI an IsPublicUser
    ''' choreographer to select. Returns True.
    ''' </summary>
    Private Function LoadAllShowFiles(ByVal ShowFolder As DirectoryInfo) As Boolean
        Dim ShowFilesDir As New DirectoryInfo(Path.Combine(ShowFolder.FullName, "Showfiles"))
        If Not ShowFilesDir.Exists Then ShowFilesDir.Create()

        For Each fi As String In Directory.GetFiles(ShowFilesDir.FullName, "*.cfo")
            Dim ShowFile As New FileInfo(fi)
            If ShowFile.Exists Then LoadSingleChoreographerFile(ShowFile)
        Next

        If Project.AllChoreographer.Count <= 0 Then
            Dim NewChoreographer As New TChoreographer
            NewChoreographer.AllowDelete = False
            NewChoreographer.IsPublicUser = True
            NewChoreographer.Name = "Public Workspace"
            Project.AllChoreographer.Add(NewChoreographer)
        End If
        Return True
    End Function


    ''' <summary>
    ''' Load actuall cco ShowFile
    ''' </summary>
    ''' <param name="file">Choreographer Show File *.cfo</param>
    ''' <remarks></remarks>
    Public Sub LoadSingleChoreographerFile(ByVal file As FileInfo)
        ' Only a file whose root is Choreographer_ShowFile_v1 adds show data; other roots are
        ' ignored, while XML parse errors propagate to the caller.
        Dim doc As New XmlDocument()
        doc.Load(file.FullName)

        Dim n_file As XmlNode = XMLIO.GetNode(doc, "Choreographer_ShowFile_v1")

        If n_file IsNot Nothing Then
            Project.ShowDataObjects_FromXML(n_file)
        End If
    End Sub

#Region "Sequences of a Show..."

    ''' <summary>
    ''' Loads each .show file in Showfiles as a sequence. A file that fails to parse is traced and
    ''' skipped, so the function returns True even then.
    ''' </summary>
    Public Function LoadAllSequences(ByVal ShowFolder As DirectoryInfo) As Boolean

        Dim dicShowFiles As New DirectoryInfo(Path.Combine(ShowFolder.FullName, "Showfiles"))
        If dicShowFiles.Exists Then
            For Each fiSequence As FileInfo In dicShowFiles.GetFiles("*.show")
                Dim doc As New XmlDocument()
                Try
                    doc.Load(fiSequence.FullName)

                    Dim n_file As XmlNode = XMLIO.GetNode(doc, "Depence2_Sequence")

                    If n_file IsNot Nothing Then
                        Dim newSequence As TSequence = New TSequence(Project)
                        newSequence.FromXML(n_file)
                        InitAfterSequenceLoad(newSequence)
                    End If
                Catch ex As Exception
                    TCommand.Do(TCommand.TCommandTypes.Error, "TSession.LoadAllSequences", ex.Message)
                Finally
                    doc = Nothing
                End Try
            Next
        End If

        Return True
    End Function


    ''' <summary>
    ''' Adds the sequence unless an object with the same GUID is already present, so for duplicate
    ''' GUIDs the first loaded object is kept.
    ''' </summary>
    Private Sub InitAfterSequenceLoad(ByVal sequence As TSequence)
        For Each timeObj As Globals.TBaseShowTime In Project.AllShowContentObjects
            If timeObj.GUID = sequence.GUID Then
                Exit Sub
            End If
        Next
        Project.AllShowContentObjects.Add(sequence)
    End Sub

#End Region

    ''' <summary>
    ''' Writes the main XML, choreographer files, controller data and sequence files, in that order.
    ''' Failures inside these writers are either traced there or thrown up to SaveProject, so this
    ''' returns True whenever it returns.
    ''' </summary>
    Private Function Save_ProjectXML(ByVal fileInfo_ProjectTmpXML As FileInfo) As Boolean
        SaveProject_Project_Xml_Schreiben(fileInfo_ProjectTmpXML)
        SaveShowChoreographerFiles(fileInfo_ProjectTmpXML.Directory)
        SaveProject_Controller_Xml_Schreiben(fileInfo_ProjectTmpXML.Directory)
        SaveSequenceFiles(fileInfo_ProjectTmpXML.Directory)
        Return True
    End Function

    ''' <summary>
    ''' Controller data lives in a Controller subfolder, created if missing, which is the same
    ''' folder SaveProject_Controller_Xml_Laden reads.
    ''' </summary>
    Private Sub SaveProject_Controller_Xml_Schreiben(ByVal dicProject As DirectoryInfo)
        Dim dicController As New DirectoryInfo(Path.Combine(dicProject.FullName, "Controller"))
        If Not dicController.Exists Then dicController.Create()

        Project.HardwareManager.Save(dicController)
    End Sub

#Region "SaveProjekt"

    ''' <summary>
    ''' Writes each TSequence among the show content objects to Showfiles as GUID.show under a
    ''' Depence2_Sequence root; other show content types are skipped. The folder is not created
    ''' here: Save_ProjectXML calls SaveShowChoreographerFiles first, which creates it. Errors are
    ''' traced per sequence.
    ''' </summary>
    Private Sub SaveSequenceFiles(ByVal dicProjectParent As DirectoryInfo)
        Dim dicShowFiles As New DirectoryInfo(Path.Combine(dicProjectParent.FullName, "Showfiles"))

        For Each showText As Globals.TBaseShowTime In Project.AllShowContentObjects
            If TypeOf showText Is TSequence Then
                Dim sequence As TSequence = DirectCast(showText, TSequence)
                Dim filename As String = showText.GUID.ToString + ".show"
                Dim fiShow As FileInfo = New FileInfo(Path.Combine(dicShowFiles.FullName, filename))
                Dim doc As New XmlDocument()

                Try
                    Dim n_file As XmlNode = XMLIO.CreateFirstNode(doc, "Depence2_Sequence")

                    sequence.ToXML(n_file)
                    doc.AppendChild(n_file)

                    If fiShow.Exists Then fiShow.Delete()
                    doc.Save(fiShow.FullName)

                Catch ex As Exception
                    TCommand.Do(TCommand.TCommandTypes.Error, "TSession.SaveAllSequences", ex.Message)
                Finally
                    doc = Nothing
                End Try
            End If
        Next

    End Sub

    ''' <summary>
    ''' Stamps licence info into the project first, so it lands in the PROJECT node. The root
    ''' carries file version, timestamp and application attributes, and the CONTENT node is filled
    ''' by OnSaveProjectContent listeners. FileInfo.Delete does nothing when the file is absent, so
    ''' the first save does not fail here.
    ''' </summary>
    Private Sub SaveProject_Project_Xml_Schreiben(ByVal fiProjectXml As FileInfo)
        SetProjectSerialInfo()

        Dim doc As New XmlDocument()
        Dim n_project As XmlNode = XMLIO.CreateFirstNode(doc, _xmlTagProjectFile)
        XMLIO.AddAttribute(n_project, "FileVersionMajor", _fileVersionMajor, Nothing)
        XMLIO.AddAttribute(n_project, "FileVersionMinor", _fileVersionMinor, Nothing)
        XMLIO.AddAttribute(n_project, "FileDate", Now, Nothing)
        XMLIO.AddAttribute(n_project, "System_Culture", Application.CurrentCulture.ToString, Nothing)
        XMLIO.AddAttribute(n_project, "System_CompanyName", Application.CompanyName, Nothing)
        XMLIO.AddAttribute(n_project, "System_ProductName", Application.ProductName, Nothing)
        XMLIO.AddAttribute(n_project, "System_ProductVersion", Application.ProductVersion, Nothing)

        Dim n_V3DProject As XmlNode = XMLIO.AddNode(n_project, "PROJECT")
        Project.PatchAndWorldData_ToXML(n_V3DProject)

        Dim n_content As XmlNode = XMLIO.AddNode(n_project, "CONTENT")
        TEvent.Raise_OnSaveProjectContent(Me, n_content)

        doc.AppendChild(n_project)
        fiProjectXml.Delete()
        doc.Save(fiProjectXml.FullName)
    End Sub

    ''' <summary>
    ''' Writes one GUID.cfo file per choreographer, holding that choreographer's show data.
    ''' LoadAllShowFiles finds them by extension and reads them by root name, so the file name
    ''' itself plays no part in loading.
    ''' </summary>
    Private Sub SaveShowChoreographerFiles(ByVal dicProjectParent As DirectoryInfo)
        Dim dicShowFiles As New DirectoryInfo(Path.Combine(dicProjectParent.FullName, "Showfiles"))
        If Not dicShowFiles.Exists Then dicShowFiles.Create()

        'Copy *.cfo
        For Each choreo As TChoreographer In Project.AllChoreographer
            Dim ShowFile As New FileInfo(Path.Combine(dicShowFiles.FullName, choreo.GUID.ToString + ".cfo"))

            Dim doc As New XmlDocument()
            Try
                Dim n_choreographer As XmlNode = XMLIO.CreateFirstNode(doc, "Choreographer_ShowFile_v1")

                Project.ShowDataObjects_ToXML(n_choreographer, choreo)

                doc.AppendChild(n_choreographer)

                doc.Save(ShowFile.FullName)

            Catch ex As Exception
                TCommand.Do(TCommand.TCommandTypes.Error, "TSession.SaveShowChoreographerFiles", ex.Message)
            Finally
                doc = Nothing
            End Try
            doc = Nothing
        Next

    End Sub

    ''' <summary>
    ''' Copies serial number, application version, security code and CNum from Globals.D2Dng into
    ''' the project, which LoadProject_ProjectXml checks on the next load.
    ''' </summary>
    Private Sub SetProjectSerialInfo()
        THashing.GetMD5OfString(Globals.D2Dng.SN)
        Project.ProjectInfo.D2SerialNumber = Globals.D2Dng.SN
        Project.ProjectInfo.D2Version_Major = Globals.D2Dng.GetAppVersion.ProductMajorPart
        Project.ProjectInfo.D2Version_Minor = Globals.D2Dng.GetAppVersion.ProductMinorPart
        Project.SecCode = Globals.D2Dng.GetSecure
        Project.ProjectInfo.D2CNum = Globals.D2Dng.CNum
    End Sub

#End Region

#Region "Controller"

    ''' <summary>
    ''' Loads controller data from the Controller subfolder, creating it if absent. When modules are
    ''' missing, the dialog and a warning are shown, but the function returns True in both branches,
    ''' so loading continues.
    ''' </summary>
    Private Function SaveProject_Controller_Xml_Laden(ByVal dicProject As DirectoryInfo) As Boolean
        Dim dicController As New DirectoryInfo(Path.Combine(dicProject.FullName, "Controller"))
        If Not dicController.Exists Then dicController.Create()

        Project.HardwareManager.Load(dicController)

        If Project.HardwareManager.MissingModulesCount() > 0 Then
            dlgMissingModule.ShowMe(Core.MainForm, CType(Project.HardwareManager.MissingModulesCount(), Globals.Modules))
            ShowMsgBox("There is a hardware output-device used, which is not supported by your license! You can load the project, but data may be loss/overwritten when you create a new hardware device!", MsgBoxStyle.Critical, Nothing)
            Return True
        Else
            Return True
        End If
    End Function

#End Region

End Class


#End Region

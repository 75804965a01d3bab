' Builds and runs the main window: it chooses between the project program and the asset builder
' from the command line, sets up the workspace tabs, update menus and project browser, and reacts
' to sessions opening and closing. The constructor wires handlers on TEvent; when AfterOpenSession
' fires, the saved window layout for the current workspace mode is restored, undo is reset and
' AfterLoadProject is raised, which turns the project menus back on. The selected workspace tab
' decides which layout file is loaded or saved, with a per-user file used before the default file.
' A timer refreshes the status labels, and FormClosing asks whether to save, then pauses threads
' and disposes the core.
#Region " Imports "

Imports System.IO
Imports Rentelin.Shared
Imports Rentelin.Shared.UndoRedo
Imports V3D
Imports V3D.Materials
Imports DevExpress.XtraBars
Imports DevExpress.Skins
Imports V3D.Objects
Imports Globals
Imports DControls

Imports System.Threading
Imports V3D.SelectionManager
Imports Rentelin.Cloud.AssetLibrary
Imports WeifenLuo.WinFormsUI.Docking
Imports System.Reflection

#End Region ' Imports

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

#Region " Constructor "

    Sub New()

        ' Lets the form see key presses before the focused child control does.
        KeyPreview = True

        ' The skin assembly is registered before InitializeComponent so that the designer-created
        ' controls can use its skins.
        SkinManager.Default.RegisterAssembly(GetType(DevExpress.UserSkins.D2Black).Assembly)


        'The InvariantCulture property on MyCulture represents the invariant culture.
        'Otherwise, MyCulture will be undefined during initialization.
        'Setting the MyCulture property to InvariantCulture forces the compiler 
        'to initialize MyCulture.
        Rentelin.Shared.XMLIO.MyCulture = System.Globalization.CultureInfo.InvariantCulture

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Add Initialisierungen nach dem InitializeComponent()-Aufruf

        If Not InitCore(Me) Then
            ' If core setup fails, the application is asked to quit and the rest of the
            ' constructor is skipped, so none of the handlers or menus below are set up.
            Application.Exit()
            Exit Sub
        End If

        'ForceAsset/Projekt  version
        SetBuildningVersion()

        ' Project menus stay hidden until a project is loaded; Event_AfterLoadProject shows them
        ' again.
        MenueEnabled(False)
        pbModules.BackgroundImage = DrawModules()

        Init()

        ' Writes a trace line through TCommand, as the other TCommand.Do calls in this file do.
        TCommand.Do(TCommand.TCommandTypes.cmd, "frmMain.InitOneTime")

        ' All four bar panels start hidden, and only the main panel is shown again below, in the
        ' project program branch.
        BarPanel_FixBuilder.Visible = False
        BarPanel_Main.Visible = False
        BarPanel_MaterialBuilder.Visible = False
        BarPanel_ModelBuilder.Visible = False

        AddHandler TEvent.MissingModulesDetected, AddressOf ShowMissingModules

        ' IsFixtureBuilder was just set by SetBuildningVersion, so that call must stay ahead of
        ' this check.
        If Not TGlobal.IsFixtureBuilder Then

            Dim strAddTitle As String = "Rentelin Depence² " & If(D2Dng.NFR, "NFR - (NOT FOR RESALE)", "")

            WorkSpaceSelector.Items.Clear()

            ' In control-only mode there are just two tabs, Control and Hardware. Otherwise there
            ' are four, starting with Construction. Each tab's Tag holds the CurrentScreen value
            ' that CurrentScreenMode reads back.
            If TGlobal.ControlModeOnly Then

                strAddTitle &= " - CONTROL MODE (no 3D)"

                WorkSpaceSelector.Items.Add(New LinedTabSelectorItem("Control", CurrentScreen.ControlOnly))

                WorkSpaceSelector.Items.Add(New LinedTabSelectorItem("Hardware", CurrentScreen.HardwareMode))

            Else

                WorkSpaceSelector.Items.Add(New LinedTabSelectorItem("Construction", CurrentScreen.ConstructionMode))
                WorkSpaceSelector.Items.Add(New LinedTabSelectorItem("ShowControl", CurrentScreen.ShowMode))
                WorkSpaceSelector.Items.Add(New LinedTabSelectorItem("Animation", CurrentScreen.AnimationMode))
                WorkSpaceSelector.Items.Add(New LinedTabSelectorItem("Hardware", CurrentScreen.HardwareMode))

            End If
            ' The first tab is selected, so a new window starts in Control mode when control-only
            ' and in Construction mode otherwise.
            WorkSpaceSelector.SelectedIndex = 0

            Me.Text = strAddTitle


            ' Both update items start disabled and are enabled only when a check below finds an
            ' update. UpdateMenuVisibility then shows the parent Update menu.
            AssetLibraryUpdateAvailableToolStripMenuItem.Enabled = False
            SoftwareUpdateAvailableToolStripMenuItem.Enabled = False

            TCommand.Do(TCommand.TCommandTypes.cmd, "Init Asset-Library...")
            ' The asset library update check runs only when the library initialises.
            If AssetLibrary.Init(Folders.Path_FactoryLibrary, Folders.Path_FactoryLibrary_Files) Then

                If AssetLibrary.CheckForUpdates("2017") Then
                    AssetLibraryUpdateAvailableToolStripMenuItem.Enabled = True
                    UpdateMenuVisibility()
                End If

            End If

            TCommand.Do(TCommand.TCommandTypes.cmd, "Check for Software Updates...")

            If Rentelin.Shared.UpdateCheck.CheckIfUpdateAvailable() Then
                SoftwareUpdateAvailableToolStripMenuItem.Enabled = True
                UpdateMenuVisibility()
            End If


            TCommand.Do(TCommand.TCommandTypes.cmd, "Init Core Events...")

            InitCoreEvents()

            SetCaption()

            InitBrowser()

            FileAssetToolStripMenuItem.Visible = False
            FileToolStripMenuItem.Visible = True
            BarPanel_Main.Visible = True
        Else
            ' In asset builder mode the library is initialised without any update check or
            ' workspace tabs.
            AssetLibrary.Init(Folders.Path_FactoryLibrary, Folders.Path_FactoryLibrary_Files)

            Me.Text = "Depence | Asset Builder"

            FileToolStripMenuItem.Visible = False
            FileAssetToolStripMenuItem.Visible = True

            ' Database access is attempted only when a certificate file was found. Any exception
            ' from connecting or loading the user is shown as a message and not rethrown.
            If GetCurrentAssetBuilderUser() Then
                Try

                    Database = New DBEngine
                    Database.ConnectionString = AssetBuilderUser.DB_ConnectionString
                    AssetBuilderUser.User = DataBaseAction.LoadUser(Database, AssetBuilderUser.GUID)
                    If AssetBuilderUser.User Is Nothing Then
                        ShowMessageBox(MSG_USER_NOT_REGISTERED, MSG_ERROR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else

                        ' The database management window opens only for a registered user whose
                        ' Active flag converts to True.
                        If Database.IntToBool(AssetBuilderUser.User.Active) = True Then
                            Dim frmDatabaseManagement As New frmDatabaseManagement
                            frmDatabaseManagement.Show(Me, Database)
                        End If
                    End If
                Catch ex As Exception
                    ShowMessageBox(ex.Message)
                End Try
            End If

        End If

        ' The selector stays hidden until a session opens; Event_AfterOpenSession makes it
        ' visible.
        WorkSpaceSelector.Visible = False
        Timer1.Enabled = True
        Thread.Sleep(200)

    End Sub

#End Region ' Constructor

    ''' <summary>
    ''' Sets which program this build is: the asset builder when the program was started with the
    ''' switch /assetbuilder, else the project version.
    ''' </summary>
    Private Sub SetBuildningVersion()
        TGlobal.IsFixtureBuilder = My.Application.CommandLineArgs.Contains("/assetbuilder", StringComparer.OrdinalIgnoreCase)
    End Sub

#Region " Properties "

    ''' <summary>
    ''' The docked project browser. InitBrowser replaces it, closing and disposing any earlier
    ''' instance first.
    ''' </summary>
    Private WithEvents Browser As frmProjectBrowser


    ''' <summary>
    ''' In asset builder mode the mode lives in _currentScreen. Otherwise it is the Tag of the
    ''' selected workspace tab, with ConstructionMode returned while the selector does not exist.
    ''' </summary>
    Property CurrentScreenMode() As CurrentScreen
        Get

            If Globals.TGlobal.IsFixtureBuilder Then
                Return _currentScreen
            End If

            If WorkSpaceSelector Is Nothing = False Then
                Return CType(WorkSpaceSelector.Items(WorkSpaceSelector.SelectedIndex).Tag, CurrentScreen)
            End If

            Return CurrentScreen.ConstructionMode
        End Get
        Set(ByVal value As CurrentScreen)
            If TGlobal.IsFixtureBuilder Then
                _currentScreen = value
            Else

                ' Searches the tabs for one whose Tag equals the value. If none matches, for
                ' example HardwareMode is absent in no tab but ShowMode is requested in
                ' control-only mode, CurrentIdx stays 0 and the first tab is selected.
                If Not WorkSpaceSelector Is Nothing Then
                    Dim CurrentIdx = 0

                    For tabIdx = 0 To WorkSpaceSelector.Items.Count - 1

                        If WorkSpaceSelector.Items(tabIdx).Tag = value Then
                            CurrentIdx = tabIdx
                            Exit For
                        End If

                    Next

                    WorkSpaceSelector.SelectedIndex = CurrentIdx
                End If
            End If
        End Set
    End Property

#End Region ' Properties

#Region " Form Sessions "

    ''' <summary>
    ''' Backs CurrentScreenMode only in asset builder mode; the project program keeps the mode in
    ''' the workspace selector.
    ''' </summary>
    Private _currentScreen As CurrentScreen = CurrentScreen.ConstructionMode
    Private _CurrentProjectFileTitle As String = "Default Layout"
    Private _statusText As String = ""
    Private _isBusy As Boolean = False

#End Region ' Form Sessions

#Region " WndProc "

    ''' <summary>
    ''' When a SpaceMouse object exists and is active, every window message is passed to it first.
    ''' Base processing then always follows, so normal message handling is unaffected.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If Not SpaceMouse Is Nothing Then

            If SpaceMouse.Active Then
                SpaceMouse.TrackMouseEvents(m)
            End If

        End If
        MyBase.WndProc(m)
    End Sub

#End Region ' WndProc

#Region " Draw Modules "

    ''' <summary>
    ''' Draws one 16x16 icon for each licensed module, right-aligned in a bitmap the size of
    ''' pbModules, in a fixed order with 3 pixels between icons.
    ''' </summary>
    Private Function DrawModules() As Image

        Dim bmp As New Bitmap(pbModules.Width, pbModules.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim rec As New Rectangle(0, 0, bmp.Width, bmp.Height)

        Dim count As Integer = 0
        ' Counts the enabled module flags first, so the total icon width is known before drawing.
        If (D2Dng.Modules And Modules.Stage) = Modules.Stage Then count += 1
        If (D2Dng.Modules And Modules.Laser) = Modules.Laser Then count += 1
        If (D2Dng.Modules And Modules.SpecialFX) = Modules.SpecialFX Then count += 1
        If (D2Dng.Modules And Modules.Fontaene) = Modules.Fontaene Then count += 1
        If (D2Dng.Modules And Modules.Animation) = Modules.Animation Then count += 1
        If (D2Dng.Modules And Modules.Control) = Modules.Control Then count += 1
        If (D2Dng.Modules And Modules.WEPS) = Modules.WEPS Then count += 1

        Dim dx As Integer = 3
        ' Total width is 16 per icon plus 3 per gap. With a 100-pixel-wide box and three modules,
        ' startleft = 100 - (48 + 6) = 46, so icons land at 46, 65 and 84, and the last one ends
        ' exactly at 100.
        Dim startleft As Integer = rec.Width - ((16 * count) + (3 * (count - 1)))

        If (D2Dng.Modules And Modules.Stage) = Modules.Stage Then
            g.DrawImage(My.Resources.Stage_16px, startleft, 0, 16, 16)
            startleft += 16 + dx
        End If

        If (D2Dng.Modules And Modules.Laser) = Modules.Laser Then
            g.DrawImage(My.Resources.Laser_16px, startleft, 0, 16, 16)
            startleft += 16 + dx
        End If

        If (D2Dng.Modules And Modules.SpecialFX) = Modules.SpecialFX Then
            g.DrawImage(My.Resources.SpecialFX_16px, startleft, 0, 16, 16)
            startleft += 16 + dx
        End If

        If (D2Dng.Modules And Modules.Fontaene) = Modules.Fontaene Then
            g.DrawImage(My.Resources.Fountain_16px, startleft, 0, 16, 16)
            startleft += 16 + dx
        End If

        If (D2Dng.Modules And Modules.Animation) = Modules.Animation Then
            g.DrawImage(My.Resources.Animation_16px, startleft, 0, 16, 16)
            startleft += 16 + dx
        End If

        If (D2Dng.Modules And Modules.Control) = Modules.Control Then
            g.DrawImage(My.Resources.Control_16px, startleft, 0, 16, 16)
            startleft += 16 + dx
        End If

        If (D2Dng.Modules And Modules.WEPS) = Modules.WEPS Then
            g.DrawImage(My.Resources.WEPS_16px, startleft, 0, 16, 16)
            startleft += 16 + dx
        End If

        ' Only the Graphics object is disposed; the bitmap is returned to the caller, who becomes
        ' its owner.
        g.Dispose()

        Return bmp

    End Function

#End Region '  Draw Modules

#Region " Update "

    ''' <summary>
    ''' Handler for TEvent.MissingModulesDetected, registered in the constructor. It shows which
    ''' modules are missing.
    ''' </summary>
    Private Sub ShowMissingModules(sender As Object, Modules As Globals.Modules)
        dlgMissingModule.ShowMe(Me, Modules)
    End Sub

    ''' <summary>
    ''' Registers the form for tool, selection and project-load events. It is called once from the
    ''' constructor, before the session events added by InitCoreEvents.
    ''' </summary>
    Private Sub Init()
        AddHandler TEvent.ResetToDefaultTool, AddressOf ResetToDefaultToolHandler
        AddHandler TEvent.AfterSelectionChange, AddressOf m_V3DEngine_SelectionChanged

        AddHandler TEvent.ToolWasChanged, AddressOf ToolSelected

        AddHandler TEvent.AfterLoadProject, AddressOf Event_AfterLoadProject

    End Sub

    ''' <summary>
    ''' Runs the library update, then shows the report only when it has entries and the update
    ''' neither failed nor was cancelled.
    ''' </summary>
    Private Sub AssetLibraryUpdateAvailableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AssetLibraryUpdateAvailableToolStripMenuItem.Click

        AssetLibrary.UpdateLibrary()

        If AssetLibrary.UpdateReport.Count > 0 And Not AssetLibrary.ErrorOrCanceled Then

            Dim d As New dlgAssetUpdateReport
            d.ShowDialog(Me, AssetLibrary.UpdateReport)
        End If

        ' The fixture pool is emptied before AfterAssetLibraryWasChanged is raised, so listeners
        ' see the pool already cleared.
        FixturePool.Pool.Clear()

        ' The item is disabled whatever the outcome, and stays so until another check finds an
        ' update.
        AssetLibraryUpdateAvailableToolStripMenuItem.Enabled = False

        UpdateMenuVisibility()

        TEvent.Raise_AfterAssetLibraryWasChanged(Me)
    End Sub

    Private Sub SoftwareUpdateAvailableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoftwareUpdateAvailableToolStripMenuItem.Click
        UpdateCheck.StartUpdate()

        SoftwareUpdateAvailableToolStripMenuItem.Enabled = False
        UpdateMenuVisibility()
    End Sub

    ''' <summary>
    ''' The parent Update menu is visible while at least one of its two update items is enabled.
    ''' </summary>
    Private Sub UpdateMenuVisibility()
        UpdateToolStripMenuItem.Visible = AssetLibraryUpdateAvailableToolStripMenuItem.Enabled Or SoftwareUpdateAvailableToolStripMenuItem.Enabled
    End Sub

    ''' <summary>
    ''' Runs both checks on demand. The no-update message depends on the menu's visibility, so an
    ''' update found earlier and not yet installed also suppresses the message.
    ''' </summary>
    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click

        ' Check for Software Updates
        TCommand.Do(TCommand.TCommandTypes.cmd, "Check for Software Updates...")


        If AssetLibrary.CheckForUpdates("2017") Then
            AssetLibraryUpdateAvailableToolStripMenuItem.Enabled = True
            UpdateMenuVisibility()
        End If

        If UpdateCheck.CheckIfUpdateAvailable() Then
            SoftwareUpdateAvailableToolStripMenuItem.Enabled = True
            UpdateMenuVisibility()
        End If

        If Not UpdateToolStripMenuItem.Visible Then
            ShowMessageBox(MSG_NO_LIBRARY_UPDATE_AVAILABLE, MSG_NO_LIBRARY_UPDATE_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

    End Sub

#End Region '  Update

#Region " Event AfterLoadProject "
    Private Sub Event_AfterLoadProject(ByVal sender As Object)
        MenueEnabled(True)
    End Sub

    ''' <summary>
    ''' Shows or hides the project-related menus and enables or disables the save, import and setup
    ''' items together. Passing False gives the state used before any project is loaded.
    ''' </summary>
    Public Sub MenueEnabled(ByVal v As Boolean)

        EditToolStripMenuItem.Visible = v
        SelectionToolStripMenuItem.Visible = v
        ToolsToolStripMenuItem.Visible = v
        ObjectsToolStripMenuItem.Visible = v
        PatchingToolStripMenuItem.Visible = v
        RenderingToolStripMenuItem.Visible = v
        WindowsToolStripMenuItem.Visible = v

        SaveToolStripMenuItem.Enabled = v
        SaveAsToolStripMenuItem.Enabled = v
        CloseProjectToolStripMenuItem.Enabled = v

        Import3DModelToolStripMenuItem.Enabled = v
        ImportMVRFileToolStripMenuItem.Enabled = v

        ImportPatchFromGrandMAToolStripMenuItem.Enabled = v

        TeamToolStripMenuItem.Enabled = v
        VideoSourcesToolStripMenuItem.Enabled = v
        TrackerToolStripMenuItem.Enabled = v

        ' This check runs after the assignments above, so Save As stays disabled while the flag is
        ' set even when v is True.
        If GlobalSettings.setting_Globals.Flag_SavedOnPreSaveFolder Then 'D2NG-1273
            SaveAsToolStripMenuItem.Enabled = False
        End If
    End Sub

#End Region ' Event AfterLoadProject

#Region " Project Browser "
    ''' <summary>
    ''' Replaces the docked project browser with a new one. The workspace selector is hidden while
    ''' the browser is shown.
    ''' </summary>
    Private Sub InitBrowser()
        WorkSpaceSelector.Visible = False

        If Not (Browser Is Nothing) Then
            Browser.Close()
            Browser.Dispose()
            Browser = Nothing
        End If

        Browser = New frmProjectBrowser

        Browser.HideCaption = True

        Browser.Show(DockPanel1)

        ' With HideOnClose off, closing the browser closes the form instead of only hiding it.
        Browser.HideOnClose = False

        ImportDepence1ProjectToolStripMenuItem.Visible = True
        ImportRealizzer1ProjectToolStripMenuItem.Visible = True

    End Sub

#End Region ' Project Browser

#Region " Closing "

    ''' <summary>
    ''' Asks the user only when they closed the window themselves and a session exists. Other close
    ''' reasons, such as Windows shutting down, go straight to the shutdown steps.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        TCommand.Do(TCommand.TCommandTypes.cmd, "frmMain.frmMain_FormClosing")

        If e.CloseReason = CloseReason.UserClosing And Not Session Is Nothing Then

            If Not TGlobal.IsFixtureBuilder Then
                Dim frmExit As New dlgExitDepence
                ' No closes without saving, Yes saves first and then closes, and Cancel keeps the
                ' window open and skips shutdown.
                Select Case frmExit.ShowDialog(Me)
                    Case Windows.Forms.DialogResult.No
                    Case Windows.Forms.DialogResult.Yes
                        SaveToolStripMenuItem_Click(SaveToolStripMenuItem, Nothing)
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                        Exit Sub
                End Select
            Else

                ' In asset builder mode any answer other than Yes cancels the close.
                If ShowMessageBox(MSG_DO_YOU_WANT_TO_CLOSE_DEPENCE, MSG_EXIT_DEPENCE, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If

            End If

        End If

        ' Stopp alle Threads.
        ThreadSync.PauseThread_All()

        ' Core deinitialisieren
        Core.Dispose()

        ' Threads are paused before the core is disposed, and the start form is closed last.
        TCommand.Do(TCommand.TCommandTypes.cmd, "Application end")

        ' Alles erledigt
        TGlobal.StartForm.Close()
    End Sub

#End Region ' Closeing

#Region " get user "

    ''' <summary>
    ''' Loads the asset builder user from the first *.abc file in the certificates folder. It
    ''' returns False, leaving AssetBuilderUser untouched, when the folder is missing or holds no
    ''' such file.
    ''' </summary>
    Private Function GetCurrentAssetBuilderUser() As Boolean

        Dim di As DirectoryInfo = Folders.Path_Certificates
        If di.Exists Then
            Dim fic() As FileInfo = di.GetFiles("*.abc")
            If fic.Length > 0 Then
                AssetBuilderUser = New AssetBuilderCertificate
                AssetBuilderUser.FromFile(fic(0).FullName)
                Return True
            End If
        End If
        Return False
    End Function

#End Region ' get user

#Region " Workspace Management "

    Private Sub SaveWorkspaceToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        Core.Session.ScreenManager.ResetNew()
    End Sub

    ''' <summary>
    ''' Builds the layout file name from the current mode's enum name, for example
    ''' ConstructionMode.dws. The mode's value is used as an index into GetNames, so this relies on
    ''' CurrentScreen values running 0, 1, 2 in declaration order.
    ''' </summary>
    Private Function GetWorkSpaceDefaultFilename() As String
        Return _
            [Enum].GetNames(GetType(CurrentScreen))(Me.CurrentScreenMode) & ".dws"
    End Function

    ''' <summary>
    ''' Overwrites both the default and the user layout file for the current mode with the layout
    ''' now on screen.
    ''' </summary>
    Private Sub ResetToDefaultToolStripMenuItem_Click(sender As Object, e As ItemClickEventArgs)
        Core.Session.ScreenManager.SaveChema(New FileInfo(System.IO.Path.Combine(Folders.Path_DefaultWorkspace.FullName, GetWorkSpaceDefaultFilename())))
        Core.Session.ScreenManager.SaveChema(New FileInfo(System.IO.Path.Combine(Folders.Path_UserWorkspace.FullName, GetWorkSpaceDefaultFilename())))
    End Sub

    ''' <summary>
    ''' Saves the current layout to the user file of the current mode only; the default file is
    ''' never written here.
    ''' </summary>
    Private Sub swf_SaveLayout()

        Dim userfi As FileInfo = New FileInfo(System.IO.Path.Combine(Folders.Path_UserWorkspace.FullName, GetWorkSpaceDefaultFilename()))
        Core.Session.ScreenManager.SaveChema(userfi)

    End Sub

    ''' <summary>
    ''' Loads the current mode's user layout if it exists, else the default layout. If neither
    ''' exists, it warns and resets the screen manager. It does nothing without a session.
    ''' </summary>
    Private Sub swf_RestoreLayout()

        If Not (Session Is Nothing) Then

            Dim userfi As FileInfo = New FileInfo(System.IO.Path.Combine(Folders.Path_UserWorkspace.FullName, GetWorkSpaceDefaultFilename()))

            If userfi.Exists Then

                Core.Session.ScreenManager.LoadChema(userfi)

            Else

                Dim defaultfi As FileInfo = New FileInfo(System.IO.Path.Combine(Folders.Path_DefaultWorkspace.FullName, GetWorkSpaceDefaultFilename()))

                If defaultfi.Exists Then

                    Core.Session.ScreenManager.LoadChema(defaultfi)

                Else

                    ShowMessageBox("Default Layout file missing!!!", MsgBoxStyle.OkOnly, Nothing)

                    Core.Session.ScreenManager.ResetNew()

                End If

            End If

            ' The window list in the Windows menu is rebuilt after every layout load, because the
            ' set of screens may have changed.
            InitScreenWindowMenu()

        End If

    End Sub

    ''' <summary>
    ''' Switching workspace tabs loads that mode's layout. The mode comes from CurrentScreenMode,
    ''' which reads the newly selected tab.
    ''' </summary>
    Private Sub WorkSpaceSelectorOnSelectionChanged(ByVal sender As Object, ByVal e As Integer) Handles WorkSpaceSelector.OnSelectionChanged
        swf_RestoreLayout()
    End Sub

    ''' <summary>
    ''' Reloads only the default layout. The user file is left as it is, so the next tab switch or
    ''' session open loads the user layout again.
    ''' </summary>
    Private Sub ResetToDefaultToolStripMenuItem_Click1(sender As Object, e As EventArgs) Handles ResetToDefaultToolStripMenuItem.Click
        If (Not (Core.Session Is Nothing)) Then

            Dim defaultfi As New FileInfo(System.IO.Path.Combine(Folders.Path_DefaultWorkspace.FullName, GetWorkSpaceDefaultFilename()))

            If defaultfi.Exists Then

                Core.Session.ScreenManager.LoadChema(defaultfi)

            Else

                ShowMessageBox("Default Layout file missing!!!", MsgBoxStyle.OkOnly, Nothing)

            End If

        End If
    End Sub

    Private Sub SaveWorkspaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveWorkspaceToolStripMenuItem.Click
        swf_SaveLayout()
    End Sub

#End Region ' Workspace Management

#Region " Caption "
    ''' <summary>
    ''' Shows the project name in the status label. A project file named "project" in any case, with
    ''' any extension, is shown by its folder name instead, so …\Show1\Project.x shows Show1.
    ''' </summary>
    Private Sub SetCaption()

        If Not (Session Is Nothing) Then

            Dim projectFi As FileInfo = New FileInfo(System.IO.Path.Combine(Folders.Path_CurrentProjectFinal.FullName, CurrentProjectFileTitle))

            Dim projectName As String = System.IO.Path.GetFileNameWithoutExtension(projectFi.Name)

            If projectName.ToLower = "project" Then
                projectName = projectFi.Directory.Name
            End If

            lblCurrentprojectName.Text = projectName

        Else

            lblCurrentprojectName.Text = "No Project."

        End If

    End Sub

#End Region ' Caption

#Region " Init Core Events "

    ''' <summary>
    ''' Registers the session open and close handlers. It is called once from the constructor in the
    ''' project program only, so the asset builder gets neither handler.
    ''' </summary>
    Private Sub InitCoreEvents()
        TCommand.Do(TCommand.TCommandTypes.cmd, "frmMain.InitCoreEvents")


        AddHandler TEvent.AfterOpenSession, AddressOf Event_AfterOpenSession
        AddHandler TEvent.AfterCloseSession, AddressOf Event_AfterCloseSession

    End Sub

    Private Sub InitSessionEvents()
        TCommand.Do(TCommand.TCommandTypes.cmd, "frmMain.InitSessionEvents")

    End Sub


#End Region ' Init Core Events

#Region " Toolbar "
    ''' <summary>
    ''' Toggles the 3D full-screen window, opening one when none exists and closing the existing one
    ''' otherwise.
    ''' </summary>
    Private Sub CloseMaximizeToolStripMenuItem_ItemClick(sender As Object, e As EventArgs) Handles FullscreenToolStripMenuItem.Click
        If (Session.ScreenManager.FullScreenWindow Is Nothing) Then
            Session.ScreenManager.Create3DFullScreenWindow()
        Else
            Session.ScreenManager.CloseFullScreenWindow()
        End If
    End Sub

#End Region ' Toolbar

#Region " AfterOpenSession "

    ''' <summary>
    ''' The order matters here. The layout is restored first so screens exist, then undo history is
    ''' cleared, then AfterLoadProject is raised, which also enables the menus through
    ''' Event_AfterLoadProject. Only after that are the caption and workspace selector updated.
    ''' </summary>
    Private Sub Event_AfterOpenSession(ByVal sender As Object)

        TCommand.Do(TCommand.TCommandTypes.cmd, "")
        TCommand.Do(TCommand.TCommandTypes.cmd, "-----------------------------------  frmMain.Event_AfterOpenSession")

        ' Layout Zeug
        swf_RestoreLayout()

        ' InitSession
        InitSessionEvents()

        ' Undo reset
        UndoManager.Reset()

        ' Init Controls
        TEvent.Raise_AfterLoadProject(Session.Project)

        ' Project Title setzen
        SetCaption()

        WorkSpaceSelector.Visible = True
        WorkSpaceSelector.BringToFront()
        WorkSpaceSelector.Refresh()

        TCommand.Do(TCommand.TCommandTypes.cmd, "-----------------------------------  End of frmMain.Event_AfterOpenSession")
        TCommand.Do(TCommand.TCommandTypes.cmd, "")

    End Sub

#End Region ' AfterOpenSession

#Region " Window Menu "
    Private Sub WindowsToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles WindowsToolStripMenuItem.DropDownOpening
        InitScreenWindowMenu()


    End Sub

    ''' <summary>
    ''' Rebuilds the dynamic part of the Windows menu. The first four drop-down items are fixed and
    ''' kept, while everything after them is removed and recreated with one item per screen, tagged
    ''' with its form.
    ''' </summary>
    Private Sub InitScreenWindowMenu()
        If (Session Is Nothing) Then
            Return
        End If


        While WindowsToolStripMenuItem.DropDownItems.Count > 4
            WindowsToolStripMenuItem.DropDownItems.RemoveAt(WindowsToolStripMenuItem.DropDownItems.Count - 1)
        End While


        For Each s As Form In Session.ScreenManager.LoockUpScreenList
            Dim screenmenuitem As New ToolStripMenuItem()
            screenmenuitem.Text = s.Text
            screenmenuitem.Tag = s
            AddHandler screenmenuitem.Click, AddressOf ScreenMenuItemClick
            WindowsToolStripMenuItem.DropDownItems.Add(screenmenuitem)
        Next

        ' The camera submenu is filled only when a full-screen window exists and the project has
        ' cameras. It lists the editor camera, then a separator, then each project camera;
        ' otherwise the submenu is disabled.
        If Not (Session.ScreenManager.FullScreenWindow Is Nothing) Then
            Dim view As TRenderView = Session.ScreenManager.FullScreenWindow.View


            If Session.Project.AllCameras.Count > 0 Then
                FullscreenCameraToolStripMenuItem.DropDownItems.Clear()
                FullscreenCameraToolStripMenuItem.Enabled = True

                Dim editorcamera As New ToolStripMenuItem("Editor Camera")
                editorcamera.Tag = view.EditorCamera
                AddHandler editorcamera.Click, AddressOf FullScreen_ChangeCamera
                FullscreenCameraToolStripMenuItem.DropDownItems.Add(editorcamera)
                FullscreenCameraToolStripMenuItem.DropDownItems.Add(New ToolStripSeparator())

                For Each c As TRTSCamera In Session.Project.AllCameras
                    Dim item As New ToolStripMenuItem(c.Name)
                    item.Tag = c
                    AddHandler item.Click, AddressOf FullScreen_ChangeCamera
                    FullscreenCameraToolStripMenuItem.DropDownItems.Add(item)
                Next
            Else
                FullscreenCameraToolStripMenuItem.Enabled = False
                Exit Sub
            End If
        Else
            FullscreenCameraToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Switches the full-screen view to the camera stored in the clicked item's Tag. It assumes the
    ''' full-screen window still exists.
    ''' </summary>
    Private Sub FullScreen_ChangeCamera(ByVal sender As Object, ByVal e As EventArgs)
        Dim view As TRenderView = Session.ScreenManager.FullScreenWindow.View
        Dim cam As TRTSCamera = DirectCast(DirectCast(sender, ToolStripMenuItem).Tag, TRTSCamera)
        view.SetActiveCamera(cam)
    End Sub

    Private Sub ScreenMenuItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim screen As DockContent = DirectCast(DirectCast(sender, ToolStripMenuItem).Tag, DockContent)

        ShowScreenFormOrBringToFront(screen)

    End Sub

    ''' <summary>
    ''' When the form's current dock state is valid, a document is shown in place and any other
    ''' state is shown floating. The form is then added to ScreenList if not already there. It is
    ''' brought to the front in every case.
    ''' </summary>
    Public Sub ShowScreenFormOrBringToFront(ByVal frm As DockContent)
        If frm.IsDockStateValid(frm.DockState) Then
            If (frm.DockState <> DockState.Document) Then
                frm.Show(DockPanel1, DockState.Float)
            Else
                frm.Show()
            End If
            If Not (Session.ScreenManager.ScreenList.Contains(frm)) Then
                Session.ScreenManager.ScreenList.Add(frm)
            End If
        End If

        frm.BringToFront()
    End Sub

#End Region ' Window Menu

#Region " AfterCloseSession "
    Private Sub Event_AfterCloseSession(ByVal sender As Object)
        TCommand.Do(TCommand.TCommandTypes.cmd, "frmMain.Event_AfterCloseSession")
        ' The test human belonged to the closed session's project.
        m_HumanTest = Nothing
    End Sub

#End Region ' AfterCloseSession

#Region " Timer GUI "

    ''' <summary>
    ''' Runs on Timer1, which the constructor enables, and refreshes the status bar labels.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' HWnd Zeug
        HWndCounter.GetWindowHandlesForCurrentProcess(IntPtr.Zero)

        Dim FPS As String = ""

        If (Not (Session Is Nothing)) Then

            If (Not (Session.V3DEngine Is Nothing)) Then
                If (Not (Session.Project Is Nothing)) Then
                    ' The engine's average frame rate is passed through CalculateVSyncFramerate.
                    ' "Control: <30fps" is appended only when the project's FadeMath rate is below
                    ' 30.
                    Dim VisualFps As Single = MathHelper.CalculateVSyncFramerate(Session.V3DEngine.FrameWatch.AverageFPS)
                    FPS = "Visual: " & VisualFps & " fps"
                    If Session.Project.FadeMath.FramesPerSecond < 30 Then
                        FPS &= " Control: <30fps"
                    End If
                End If
            End If

            If (Not (Session.Project Is Nothing)) Then

                ' When no choreographer is set, the label keeps its previous text.
                If Not (Session.Project.CurrentChoreographer Is Nothing) Then
                    lblCurrentChoreographer.Text = Session.Project.CurrentChoreographer.Name
                End If


                lblSelectioncount.Text = Session.Project.SelectionManager.GetSelectedFixtureCount()

            End If
        End If

        ' The FPS label is cleared whenever there is no session, engine or project.
        lblFPS.Text = FPS

    End Sub

#End Region ' Timer GUI

#Region "Workspace Selection Window Menu"

    Private Sub FileExitToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        Close()
    End Sub

    Private Sub EditPreferencesToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        Dim appform As New frmApplicationSettings
        appform.Show(Me)
    End Sub

    Private Sub EditRedoToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.DoRedo()
    End Sub

    Private Sub EditCutToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)

    End Sub

#End Region

#Region " Pivot Move "

    ''' <summary>
    ''' Handler for TEvent.ResetToDefaultTool; the default tool is pivot move.
    ''' </summary>
    Private Sub ResetToDefaultToolHandler(sender As Object, e As EventArgs)
        GUIAction3D.SelectPivot_Move()
    End Sub

    Private Sub PivotMoveToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.SelectPivot_Move()
    End Sub

    Private Sub PivotRotateToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.SelectPivot_Rotate()
    End Sub

    Private Sub PivotScaleToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.SelectPivot_Scale()
    End Sub

    Private Sub AtmosphereToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.SelectAtmosphere()
    End Sub

    Private Sub TerrainToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.SelectTerrainTool()
    End Sub

    Private Sub TerrainPainterToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.SelectTerrainPainterTool()
    End Sub

    Private Sub TerrainMeshPainterToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.SelectTerrainMeshPainter()
    End Sub

    Private Sub SplineToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.SelectSplineTool()
    End Sub

    Private Sub CircleToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.PlaceCircle()
    End Sub

    Private Sub RectangleToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.PlaceRectangle()
    End Sub

    Private Sub StarToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.PlaceStar()
    End Sub

    Private Sub FormulaSplineToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.PlaceFormulaSpline()
    End Sub

    Private Sub DuplicateToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        ' Duplicates the current selection, passing the selected objects as a list copied from the
        ' selection dictionary's values.
        GUIAction3D.DuplicateObject(Session.Project.SelectionManager.SelectedObjects.Values.ToList(), True)
    End Sub

    Private Sub DeleteToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.DeleteSelectedNullObjects(True, True, True)
    End Sub

    Private Sub GroupToolStripMenuItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        GUIAction3D.GroupObjects(Session.Project.SelectionManager.SelectedObjects.Values.ToList())
    End Sub


#End Region


End Class

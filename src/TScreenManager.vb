' Builds the dockable tool windows for the current session mode, arranges them in a dock panel
' from XML layout files, and saves that arrangement back. The constructor picks a default layout
' file by mode and calls CreateScreens, which fills LoockUpScreenList with one window per name.
' LoadChema then rebuilds ScreenList from a layout file through DeserializePanelContents, which
' can only hand back windows already in that lookup list, and afterwards applies stored
' render-window settings by type. SaveChema writes the dock layout first and then appends
' per-window settings to the same file. The class also opens and tears down a fullscreen render
' view on a display chosen from the DXGI outputs.
Imports Rentelin.Shared
Imports Rentelin.UI.Docking
Imports System.IO
Imports System.Xml
Imports SlimDX.DXGI
Imports SlimDX
Imports Rentelin.V3D.Engine
Imports System.Windows.Forms

Public Class TScreenManager

    ''' <summary>
    ''' Taken from the main form only when MainForm is a frmMain; otherwise it stays Nothing, and
    ''' every method that uses it assumes it was set.
    ''' </summary>
    Dim dockPanel As WeifenLuo.WinFormsUI.Docking.DockPanel
    ''' <summary>
    ''' Set by the constructor to default.view or fixbuilder.view in the application settings
    ''' folder, depending on the session mode.
    ''' </summary>
    Public DefaultSchemaFile As FileInfo
    Dim SessionStartMode As SessionStartModes

    ''' <summary>
    ''' Windows currently placed in the dock panel, in the order the layout loader or AddWindow
    ''' supplied them. It is emptied by DisposeForms and ResetNew, and at the start of loading a
    ''' layout file that exists.
    ''' </summary>
    Public ScreenList As New List(Of Form)

    ''' <summary>
    ''' Nothing while no fullscreen view is open; Create3DFullScreenWindow replaces it and
    ''' CloseFullScreenWindow clears it.
    ''' </summary>
    Public FullScreenWindow As V3D.TFullScreenRenderView = Nothing
    ''' <summary>
    ''' True only for the span of DisposeForms' close and dispose loop, and reset to False when that
    ''' loop ends.
    ''' </summary>
    Public DisposingForms As Boolean = False

    ''' <summary>
    ''' Every batch of windows CreateScreens builds is appended here, and this class never clears
    ''' it.
    ''' </summary>
    Dim AllScreenList As New List(Of Form)
    ''' <summary>
    ''' One window per name for the current mode. It is the only pool DeserializePanelContents picks
    ''' from, so a layout can only show windows created here.
    ''' </summary>
    Public LoockUpScreenList As New List(Of Form)

    Sub New(InitMode As SessionStartModes)
        TCommand.Do(TCommand.TCommandTypes.Screen_Logging, "TScreenmanager.New")

        ' The mode must be stored before CreateScreens runs, because that method chooses its
        ' window set from it.
        SessionStartMode = InitMode
        If TypeOf MainForm Is frmMain Then
            With DirectCast(MainForm, frmMain)
                dockPanel = .DockPanel1
            End With
        End If

        ' Only the first mode uses default.view; every other mode, including modes with their own
        ' window sets, falls back to fixbuilder.view.
        If SessionStartMode = SessionStartModes.Depence2 Then
            DefaultSchemaFile = New FileInfo(Path.Combine(Globals.Folders.Path_ApplicationSettings.FullName, "default.view"))
        Else
            DefaultSchemaFile = New FileInfo(Path.Combine(Globals.Folders.Path_ApplicationSettings.FullName, "fixbuilder.view"))
        End If

        ' Runs last so the stored mode and the dock panel are both in place; on a fresh instance
        ' the lists are empty, so the DisposeForms call inside it has nothing to close.
        CreateScreens()

    End Sub

    ''' <summary>
    ''' Asks each document's DockHandler to reapply its visibility; LoadChema calls this once the
    ''' panel is shown again.
    ''' </summary>
    Public Sub UpdateVisibility()
        For Each Content As WeifenLuo.WinFormsUI.Docking.DockContent In dockPanel.Documents
            Content.DockHandler.SetVisible()
        Next
    End Sub

    ''' <summary>
    ''' Edits a layout file in place by adding a hidden Content entry for each lookup window whose
    ''' prefixed persist string is missing. New IDs continue from the stored Count, and the new
    ''' total is written back; for example, with a Count of 20 and two missing windows, the new IDs
    ''' are 20 and 21 and Count becomes 22.
    ''' </summary>
    Private Sub RemoveHardwareMangerFromLayout(ByVal Layoutfile As String)

        Dim Doc As New XmlDocument
        Doc.Load(Layoutfile)
        Dim NodeDockpanel As XmlNode = XMLIO.GetNode(Doc, "DockPanel")

        ' When there is no DockPanel node, nothing is added and the file is not saved.
        If Not (NodeDockpanel Is Nothing) Then
            'Get/Create Contents Node
            Dim NodeContents As XmlNode = XMLIO.GetNode(NodeDockpanel, "Contents")
            Dim Count As Integer = 0
            XMLIO.GetAttribute(NodeContents, "Count", Count)

            Dim toAdd As New List(Of Form)
            For Each Screen In Me.LoockUpScreenList
                Dim bfound As Boolean = False
                For Each Node As XmlNode In NodeContents.ChildNodes
                    Dim NodeString As String = ""
                    XMLIO.GetAttribute(Node, "PersistString", NodeString)
                    ' The match is exact and case-sensitive, unlike the ToLower matching in
                    ' LookUpScreen and DeserializePanelContents.
                    If NodeString = "Depence_2." & Screen.Name Then
                        bfound = True
                        Exit For
                    End If
                Next

                If bfound = False Then
                    toAdd.Add(Screen)
                End If
            Next

            For Each Screen In toAdd
                Dim NodeContent As XmlNode = XMLIO.AddNode(NodeContents, "Content")
                XMLIO.AddAttribute(NodeContent, "ID", Count)
                XMLIO.AddAttribute(NodeContent, "PersistString", "Depence_2." & Screen.Name)
                ' New entries are written as hidden and not floating, so they exist in the layout
                ' without appearing when it loads.
                XMLIO.AddAttribute(NodeContent, "AutoHidePortion", 0.25F)
                XMLIO.AddAttribute(NodeContent, "IsHidden", True)
                XMLIO.AddAttribute(NodeContent, "IsFloat", False)
                Count += 1
            Next

            XMLIO.ChangeAttribute(NodeContents, "Count", Count)

            Doc.Save(Layoutfile)

        End If

        Doc = Nothing
        GC.Collect()

    End Sub

    Private Sub CreateScreens()

        TCommand.Do(TCommand.TCommandTypes.Screen_Logging, "TScreenManager.CreateScreens")

        ' Closes and disposes the previous lookup windows and empties both lists before the new
        ' set is built.
        DisposeForms()

        ' A new list replaces the old one, so the following Clear acts on an empty list.
        LoockUpScreenList = New List(Of Form)
        LoockUpScreenList.Clear()

        ' Each mode builds its own set; any mode that matches none of these branches leaves the
        ' lookup list empty.
        If SessionStartMode = SessionStartModes.Depence2 Then

            ' A second frmScreen_RenderWindow is given its own Name, so name lookups treat it as a
            ' separate window from the one named frmScreen_RenderWindow. It is created before the
            ' checks and added near the end of the list.
            Dim CADWindow As New frmScreen_RenderWindow
            CADWindow.Text = "CAD View"
            CADWindow.Name = "frmScreen_CADWindow"

            If LookUpScreen(LoockUpScreenList, "frmScreen_ControlPanel") Is Nothing Then LoockUpScreenList.Add(New frmScreen_ControlPanel)

            If LookUpScreen(LoockUpScreenList, "frmScreen_Hierachy") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Hierachy)

            If LookUpScreen(LoockUpScreenList, "frmScreen_IORouting") Is Nothing Then LoockUpScreenList.Add(New frmScreen_IORouting)

            If LookUpScreen(LoockUpScreenList, "frmScreen_Layer") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Layer)

            If LookUpScreen(LoockUpScreenList, "frmScreen_Library") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Library)

            If LookUpScreen(LoockUpScreenList, "frmScreen_ObjectSettings") Is Nothing Then LoockUpScreenList.Add(New frmScreen_ObjectSettings)

            If LookUpScreen(LoockUpScreenList, "frmScreen_PatchingGrid") Is Nothing Then LoockUpScreenList.Add(New frmScreen_PatchingGrid)

            If LookUpScreen(LoockUpScreenList, "frmScreen_Programmer") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Programmer)

            If LookUpScreen(LoockUpScreenList, "frmScreen_RepositoryPage") Is Nothing Then LoockUpScreenList.Add(New frmScreen_RepositoryPage)

            If LookUpScreen(LoockUpScreenList, "frmScreen_ToolSettings") Is Nothing Then LoockUpScreenList.Add(New frmScreen_ToolSettings)

            If LookUpScreen(LoockUpScreenList, "frmScreen_VideoSources") Is Nothing Then LoockUpScreenList.Add(New frmScreen_VideoSources)

            If LookUpScreen(LoockUpScreenList, "frmScreen_Menu_Construction") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Menu_Construction)

            If LookUpScreen(LoockUpScreenList, "frmScreen_Menu_Control") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Menu_Control)

            If LookUpScreen(LoockUpScreenList, "frmScreen_Transformation") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Transformation)

            If LookUpScreen(LoockUpScreenList, "frmScreen_DMXOutput") Is Nothing Then LoockUpScreenList.Add(New frmScreen_DMXOutput)

            If LookUpScreen(LoockUpScreenList, "frmScreen_CommandWindow") Is Nothing Then LoockUpScreenList.Add(New frmScreen_CommandWindow)

            If LookUpScreen(LoockUpScreenList, "frmScreen_MacroEditor") Is Nothing Then LoockUpScreenList.Add(New frmScreen_MacroEditor)

            If LookUpScreen(LoockUpScreenList, "frmScreen_SelectionGroups") Is Nothing Then LoockUpScreenList.Add(New frmScreen_SelectionGroups)

            If LookUpScreen(LoockUpScreenList, "frmScreen_RenderWindow") Is Nothing Then LoockUpScreenList.Add(New frmScreen_RenderWindow)

            If LookUpScreen(LoockUpScreenList, "frmScreen_CADWindow") Is Nothing Then LoockUpScreenList.Add(CADWindow)

            If LookUpScreen(LoockUpScreenList, "frmScreen_SequencerTimeLine") Is Nothing Then LoockUpScreenList.Add(New frmScreen_SequencerTimeLine)

            If LookUpScreen(LoockUpScreenList, "frmScreen_SchematicView") Is Nothing Then LoockUpScreenList.Add(New frmScreen_SchematicView)

            If LookUpScreen(LoockUpScreenList, "frmScreen_HardwareManager") Is Nothing Then LoockUpScreenList.Add(New frmScreen_HardwareManager)

            If LookUpScreen(LoockUpScreenList, "frmScreen_ShowPreview3D") Is Nothing Then LoockUpScreenList.Add(New frmScreen_ShowPreview3D)

            If LookUpScreen(LoockUpScreenList, "frmScreen_Paletten") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Paletten)

            If LookUpScreen(LoockUpScreenList, "frmScreen_FixtureManager") Is Nothing Then LoockUpScreenList.Add(New frmScreen_FixtureManager)

        ElseIf SessionStartMode = SessionStartModes.FixtureBuilder Then

            If LookUpScreen(LoockUpScreenList, "frmScreen_RenderWindow") Is Nothing Then LoockUpScreenList.Add(New frmScreen_RenderWindow)

            If LookUpScreen(LoockUpScreenList, "screen_DMXSettings") Is Nothing Then LoockUpScreenList.Add((New screen_DMXSettings))

            If LookUpScreen(LoockUpScreenList, "screen_FeatureLibrary") Is Nothing Then LoockUpScreenList.Add((New screen_FeatureLibrary))

            If LookUpScreen(LoockUpScreenList, "frmScreen_Hierachy") Is Nothing Then LoockUpScreenList.Add((New frmScreen_Hierachy))

            If LookUpScreen(LoockUpScreenList, "frmScreen_ObjectSettings") Is Nothing Then LoockUpScreenList.Add((New frmScreen_ObjectSettings))

            If LookUpScreen(LoockUpScreenList, "screen_DMXConsole") Is Nothing Then LoockUpScreenList.Add((New screen_DMXConsole))

            If LookUpScreen(LoockUpScreenList, "screen_BuildConnectors") Is Nothing Then LoockUpScreenList.Add((New screen_BuildConnectors))

            If LookUpScreen(LoockUpScreenList, "frmScreen_Library") Is Nothing Then LoockUpScreenList.Add((New frmScreen_Library))

            If LookUpScreen(LoockUpScreenList, "frmScreen_ToolSettings") Is Nothing Then LoockUpScreenList.Add((New frmScreen_ToolSettings))

            If LookUpScreen(LoockUpScreenList, "frmScreen_Menu_FixtureBuilder") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Menu_FixtureBuilder)

            If LookUpScreen(LoockUpScreenList, "frmScreen_Transformation") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Transformation)

            If LookUpScreen(LoockUpScreenList, "frmScreen_Programmer") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Programmer)

            If LookUpScreen(LoockUpScreenList, "frmScreen_DMXOutput") Is Nothing Then LoockUpScreenList.Add(New frmScreen_DMXOutput)

            If LookUpScreen(LoockUpScreenList, "frmScreen_CommandWindow") Is Nothing Then LoockUpScreenList.Add(New frmScreen_CommandWindow)

            If LookUpScreen(LoockUpScreenList, "frmScreen_AssetInfo") Is Nothing Then LoockUpScreenList.Add(New frmScreen_AssetInfo)

            If LookUpScreen(LoockUpScreenList, "frmScreen_HardwareManager") Is Nothing Then LoockUpScreenList.Add(New frmScreen_HardwareManager)

            If LookUpScreen(LoockUpScreenList, "screen_AssetAnalyzerResult") Is Nothing Then LoockUpScreenList.Add(New screen_AssetAnalyzerResult)

        ElseIf SessionStartMode = SessionStartModes.ModelBuilder Then

            If LookUpScreen(LoockUpScreenList, "frmScreen_RenderWindow") Is Nothing Then LoockUpScreenList.Add(New frmScreen_RenderWindow)

            If LookUpScreen(LoockUpScreenList, "frmScreen_Hierachy") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Hierachy)

            If LookUpScreen(LoockUpScreenList, "frmScreen_ObjectSettings") Is Nothing Then LoockUpScreenList.Add(New frmScreen_ObjectSettings)

            If LookUpScreen(LoockUpScreenList, "frmScreen_Library") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Library)

            If LookUpScreen(LoockUpScreenList, "frmScreen_Transformation") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Transformation)

            If LookUpScreen(LoockUpScreenList, "frmScreen_ToolSettings") Is Nothing Then LoockUpScreenList.Add(New frmScreen_ToolSettings)

            If LookUpScreen(LoockUpScreenList, "frmScreen_AssetInfo") Is Nothing Then LoockUpScreenList.Add(New frmScreen_AssetInfo)

            If LookUpScreen(LoockUpScreenList, "screen_AssetAnalyzerResult") Is Nothing Then LoockUpScreenList.Add(New screen_AssetAnalyzerResult)

        ElseIf SessionStartMode = SessionStartModes.MaterialBuilder Then

            If LookUpScreen(LoockUpScreenList, "frmScreen_RenderWindow") Is Nothing Then LoockUpScreenList.Add(New frmScreen_RenderWindow)

            If LookUpScreen(LoockUpScreenList, "frmScreen_ObjectSettings") Is Nothing Then LoockUpScreenList.Add(New frmScreen_ObjectSettings)

            If LookUpScreen(LoockUpScreenList, "frmScreen_Library") Is Nothing Then LoockUpScreenList.Add(New frmScreen_Library)

            If LookUpScreen(LoockUpScreenList, "frmScreen_AssetInfo") Is Nothing Then LoockUpScreenList.Add(New frmScreen_AssetInfo)

            If LookUpScreen(LoockUpScreenList, "screen_AssetAnalyzerResult") Is Nothing Then LoockUpScreenList.Add(New screen_AssetAnalyzerResult)

        End If

        ' The loop variable is typed as DockContent, so any form added above that does not derive
        ' from it makes this cast throw InvalidCastException.
        For Each Screen As WeifenLuo.WinFormsUI.Docking.DockContent In LoockUpScreenList

            ' Windows may only float or sit in the document area; side docking and auto-hide are
            ' not allowed.
            Screen.DockAreas = WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document

            ' Windows built here are closed rather than hidden when the user closes them;
            ' AddWindow sets the opposite.
            Screen.HideOnClose = False

        Next

        AllScreenList.AddRange(LoockUpScreenList)

    End Sub

    Public Sub Dispose()
        TCommand.Do(TCommand.TCommandTypes.Screen_Logging, "TScreenmanager.Dispose")
        DisposeForms()
    End Sub

    ''' <summary>
    ''' Order matters: windows are detached from the dock panel first, then disposed, then rebuilt.
    ''' ScreenList stays empty until a layout is loaded again.
    ''' </summary>
    Public Sub ResetNew()
        ClearDockState()
        DisposeForms()
        CreateScreens()
        ScreenList.Clear()
    End Sub

    ''' <summary>
    ''' Places an extra window as a document and records it in ScreenList only. It is not in the
    ''' lookup list, so DisposeForms does not dispose it, and a saved layout that names it only
    ''' reloads if a lookup window has the same name.
    ''' </summary>
    Public Function AddWindow(NewWindow As WeifenLuo.WinFormsUI.Docking.DockContent) As Form

        TCommand.Do(TCommand.TCommandTypes.Screen_Logging, "TScreenManager.AddNewWindow")

        ScreenList.Add(NewWindow)
        ' The window is shown before its dock areas and close behaviour are set.
        NewWindow.Show(dockPanel, WeifenLuo.WinFormsUI.Docking.DockState.Document)

        NewWindow.DockAreas = WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document

        ' Unlike the windows built by CreateScreens, this window is hidden when the user closes
        ' it.
        NewWindow.HideOnClose = True

        Return NewWindow

    End Function

    Public Sub Dockpanel_Show()
        dockPanel.Show()
    End Sub

    Public Sub Dockpanel_Hide()
        dockPanel.Hide()
    End Sub

    ''' <summary>
    ''' Hides the panel while the layout is rebuilt, raises the layout-changed event, then shows the
    ''' panel and reapplies visibility.
    ''' </summary>
    Public Sub LoadChema(File As FileInfo)
        Dockpanel_Hide()
        TCommand.Do(TCommand.TCommandTypes.Screen_Logging, "TScreenManager.LoadChema : " & File.FullName)
        LoadScreenSchema_new(File)
        V3D.TEvent.Raise_AfterChangeLayout(Me)
        Dockpanel_Show()
        UpdateVisibility()

        If Not Session.V3DEngine Is Nothing Then
            ' When the engine's UsedIndex is 1, the four workspace layout files are brought into
            ' the user workspace and rewritten.
            If Session.V3DEngine.UsedIndex = 1 Then
                CopyWindowLayout("ConstructionMode.dws")
                CopyWindowLayout("ModelMode.dws")
                CopyWindowLayout("BuilderMode.dws")
                CopyWindowLayout("MaterialMode.dws")
            End If
        End If

    End Sub

    ''' <summary>
    ''' The order is required: SaveRenderScreenSettings reloads the file that SaveAsXml has just
    ''' written and adds its settings to it.
    ''' </summary>
    Public Sub SaveChema(File As FileInfo)
        TCommand.Do(TCommand.TCommandTypes.Screen_Logging, "TScreenManager.SaveChema : " & File.FullName)
        dockPanel.SaveAsXml(File.FullName)
        SaveRenderScreenSettings(File)
    End Sub

    ''' <summary>
    ''' Render windows get Release before Close and Dispose. Windows added only through AddWindow
    ''' are dropped from ScreenList but not disposed here.
    ''' </summary>
    Private Sub DisposeForms()

        TCommand.Do(TCommand.TCommandTypes.Screen_Logging, "TScreenmanager.DisposeForms")

        DisposingForms = True

        For Each Screen As Form In LoockUpScreenList
            If Not Screen Is Nothing Then
                If TypeOf (Screen) Is frmScreen_RenderWindow Then
                    DirectCast(Screen, frmScreen_RenderWindow).Release()
                End If
                Screen.Close()
                Screen.Dispose()
                ' This clears only the loop variable; the list keeps its reference until the Clear
                ' calls below.
                Screen = Nothing
            End If
        Next Screen

        ScreenList.Clear()
        LoockUpScreenList.Clear()

        DisposingForms = False

    End Sub

    ''' <summary>
    ''' Shows the first window in the panel, then places every other window of ScreenList as a
    ''' document in that same panel. An empty ScreenList makes the index at ScreenList(0) throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub ClearDocks()

        TCommand.Do(TCommand.TCommandTypes.Screen_Logging, "TScreenManager.Reset")

        Dim Firstform As WeifenLuo.WinFormsUI.Docking.DockContent = DirectCast(ScreenList(0), WeifenLuo.WinFormsUI.Docking.DockContent)
        Firstform.Show(dockPanel)

        For i As Integer = 1 To ScreenList.Count - 1
            DirectCast(ScreenList(i), WeifenLuo.WinFormsUI.Docking.DockContent).Show(Firstform.DockPanel, WeifenLuo.WinFormsUI.Docking.DockState.Document)
        Next

    End Sub

    ''' <summary>
    ''' Finds a form by Name in any letter case and returns the first match, cast to DockContent; it
    ''' returns Nothing when none matches.
    ''' </summary>
    Private Function LookUpScreen(list As List(Of Form), name As String) As WeifenLuo.WinFormsUI.Docking.DockContent

        For Each Form As Form In list
            If Form.Name.ToLower = name.ToLower Then
                Return DirectCast(Form, WeifenLuo.WinFormsUI.Docking.DockContent)
            End If
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Walks from the last index to the first because detaching a content can take it out of
    ''' dockPanel.Contents while the loop runs.
    ''' </summary>
    Private Sub ClearDockState()
        For index As Integer = dockPanel.Contents.Count - 1 To 0 Step -1
            DirectCast(dockPanel.Contents(index), WeifenLuo.WinFormsUI.Docking.DockContent).DockPanel = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Copies a workspace layout file from the default workspace to the user workspace if the user
    ''' copy is missing. It then rewrites both files, replacing every "DockPanel" with "Dokpanel"
    ''' and saving as UTF-16. Repeat calls leave the text unchanged, because "Dokpanel" no longer
    ''' contains "DockPanel".
    ''' </summary>
    Private Sub CopyWindowLayout(ByVal fileName As String)
        Dim Source = IO.Path.Combine(Globals.Folders.Path_DefaultWorkspace.FullName, fileName)
        Dim Destination = IO.Path.Combine(Globals.Folders.Path_UserWorkspace.FullName, fileName)
        Dim SourceFile As New FileInfo(Source)
        Dim DestinationFile As New FileInfo(Destination)

        If SourceFile.Exists Then

            If Not DestinationFile.Exists Then 'Kopieren?
                ' Overwrite is False, so an existing user copy is never replaced by the default.
                My.Computer.FileSystem.CopyFile(SourceFile.FullName, DestinationFile.FullName, False)
            End If

            'Workaroud 1008
            DestinationFile.Refresh()
            ' FileInfo caches its state, so the Refresh above is needed for Exists to see a file
            ' that was just copied.
            If DestinationFile.Exists Then
                Dim Str = System.IO.File.ReadAllText(DestinationFile.FullName)
                Str = Str.Replace("DockPanel", "Dokpanel")
                System.IO.File.WriteAllText(DestinationFile.FullName, Str, System.Text.Encoding.Unicode)
            End If

            If SourceFile.Exists Then
                Dim Str = System.IO.File.ReadAllText(SourceFile.FullName)
                Str = Str.Replace("DockPanel", "Dokpanel")
                System.IO.File.WriteAllText(SourceFile.FullName, Str, System.Text.Encoding.Unicode)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Gathers the outputs of every DXGI adapter, lets the user choose a display and scale, and
    ''' opens a new fullscreen view on that output.
    ''' </summary>
    Public Sub Create3DFullScreenWindow()

        Dim FullScreenSettings As New dlgSelectDisplay

        Dim Displaylist As New List(Of Output)
        Dim UsedDisplay As Output = Nothing

        For AdapterIndex As Integer = 0 To Core.Session.V3DEngine.DXGI_Factory.GetAdapterCount - 1

            Dim Adapter9 As Adapter = Session.V3DEngine.DXGI_Factory.GetAdapter(AdapterIndex)

            For DisplayIndex As Integer = 0 To Adapter9.GetOutputCount - 1

                Dim Display = Adapter9.GetOutput(DisplayIndex)
                Displaylist.Add(Display)

            Next

            ' The adapter is released once its outputs have been collected; the outputs themselves
            ' are kept for the dialog.
            Adapter9.Dispose()

        Next

        If Displaylist.Count > 0 Then

            If FullScreenSettings.ShowDialog(MainForm, Displaylist.ToArray) = DialogResult.OK Then

                ' The combo index is used directly as an index into Displaylist, so the dialog
                ' must list the displays in the order they were collected.
                Dim ScreenIndex As Integer = FullScreenSettings.cbDisplay.SelectedIndex
                Dim Display = Displaylist(ScreenIndex)

                Dim ScalingFactor As Single = 1.0F
                ' Index 0 gives 1.0, index 1 gives 0.75 and index 2 gives 0.5; any other index
                ' keeps the 1.0 default.
                Select Case FullScreenSettings.cbResolution.SelectedIndex
                    Case 0
                        ScalingFactor = 1.0F
                    Case 1
                        ScalingFactor = 0.75F
                    Case 2
                        ScalingFactor = 0.5F
                End Select

                ' Any view already open is closed and unhooked before the new one is created.
                CloseFullScreenWindow()
                FullScreenWindow = New V3D.TFullScreenRenderView(Core.Session.V3DEngine, Display, ScalingFactor)
                UsedDisplay = Display
                AddHandler FullScreenWindow.ForceToClose, AddressOf FullScreenWindow_ForceToClose

            End If

        Else
            MsgBoxStyleEx("No Screens found!", "Fullscreen")
        End If

        ' Every output except the one handed to the new view is disposed. When the dialog is
        ' cancelled, UsedDisplay stays Nothing, so all outputs are disposed.
        For Each UnusedDisplay As Output In Displaylist
            If Not UnusedDisplay Is UsedDisplay Then UnusedDisplay.Dispose()
        Next

        FullScreenSettings.Dispose()

    End Sub

    Private Sub FullScreenWindow_ForceToClose(sender As Object, e As EventArgs)
        CloseFullScreenWindow()
    End Sub

    ''' <summary>
    ''' The handler is unhooked before Dispose. When no view is open, the method does nothing.
    ''' </summary>
    Public Sub CloseFullScreenWindow()
        If Not FullScreenWindow Is Nothing Then
            RemoveHandler FullScreenWindow.ForceToClose, AddressOf FullScreenWindow_ForceToClose
            FullScreenWindow.Dispose()
            FullScreenWindow = Nothing
        End If
    End Sub

    ''' <summary>
    ''' When the file is missing, ScreenList keeps its current windows and only their dock areas and
    ''' close behaviour are reapplied.
    ''' </summary>
    Private Sub LoadScreenSchema_new(fileInfo As FileInfo)

        If ScreenList Is Nothing Then
            ScreenList = New List(Of Form)
        End If

        If fileInfo.Exists Then

            ' Every content is detached and ScreenList is emptied before loading, because
            ' DeserializePanelContents refills ScreenList in the order the file lists the windows.
            ClearDockState()
            ScreenList.Clear()

            Dim deserializer As New WeifenLuo.WinFormsUI.Docking.DeserializeDockContent(AddressOf DeserializePanelContents)
            dockPanel.LoadFromXml(fileInfo.FullName, deserializer)

            'Load Render Screen Settings
            LoadSpecialScreenSettings_new(fileInfo)

            'Set Dockpanel
            For Each Screen As WeifenLuo.WinFormsUI.Docking.DockContent In ScreenList
                ' Each loaded window is given the dock panel again after the special settings have
                ' been applied.
                Screen.DockPanel = dockPanel
            Next

        End If

        For Each Screen As WeifenLuo.WinFormsUI.Docking.DockContent In ScreenList

            Screen.DockAreas = WeifenLuo.WinFormsUI.Docking.DockAreas.Float Or WeifenLuo.WinFormsUI.Docking.DockAreas.Document

            Screen.HideOnClose = False

        Next

    End Sub

    ''' <summary>
    ''' Called by the dock library once for each persist string in the file. A persist string equal
    ''' to a lookup window's name, or to the fixed prefix followed by that name, matches in any
    ''' letter case; that window is added to ScreenList and returned.
    ''' </summary>
    Private Function DeserializePanelContents(ByVal screenname As Object) As WeifenLuo.WinFormsUI.Docking.IDockContent
        Dim panelobject As Form = Nothing

        For Each Controller As Form In LoockUpScreenList
            If Controller.Name.ToLower = screenname.ToString.ToLower OrElse ("Depence_2." & Controller.Name).ToLower = screenname.ToString.ToLower Then
                panelobject = Controller

                ScreenList.Add(Controller)

                Return DirectCast(panelobject, WeifenLuo.WinFormsUI.Docking.IDockContent)

            End If
        Next

        ' For a name with no matching lookup window, a message box names it and Nothing is
        ' returned.
        MsgBoxStyleEx("Form not found: " & screenname, vbOKOnly)

        Return Nothing

    End Function

    ''' <summary>
    ''' Compares names case-sensitively, unlike LookUpScreen.
    ''' </summary>
    Private Function IsScreenAvailable(Screenname As String) As Boolean
        For Each Controller As Form In LoockUpScreenList
            If Controller.Name = Screenname Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Adds a WindowSettings node under DockPanel, with one child per render window or 3D preview
    ''' in ScreenList order. Each child is filled by that window's own ToXML.
    ''' </summary>
    Private Sub SaveRenderScreenSettings(File As FileInfo)

        TCommand.Do(TCommand.TCommandTypes.Screen_Logging, "TScreenManager.SaveRenderScreenSettings")

        Dim Doc As New XmlDocument
        Doc.Load(File.FullName)
        Dim NodeDockpanel As XmlNode = XMLIO.GetNode(Doc, "DockPanel")
        Dim NodeScreenSettings As XmlNode = XMLIO.AddNode(NodeDockpanel, "WindowSettings")

        For Each Screen As Form In ScreenList

            'Save RenderSettings for Screens
            If TypeOf (Screen) Is frmScreen_RenderWindow Then

                Dim View As frmScreen_RenderWindow = DirectCast(Screen, frmScreen_RenderWindow)

                Dim NodeScreen As XmlNode = XMLIO.AddNode(NodeScreenSettings, "RenderWindow")

                View.ToXML(NodeScreen)

            End If

            If TypeOf (Screen) Is frmScreen_ShowPreview3D Then
                Dim PrieDreiDWindoew As frmScreen_ShowPreview3D = DirectCast(Screen, frmScreen_ShowPreview3D)
                Dim NodeScreen As XmlNode = XMLIO.AddNode(NodeScreenSettings, "Show3DPreview")
                PrieDreiDWindoew.ToXML(NodeScreen)
            End If

        Next Screen

        Doc.AppendChild(NodeDockpanel)
        Doc.Save(File.FullName)

        Doc = Nothing

    End Sub

    ''' <summary>
    ''' Each settings node is given to the first remaining window of its type, and that window is
    ''' then removed from the working copy. The nth RenderWindow node therefore goes to the nth
    ''' render window in ScreenList; for example, with the render window before the CAD window, the
    ''' first node goes to the render window and the second to the CAD window. The pairing holds
    ''' only while saving and loading list the windows in the same order.
    ''' </summary>
    Private Sub LoadSpecialScreenSettings_new(fileInfo As FileInfo)

        TCommand.Do(TCommand.TCommandTypes.Screen_Logging, "TScreenManager.LoadSpecialScreenSettings")

        Dim tmpList As New List(Of Form)
        ' A copy is used so that removing matched windows does not change ScreenList.
        tmpList.AddRange(ScreenList)

        'Laden der Daten aus dem .Viev-File
        Dim Doc As New XmlDocument
        Doc.Load(fileInfo.FullName)
        Dim NodeDockpanel As XmlNode = XMLIO.GetNode(Doc, "DockPanel")

        If Not (NodeDockpanel Is Nothing) Then

            Dim NodeSettings As XmlNode = XMLIO.GetNode(NodeDockpanel, "WindowSettings")

            If Not NodeSettings Is Nothing Then

                For Each Node As XmlNode In NodeSettings

                    If Node.Name = "RenderWindow" Then

                        Dim Screen As frmScreen_RenderWindow = DirectCast(LookupDockContent(tmpList, GetType(frmScreen_RenderWindow)), frmScreen_RenderWindow)

                        ' Nodes left over once no window of the matching type remains are skipped.
                        If Not Screen Is Nothing Then
                            tmpList.Remove(Screen)
                            Screen.FromXML(Node)
                        End If
                    End If

                    If Node.Name = "Show3DPreview" Then

                        Dim Screen As frmScreen_ShowPreview3D = DirectCast(LookupDockContent(tmpList, GetType(frmScreen_ShowPreview3D)), frmScreen_ShowPreview3D)

                        If Not Screen Is Nothing Then
                            tmpList.Remove(Screen)
                            Screen.FromXML(Node)
                        End If
                    End If

                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Matches only the exact runtime type, so a subclass of the requested type is not returned.
    ''' </summary>
    Private Function LookupDockContent(list As List(Of Form), type As Type) As Form
        For Each content As Form In list
            If content.GetType = type Then Return content
        Next
        Return Nothing
    End Function

    Private Function InstanceClass(ByVal classString As String) As Object
        ' When the type name cannot be resolved, Type.GetType returns Nothing and CreateInstance
        ' throws ArgumentNullException.
        Return System.Activator.CreateInstance(System.Type.GetType(classString))
    End Function

End Class

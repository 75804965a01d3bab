' Core holds the application's shared state (main form, current session, GUI action objects, start
' mode) and drives startup, session switching and shutdown. InitCore must run first with the main
' form: it registers the UI thread, prepares folders, checks the license, loads settings and
' starts audio and the timer. OpenSession closes any current session, builds a TSession or
' TSession_AssetBuilder based on the start mode, and rebuilds the GUI action objects. CloseSession
' releases the session, compacts memory and resets events, and Dispose tears everything down at
' exit.
Imports V3D.Rentelin.UI
Imports V3D
Imports Rentelin.Shared
Imports Rentelin.Shared.UI
Imports SlimDX
Imports Globals
Imports Globals.D2Dng
Imports V3D.Rentelin.UI.Docking
Imports System.Runtime.InteropServices
Imports Rentelin.SharedHelper

Public Class Core

#Region "Own VarNames"

    ''' <summary>
    ''' Only Depence2 makes OpenSession create a plain TSession; every other mode creates a
    ''' TSession_AssetBuilder.
    ''' </summary>
    Enum SessionStartModes
        Depence2
        FixtureBuilder
        ModelBuilder
        MaterialBuilder
    End Enum

    ''' <summary>
    ''' Written at the start of each OpenSession call, before the session exists, so it keeps the
    ''' requested mode even when that open fails.
    ''' </summary>
    Private Shared mSessionStartMode As SessionStartModes

    Friend Shared mutex As System.Threading.Mutex

#End Region

#Region "Init Core"

    <DllImport("linetD2_x64.dll")>
    Private Shared Function Init2() As Boolean
    End Function
    <DllImport("linetD2_x64.dll")>
    Private Shared Function CheckVersion() As Boolean
    End Function
    <DllImport("linetD2_x64.dll")>
    Private Shared Function CheckActivation() As Boolean
    End Function
    <DllImport("linetD2_x64.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function Activate(ByVal aName As String, ByVal aEmail As String) As Boolean
    End Function

    ''' <summary>
    ''' Runs the native checks in order and stops at the first failure. A failed Init2 returns False
    ''' with no message, and a failed version check asks for the dongle. A missing activation opens
    ''' dlgActivate; cancelling returns False, otherwise the result of Activate with the entered
    ''' name and email is returned.
    ''' </summary>
    Private Shared Function CheckProtection() As Boolean
        If Not Init2() Then
            Return False
        End If

        If Not CheckVersion() Then
            MsgBox(TLanguage.Tra("Please insert your Depence² License Dongle."), vbOKOnly + vbInformation, TLanguage.Tra("Dongle"))
            Return False
        End If

        If Not CheckActivation() Then
            Dim dlg As New dlgActivate
            If dlg.ShowDialog = DialogResult.OK Then
                If Activate(dlg.aName, dlg.aEmail) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End If

        Return True

    End Function


    Public Shared SpaceMouse As TSpaceMouse

    ''' <summary>
    ''' MainForm is assigned before InitCore_2_Folders because that step passes MainForm.Handle to
    ''' the audio library. If folders or the license fail, False is returned and WaitingService and
    ''' the timer are never started.
    ''' </summary>
    Public Shared Function InitCore(ByVal MainFormObject As Form) As Boolean
        MainForm = MainFormObject
        TEvent.InitUIThread(MainFormObject)

        SpaceMouse = New TSpaceMouse

        EngineCore.MainForm = MainFormObject

        If Not InitCore_2_Folders() Then
            Return False
        End If

        WaitingService.Init()

        HighPerformanceTimer.Start()

        Return True

    End Function


    ''' <summary>
    ''' TCommand.Init needs the log folder, so InitCore_2_Folders runs it only after the folders are
    ''' ready. Global settings are loaded before the first GUI action objects are created.
    ''' </summary>
    Private Shared Function InitCore_2_Folders() As Boolean

        If Not Globals.Folders.InitFolders() Then Return False

        If Not CheckProtection() Then
            MsgBox(TLanguage.Tra("Your License could not be verified. Please contact support."))
            Return False
        End If

        D2Dng.Init()

        TCommand.Init(Globals.Folders.Path_LogFiles, Application.ProductName)

        TCommand.Do(TCommand.TCommandTypes.UI_Doing, "Depence 2 - Startup...")
        TCommand.Do(TCommand.TCommandTypes.UI_Doing, "Init folders...")

        TCommand.Do(TCommand.TCommandTypes.UI_Doing, "Load Global Settings..")

        Globals.ProjectBrowserInfo.LoadLastProjectInfo()
        Globals.GlobalSettings.Load()

        GUIAction3D = New TGUIActions3D

        GUIActionControl = New TGUIActionControl

        TCommand.Do(TCommand.TCommandTypes.UI_Doing, "Init Audio Drivers...")
        Helper.BassAudio.Initialize(MainForm.Handle)

        Linet.Init()
        Globals.MathHelper.Init()
        MyCursors.Load()

        Return True

    End Function

    ''' <summary>
    ''' The session is closed before the GUI action objects are disposed, mirroring the order in
    ''' OpenSession. The final log line is written after all devices are released.
    ''' </summary>
    Public Shared Sub Dispose()


        If Not Session Is Nothing Then CloseSession()

        If Not GUIAction3D Is Nothing Then
            GUIAction3D.Dispose()
            GUIAction3D = Nothing
        End If

        If Not GUIActionControl Is Nothing Then
            GUIActionControl.Dispose()
            GUIActionControl = Nothing
        End If

        HighPerformanceTimer.Reset()
        HighPerformanceTimer.Stop()

        Helper.BassAudio.Dispose()
        SpaceMouse.CloseDevice()

        TCommand.Do(TCommand.TCommandTypes.UI_Doing, "Core Disposed")

    End Sub


#End Region


#Region "Open Session"


    Public Shared MainForm As frmMain
    Public Shared Session As TSession

    ''' <summary>
    ''' Either failure path closes the half-built session and returns False, leaving Session as
    ''' Nothing and the previous GUI action objects in place.
    ''' </summary>
    Public Shared Function OpenSession(ProjectFile As IO.FileInfo, Optional StartMode As SessionStartModes = SessionStartModes.Depence2) As Boolean

        TCommand.Do(TCommand.TCommandTypes.UI_Doing, "")
        TCommand.Do(TCommand.TCommandTypes.UI_Doing, "------------------------------ TCore.OpenSession")

        mSessionStartMode = StartMode

        ' The dock panel stays hidden while sessions are switched; on either failure path below it
        ' is not shown again.
        ' The empty session that frmMain leaves after a close has no screens to hide.
        If Not Session Is Nothing AndAlso Session.ScreenManager IsNot Nothing Then
            Session.ScreenManager.Dockpanel_Hide()
        End If

        ' Does nothing when no session exists, as on the first open.
        CloseSession()

        If mSessionStartMode = SessionStartModes.Depence2 Then
            Session = New TSession
        Else
            Session = New TSession_AssetBuilder
        End If


        If Not Session.Init(ProjectFile, StartMode) Then
            CloseSession()
            Return False
        End If

        If Session.Project Is Nothing Then
            CloseSession()
            Return False
        End If

        ' After every successful open, the action objects are replaced with fresh instances,
        ' including those first created in InitCore_2_Folders.
        If Not GUIAction3D Is Nothing Then
            GUIAction3D.Dispose()
            GUIAction3D = Nothing
        End If

        If Not GUIActionControl Is Nothing Then
            GUIActionControl.Dispose()
            GUIActionControl = Nothing
        End If

        GUIAction3D = New TGUIActions3D

        GUIActionControl = New TGUIActionControl

        TCommand.Do(TCommand.TCommandTypes.UI_Doing, "------------------------------ End of TCore.OpenSession")
        TCommand.Do(TCommand.TCommandTypes.UI_Doing, "")

        ' Session cannot be Nothing here, because both failure paths have already returned.
        If Not Session Is Nothing Then
            Session.ScreenManager.Dockpanel_Show()
        End If

        Return True

    End Function


    Public Shared ReadOnly Property SessionStartMode As SessionStartModes
        Get
            Return mSessionStartMode
        End Get
    End Property

    ''' <summary>
    ''' Returns at once when there is no session, so repeated calls are harmless.
    ''' </summary>
    Public Shared Sub CloseSession()

        If Session Is Nothing Then Return

        TCommand.Do(TCommand.TCommandTypes.UI_Doing, "")
        TCommand.Do(TCommand.TCommandTypes.UI_Doing, "----------------TCore.CloseSession")

        Session.Close()

        Session = Nothing

        ' Set to an empty string, not back to the initial "project.depence".
        CurrentProjectFileTitle = ""

        ' CompactOnce applies to the next full collection only, so the GC.Collect that follows
        ' compacts the large object heap once, and the runtime then restores the default mode.
        Runtime.GCSettings.LargeObjectHeapCompactionMode = Runtime.GCLargeObjectHeapCompactionMode.CompactOnce
        GC.Collect()

        'Reset Events
        TEvent.Raise_AfterCloseSession(Nothing)
        ' Disposed only after AfterCloseSession is raised, so subscribers receive that last event
        ' before the handlers are reset.
        TEvent.Dispose()

        TCommand.Do(TCommand.TCommandTypes.UI_Doing, "----------------End Of  TCore.CloseSession")
        TCommand.Do(TCommand.TCommandTypes.UI_Doing, "")

    End Sub

    ''' <summary>
    ''' Holds this value only until the first CloseSession clears it.
    ''' </summary>
    Public Shared CurrentProjectFileTitle As String = "project.depence"


    Public Shared GUIAction3D As TGUIActions3D
    Public Shared GUIActionControl As TGUIActionControl

#End Region

    Public Shared CURRENT_MAJOR_VERSION = 2

    Public Shared Sub Raise_WindowVisibleChange(ByVal Window As Form)
        TEvent.Raise_WindowVisibleChange(Nothing, Window)
    End Sub

    ''' <summary>
    ''' Passes straight through to Helpers.DialogFunctions with the same defaults.
    ''' </summary>
    Public Shared Function ShowMessage(ByVal Text As String, Optional ByVal Caption As String = "", Optional ByVal Buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal Icon As MessageBoxIcon = MessageBoxIcon.None) As DialogResult
        Return Helpers.DialogFunctions.ShowMessage(Text, Caption, Buttons, Icon)
    End Function

    ''' <summary>
    ''' Logs the text as an Error, then shows it with the Critical icon added to the caller's style
    ''' by Or.
    ''' </summary>
    Public Shared Function ShowError(ByVal Text As String, ByVal Style As MsgBoxStyle, ByVal Title As Object) As DialogResult
        TCommand.Do(TCommand.TCommandTypes.Error, Text)
        Return Helpers.DialogFunctions.ShowMsgBox(Text, Style Or MsgBoxStyle.Critical, Title)
    End Function

    ''' <summary>
    ''' Writes to the log at Fyi level and shows no dialog.
    ''' </summary>
    Public Shared Sub LogWarning(ByVal Text As String)
        TCommand.Do(TCommand.TCommandTypes.Fyi, Text)
    End Sub


    Public Shared AssetBuilderUser As AssetBuilderCertificate

End Class

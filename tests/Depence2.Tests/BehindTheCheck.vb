Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization
Imports Depence_2

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

' The program's start stops at the licence dongle check in Core.CheckProtection, which calls a
' Windows library that is not here; nothing passes that check. The tests begin behind it: they
' build frmMain as its constructor does up to the check, then do what Core.InitCore and frmMain's
' constructor do after it.
Friend Module BehindTheCheck

    Private mainForm As frmMain

    ''' <summary>
    ''' The texts of the modal dialogs that the program opened during the tests; each is closed
    ''' (answered Cancel) so that no test waits for a user.
    ''' </summary>
    Friend ReadOnly Dialogs As New List(Of String)

    ''' <summary>
    ''' A test that expects a dialog answers it here, as a user would; True when it did.
    ''' </summary>
    Friend Answer As Func(Of Form, Boolean)
    Private watch As Threading.Timer

    Friend Function Start() As frmMain
        If watch Is Nothing Then watch = New Threading.Timer(AddressOf CloseDialogs, Nothing, 200, 200)
        ' The last test's drawing objects are finalized before this one draws: Mono's GDI+ library
        ' can corrupt its heap when a finalizer frees one while the UI thread draws.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        SyncLock Dialogs
            Dialogs.Clear()
        End SyncLock
        If mainForm IsNot Nothing Then
            ' Each test starts in the first workspace, as the program does.
            mainForm.WorkSpaceSelector.SelectedIndex = 0
            Return mainForm
        End If
        Dim form As frmMain = CType(FormatterServices.GetUninitializedObject(GetType(frmMain)), frmMain)
        Try
            GetType(frmMain).GetConstructor(Type.EmptyTypes).Invoke(form, Nothing)
            Throw New InvalidOperationException("The licence check was passed.")
        Catch ex As TargetInvocationException When TypeOf ex.InnerException Is DllNotFoundException
            ' The dongle check stopped the constructor, as it stops the program's start.
        End Try

        ' Core.InitCore after the check.
        Globals.D2Dng.Init()
        Rentelin.Shared.TCommand.Init(Globals.Folders.Path_LogFiles, "Depence2.Tests")
        Globals.ProjectBrowserInfo.LoadLastProjectInfo()
        Globals.GlobalSettings.Load()
        Core.GUIAction3D = New TGUIActions3D
        Core.GUIActionControl = New TGUIActionControl
        WaitingService.Init()
        ' The tests run no message loop, so the busy watch would take every pause for a hung UI.
        WaitingService.Enabled = False

        ' frmMain's constructor after InitCore.
        For Each routine In {"SetBuildningVersion", "Init", "InitCoreEvents", "SetCaption"}
            Invoke(form, routine)
        Next
        Invoke(form, "MenueEnabled", False)
        form.WorkSpaceSelector.Items.Clear()
        For Each mode In {frmMain.CurrentScreen.ConstructionMode, frmMain.CurrentScreen.ShowMode, frmMain.CurrentScreen.AnimationMode, frmMain.CurrentScreen.HardwareMode}
            form.WorkSpaceSelector.Items.Add(New DControls.LinedTabSelectorItem(mode.ToString, mode))
        Next
        form.WorkSpaceSelector.SelectedIndex = 0
        Invoke(form, "InitBrowser")
        mainForm = form
        Return form
    End Function

    Private Sub CloseDialogs(ByVal state As Object)
        For Each f As Form In OpenForms()
            If f.Modal AndAlso f.IsHandleCreated Then
                f.BeginInvoke(New MethodInvoker(
                    Sub()
                        If Not f.Visible Then Return
                        Try
                            If Answer IsNot Nothing AndAlso Answer(f) Then Return
                        Catch ex As Exception
                            ' A failing answer must not leave the dialog open: it is cancelled below.
                            SyncLock Dialogs
                                Dialogs.Add("Answer failed: " & ex.Message)
                            End SyncLock
                        End Try
                        SyncLock Dialogs
                            Dialogs.Add(f.Text & ": " & String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                        End SyncLock
                        f.DialogResult = DialogResult.Cancel
                    End Sub))
            End If
        Next
    End Sub

    ''' <summary>
    ''' A copy of the open forms. The progress window opens and closes on a thread of its own, so
    ''' the list may change while it is copied; it is then copied again.
    ''' </summary>
    Friend Function OpenForms() As List(Of Form)
        Do
            Try
                Return Application.OpenForms.Cast(Of Form)().ToList()
            Catch ex As InvalidOperationException
            End Try
        Loop
    End Function

    Friend Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Friend Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    Friend Function NewProjectFile() As FileInfo
        Dim folder As String = Path.Combine(Path.GetTempPath(), "Depence2Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return New FileInfo(Path.Combine(folder, "Show.depence"))
    End Function

End Module

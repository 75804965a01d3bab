Imports System.IO
Imports System.Reflection
Imports System.Runtime.Serialization
Imports Depence_2
Imports V3D
Imports V3D.Objects
Imports Xunit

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

    ' ---- What the test classes do as a user in the program ----

    ''' <summary>Saves the open asset under the name in a new folder, closes it and opens the file again, through the File (Asset) menu.</summary>
    Friend Sub SaveAssetCloseAndOpenAgain(ByVal main As frmMain, ByVal name As String)
        Dim target As String = Path.Combine(Path.GetDirectoryName(NewProjectFile().FullName), name)
        Answer = Function(f) PickFile(f, target, "Save")
        Click(main.FileAssetToolStripMenuItem, main.SaveAsAssetToolStripMenuItem)
        Click(main.FileAssetToolStripMenuItem, main.CloseAssetToolStripMenuItem)
        Answer = Function(f) PickFile(f, target, "Open")
        Click(main.FileAssetToolStripMenuItem, main.OpenAssetToolStripMenuItem)
    End Sub

    ''' <summary>File > Save of the open project, then its file opened again as a recent project.</summary>
    Friend Sub SaveAndOpenAgain(ByVal file As FileInfo)
        Assert.True(Core.GUIActionControl.SaveProject())
        file.Refresh()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
    End Sub

    ''' <summary>The session's screen of the type, as its screen manager pools it.</summary>
    Friend Function Screen(Of T As Form)() As T
        Return Core.Session.ScreenManager.LoockUpScreenList.OfType(Of T)().Single()
    End Function

    ''' <summary>The view of the first render window.</summary>
    Friend Function RenderView() As TRenderViewControl
        Dim render = Core.Session.ScreenManager.LoockUpScreenList.OfType(Of frmScreen_RenderWindow)().First()
        Return AllControls(render).OfType(Of TRenderViewControl)().First()
    End Function

    Friend ReadOnly Property Selection As TSelectionManager
        Get
            Return Core.Session.Project.SelectionManager
        End Get
    End Property

    Friend Sub SelectOnly(ParamArray objects As TNullObject())
        Selection.Selection_Clear(Nothing, False)
        Selection.Selection_Add(Nothing, objects.ToList(), True)
    End Sub

    Friend Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ''' <summary>A click of the mouse button at the point of the control.</summary>
    Friend Sub Click(ByVal c As Control, ByVal p As Point, Optional ByVal button As MouseButtons = MouseButtons.Left)
        Invoke(c, "OnMouseDown", New MouseEventArgs(button, 1, p.X, p.Y, 0))
        Invoke(c, "OnMouseUp", New MouseEventArgs(button, 1, p.X, p.Y, 0))
    End Sub

    ''' <summary>Opens the menu (and the submenus on the way) and clicks the item, as a user.</summary>
    Friend Sub Click(ByVal menu As ToolStripMenuItem, ByVal item As ToolStripMenuItem)
        OpenMenu(menu)
        Dim owner = TryCast(item.OwnerItem, ToolStripMenuItem)
        If owner IsNot Nothing AndAlso owner IsNot menu Then OpenMenu(owner)
        Assert.True(item.Enabled, item.Text & " is disabled.")
        item.PerformClick()
    End Sub

    Friend Function OpenMenu(ByVal menu As ToolStripMenuItem) As ToolStripItemCollection
        Assert.True(menu.Available, menu.Text & " is not shown.")
        Invoke(menu, "OnDropDownShow", EventArgs.Empty)
        Return menu.DropDownItems
    End Function

    ''' <summary>Answers the next input box with the text, pressing OK.</summary>
    Friend Sub TypeIn(ByVal text As String)
        Answer = Function(f)
                     Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                     If box Is Nothing Then Return False
                     box.Text = text
                     f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                     Return True
                 End Function
    End Sub

    ''' <summary>Answers the next dialog of the type with the named button, as a user would.</summary>
    Friend Sub Press(Of T As Form)(ByVal button As String)
        Answer = Function(f)
                     If Not TypeOf f Is T Then Return False
                     Find(Of Button)(f, button).PerformClick()
                     Return True
                 End Function
    End Sub

    ''' <summary>Presses the button with the text, as in a message box; a message box's text is kept in messages.</summary>
    Friend Function PressText(ByVal f As Form, ByVal text As String, Optional ByVal messages As List(Of String) = Nothing) As Boolean
        Dim button = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = text)
        If button Is Nothing Then Return False
        Dim message = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If messages IsNot Nothing AndAlso message IsNot Nothing Then messages.Add(CStr(message.GetValue(f)))
        button.PerformClick()
        Return True
    End Function

    Private pickingIn As Form
    Private pickingSince As Date

    ''' <summary>Types the file name into a file dialog and presses its Open or Save button.</summary>
    Friend Function PickFile(ByVal f As Form, ByVal name As String, ByVal button As String) As Boolean
        Dim box = AllControls(f).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        If box Is Nothing OrElse Not AllControls(f).OfType(Of Button)().Any(Function(b) b.Text.Replace("&", "") = button) Then Return False
        ' Mono's file dialog draws the thumbnails of the folder's images on a thread of its own that
        ' calls into the window, and closing the dialog while that thread waits on it hangs both: the
        ' name is typed once the dialog has stood half a second, as a user's would be.
        If f IsNot pickingIn Then
            pickingIn = f
            pickingSince = Date.Now
        End If
        If Date.Now - pickingSince < TimeSpan.FromSeconds(0.5) Then Return True
        pickingIn = Nothing
        box.Text = name
        Return PressText(f, button)
    End Function

    ''' <summary>
    ''' Opens the editor of the row with the label in the grid, as the user does: a drop-down is
    ''' kept, a panel of buttons has the button with the index pressed, or the entry pick of its list clicked.
    ''' </summary>
    Friend Function OpenRow(ByVal grid As SNPropertyGrid, ByVal label As String, Optional ByVal button As Integer = 0, Optional ByVal pick As String = Nothing) As RowEditor
        Dim inner = grid.Grid.Controls.OfType(Of PropertyGrid)().Single()
        Dim row = GridRow(grid, label)
        inner.SelectedGridItem = row
        Dim editor = DirectCast(row.PropertyDescriptor.GetEditor(GetType(Drawing.Design.UITypeEditor)), Drawing.Design.UITypeEditor)
        Assert.True(editor IsNot Nothing, label & " has no editor.")
        Dim service As New RowEditor With {.Index = button, .Pick = pick}
        editor.EditValue(Nothing, service, row.Value)
        Return service
    End Function

    ''' <summary>The row with the label in the grid.</summary>
    Friend Function GridRow(ByVal grid As SNPropertyGrid, ByVal label As String) As GridItem
        Dim root = grid.Grid.Controls.OfType(Of PropertyGrid)().Single().SelectedGridItem
        While root.Parent IsNot Nothing
            root = root.Parent
        End While
        Return GridItems(root).First(Function(i) i.Label = label)
    End Function

    Private Function GridItems(ByVal item As GridItem) As IEnumerable(Of GridItem)
        Return item.GridItems.Cast(Of GridItem)().SelectMany(Function(x) {x}.Concat(GridItems(x)))
    End Function

    ''' <summary>The editor service of a row that OpenRow opened.</summary>
    Friend Class RowEditor
        Implements IServiceProvider, System.Windows.Forms.Design.IWindowsFormsEditorService

        Friend Index As Integer
        Friend Pick As String
        Friend DroppedDown As Control

        Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
            Return Me
        End Function

        Public Sub DropDownControl(ByVal control As Control) Implements System.Windows.Forms.Design.IWindowsFormsEditorService.DropDownControl
            DroppedDown = control
            Dim buttons = AllControls(control).OfType(Of Button)().ToList()
            If Pick IsNot Nothing Then
                Dim list = AllControls(control).OfType(Of ListBox)().Single()
                list.SelectedIndex = list.FindStringExact(Pick)
                Invoke(list, "OnClick", EventArgs.Empty)
            ElseIf buttons.Count > 0 Then
                buttons(Index).PerformClick()
            End If
        End Sub

        Public Sub CloseDropDown() Implements System.Windows.Forms.Design.IWindowsFormsEditorService.CloseDropDown
        End Sub

        Public Function ShowDialog(ByVal dialog As Form) As DialogResult Implements System.Windows.Forms.Design.IWindowsFormsEditorService.ShowDialog
            Return dialog.ShowDialog()
        End Function
    End Class

End Module

''' <summary>A test class whose every test runs in a new project of its own, opened as a recent project.</summary>
Public MustInherit Class OpenProjectTests
    Implements IDisposable

    Protected ReadOnly main As frmMain

    Protected Sub New()
        main = BehindTheCheck.Start()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        BehindTheCheck.Dialogs.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        BehindTheCheck.Answer = Nothing
        Core.CloseSession()
    End Sub

End Class

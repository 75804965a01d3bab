' Menu handlers for the main form covering help links, debug and tool windows, VR, control
' hardware, scene objects and language files. Most handlers do one of three things: open a window
' owned by this form, pass a URL to the shell, or hand the action to Core.GUIAction3D,
' Core.Session or the V3D engine. The handlers share no state of their own beyond the menu items.
' The World Space item is kept in step with the engine: the Tools menu refreshes its check mark
' when it opens, and a click pushes the mark back to the engine and raises an event. Fixture mode
' edits run with all engine threads paused, while the DirectX object walk pauses only the 3D
' thread.
Imports V3D
Imports Depence_2.Globals
Imports Rentelin
Imports Rentelin.UI.WinForms

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.

    Private Sub FixtureDebugToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FixtureDebugToolStripMenuItem.Click
        ' Show(Me) makes the main form the owner, so the debug window stays above it and closes
        ' with it, while this handler returns at once.
        Dim form As New frmFixtureDebug()
        form.Show(Me)
    End Sub


    Private Sub Cleanup3DResourcesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Cleanup3DResourcesToolStripMenuItem.Click
        ' The cleanup is left entirely to Core.GUIAction3D; this form keeps no record of which
        ' resources were freed.
        Core.GUIAction3D.CleanUpProjectRessources()
    End Sub


    Private Sub TestFormAnzeigenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TestFormAnzeigenToolStripMenuItem.Click
        Dim F As New frmTestTools()
        F.Show(Me)
    End Sub


    Private Sub TechnicalSupportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TechnicalSupportToolStripMenuItem.Click
        ' Process.Start with a URL hands it to the shell, which opens it in the default browser;
        ' nothing here catches a failure to launch.
        System.Diagnostics.Process.Start("https://www.vendor.example/support/help-center/")
    End Sub


    Private Sub RentelinOnlineToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RentelinOnlineToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://www.vendor.example")
    End Sub

    Private Sub DConnexionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DConnexionToolStripMenuItem.Click
        Dim dlg As New dlgSpaceMouse()
        dlg.Show(Me)
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        System.Diagnostics.Process.Start("https://help.product.example")
    End Sub

    Private Sub FrontalTextureMapperToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FrontalTextureMapperToolStripMenuItem.Click
        Core.GUIAction3D.FrontalMappingTool()
    End Sub

    Private Sub FixtureProjectUpdateToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FixtureProjectUpdateToolStripMenuItem.Click
        Dim form As New frmUpdateFixturesFromLibrary()
        ' ShowDialog, unlike the Show calls elsewhere in this file, blocks until the update form
        ' closes, so the main form cannot be used while fixtures are updated from the library.
        form.ShowDialog(Me)
    End Sub

    Private Sub TranslatorStartApplicationScanToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TranslatorStartApplicationScanToolStripMenuItem.Click
        ' This handler only tells the user, in German, that multilingual support is switched off
        ' and which constant in Translator controls it; no scan starts.
        Rentelin.Messaging.Message.Show("Die Mehrspachigkeit is aktuell deaktiviert.  " &
                                            "In der Klasse Translator muss die Konstante 'TRANSLATION_ENABLED' auf True gesetzt werden!", MsgBoxStyle.Information, Nothing)
        Exit Sub
    End Sub

    Private Sub SaveLanguageFile()
        Dim di As New IO.DirectoryInfo(Application.StartupPath)
        ' The file is resolved four folder levels above the startup folder, e.g. a startup folder
        ' C:\a\b\c\d\bin gives C:\a\Languages\depence.lng.
        Dim f As New System.IO.FileInfo(di.FullName & "\..\..\..\..\Languages\depence.lng")
        V3D.Translator.Save(f)
    End Sub

    Private Sub LoadLanguageFile()
        Dim di As New IO.DirectoryInfo(Application.StartupPath)
        Dim f As New System.IO.FileInfo(di.FullName & "\..\..\..\..\Languages\depence.lng")
        ' The file four levels up is used when it exists; otherwise the copy in
        ' Globals.Folders.Path_LanguageFile is loaded without an existence check, so the outcome
        ' for a missing file is up to Translator.Load.
        If f.Exists Then
            V3D.Translator.Load(f)
            Exit Sub
        Else
            f = New System.IO.FileInfo(System.IO.Path.Combine(Globals.Folders.Path_LanguageFile.FullName, "depence.lng"))
            V3D.Translator.Load(f)
        End If
    End Sub

    Private Sub TranslatorEditLanguagesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TranslatorEditLanguagesToolStripMenuItem.Click
        ' Like the scan item, editing languages only shows the disabled-translation notice and
        ' returns.
        Rentelin.Messaging.Message.Show("Die Mehrspachigkeit is aktuell deaktiviert.  " &
                                            "In der Klasse Translator muss die Konstante 'TRANSLATION_ENABLED' auf True gesetzt werden!", MsgBoxStyle.Information, Nothing)
        Exit Sub
    End Sub

    Private Sub frmMain_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Load fires after the designer code has built the controls, so TranslateForm receives the
        ' form with its menus and controls already in place.
        V3D.Translator.TranslateForm(Me)
    End Sub


    Private Sub WorldSpaceToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles WorldSpaceToolStripMenuItem.Click
        ' The engine is set first, and then the event carries the same checked value to listeners.
        Core.GUIAction3D.SetWorldSpace(Me.WorldSpaceToolStripMenuItem.Checked)
        V3D.TEvent.Raise_EditorWorldSpaceWasChanged(sender, Me.WorldSpaceToolStripMenuItem.Checked)
    End Sub

    Private Sub ToolsToolStripMenuItem_DropDownOpening(sender As System.Object, e As System.EventArgs) Handles ToolsToolStripMenuItem.DropDownOpening
        ' Reading the engine value each time the menu opens keeps the check mark correct even when
        ' world space was changed from somewhere other than this item.
        Me.WorldSpaceToolStripMenuItem.Checked = Core.Session.V3DEngine.Toolset.WorldSpace
    End Sub

    Private Sub StartVRToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StartVRToolStripMenuItem.Click
        Core.Session.V3DEngine.Init_VR()
    End Sub

    Private Sub StopVRToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StopVRToolStripMenuItem.Click
        Core.Session.V3DEngine.ShutDown_VR()
    End Sub

    Private Sub VRPathSettingsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VRPathSettingsToolStripMenuItem.Click
        ' The VR view's render path reaches the settings panel through an event rather than by
        ' setting it directly.
        V3D.TEvent.Raise_DisplayExternalObjectInSettings(Me, Core.Session.V3DEngine.VREngine.View.RenderPath, True)
    End Sub


    Private Sub SaveToolStripMenuItem_CheckStateChanged(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.CheckStateChanged

    End Sub

    Private Sub FullscreenSettingsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FullscreenSettingsToolStripMenuItem.Click
        ' A render path exists to show only while a fullscreen window is open; otherwise the click
        ' does nothing.
        If Core.Session.ScreenManager.FullScreenWindow IsNot Nothing Then
            V3D.TEvent.Raise_DisplayExternalObjectInSettings(Me, Core.Session.ScreenManager.FullScreenWindow.View.RenderPath, True)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves two menu items, and each click opens its own new DMX output window.
    ''' </summary>
    Private Sub DMXChannelDebugToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles DMXChannelDebugToolStripMenuItem1.Click, DMXChannelDebugToolStripMenuItem.Click
        Dim frmDebugDMXOut As New frmGraphicDMXOut()
        frmDebugDMXOut.Show(Me)
    End Sub

    Private Sub ShowcontrolDebugToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShowcontrolDebugToolStripMenuItem.Click
        Dim frmDebugger As New frmDebuggerControlPropertys()
        frmDebugger.Show(Me)
    End Sub

    Private Sub StartControlToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StartControlToolStripMenuItem.Click
        ' Connect and Disconnect act on whatever device HardwareManager currently holds; when it
        ' holds none, the click is ignored.
        If Core.Session.Project.HardwareManager.CurrentDevice IsNot Nothing Then Core.Session.Project.HardwareManager.CurrentDevice.Connect()
    End Sub

    Private Sub StopControlToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles StopControlToolStripMenuItem.Click
        If Core.Session.Project.HardwareManager.CurrentDevice IsNot Nothing Then Core.Session.Project.HardwareManager.CurrentDevice.Disconnect()
    End Sub

    Private Sub ControlDebugSettingsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ControlDebugSettingsToolStripMenuItem.Click
        Dim frm As New frmDebugSettings()
        ' The property grid edits the device object itself, so changed properties apply to the
        ' live device; with no device the grid is given Nothing and shows no properties.
        frm.PropertyGrid1.SelectedObject = Core.Session.Project.HardwareManager.CurrentDevice
        frm.Show(Me)
    End Sub

    ''' <summary>
    ''' Patches the selected fixtures, as fixtures added from the library are patched.
    ''' </summary>
    Private Sub AutoPatchToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AutoPatchToolStripMenuItem.Click
        ' OfType narrows the selection to fixtures, so other selected objects are skipped and an
        ' empty list is passed when no fixture is selected.
        Dim Fixtures As List(Of V3D.Objects.TFixture) = Core.Session.Project.SelectionManager.SelectedObjects().Values.OfType(Of V3D.Objects.TFixture).ToList()
        Core.Session.Project.FixturePatchManager.AutoPatch(Fixtures, 0, 1, 0, 101, True)
    End Sub

    Private Sub PositionCameraToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PositionCameraToolStripMenuItem.Click
        ' AddSceneObject's result is taken as a TPositionCamera so that interpolation can be
        ' switched off right after the camera is created.
        Dim cam As V3D.Objects.TPositionCamera = Core.GUIAction3D.AddSceneObject(GetType(V3D.Objects.TPositionCamera), True, True)
        cam.NoCameraInterpolation = True
    End Sub

    Private Sub BillboardToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BillboardToolStripMenuItem.Click
        Core.GUIAction3D.AddSceneObject(GetType(V3D.Objects.TBillboard), True, True)
    End Sub

    Private Sub RemoveUnusedModesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RemoveUnusedModesToolStripMenuItem.Click

        ' All engine threads are paused while mode lists change, so no other thread sees a
        ' fixture's Modes half edited; the matching ResumeThread_All follows the loop.
        V3D.ThreadSync.PauseThread_All()
        For Each obj As V3D.Objects.TNullObject In Core.Session.Project.SelectionManager.SelectedObjects().Values
            If TypeOf obj Is V3D.Objects.TFixture Then
                Dim fx As V3D.Objects.TFixture = obj
                ' Each fixture keeps only its PatchedMode, e.g. a fixture with modes A, B and C
                ' patched in B ends up with just B; selected objects that are not fixtures are
                ' left untouched.
                fx.Modes.Clear()
                fx.Modes.Add(fx.PatchedMode)
            End If
        Next
        V3D.ThreadSync.ResumeThread_All()

        ' The confirmation appears after the threads are resumed, whether or not any fixture was
        ' selected.
        Rentelin.Messaging.Message.Show("Done", MsgBoxStyle.Information, Nothing)
    End Sub

    Private Sub TrackerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TrackerToolStripMenuItem.Click
        Dim F As New dlgTracker()
        F.Show(Me)
    End Sub

    Private Sub MIDIMonitorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MIDIMonitorToolStripMenuItem.Click
        Dim f As New frmTool_MidiMonitor()
        f.Show(Me)
    End Sub

    Private Sub CalculateSurfaceNormalsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CalculateSurfaceNormalsToolStripMenuItem.Click
        Core.GUIAction3D.CalcSurfaceNormals()
    End Sub

    Private Sub OnlineTutorialsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OnlineTutorialsToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://www.youtube.com/channel/CHANNEL_ID")
    End Sub

    Private Sub CameraSelectorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CameraSelectorToolStripMenuItem.Click
        Core.GUIAction3D.AddSceneObject(GetType(V3D.Objects.TCameraSelector), True, True)
    End Sub

    Private Sub ConnectToRentelinAccountToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ConnectToRentelinAccountToolStripMenuItem.Click
        Dim dlg As New dlgConnectAccount()
        dlg.Show(Me)
    End Sub

    Private Sub DXObjectsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DXObjectsToolStripMenuItem.Click
        ' Only the 3D thread is paused while the SlimDX object table is enumerated, and it is
        ' resumed right after the loop.
        V3D.ThreadSync.PauseThread_3D_Only()
        Dim dict As New Dictionary(Of String, List(Of Object))()

        For Each dxobj As SlimDX.ComObject In SlimDX.ObjectTable.Objects
            Dim lst As List(Of Object)
            ' Live objects are grouped by runtime type name, e.g. two Texture2D objects and one
            ' Buffer give a Texture2D key with two entries and a Buffer key with one.
            If dict.ContainsKey(dxobj.GetType().Name) Then
                lst = dict(dxobj.GetType().Name)
            Else
                lst = New List(Of Object)()
                dict.Add(dxobj.GetType().Name, lst)
            End If
            lst.Add(dxobj)
        Next
        V3D.ThreadSync.ResumeThread_3D_Only()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is released only on an explicit Dispose, not during finalization; the
            ' Finally makes sure the base form is disposed even if releasing components throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

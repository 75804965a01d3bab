Imports Depence_2
Imports V3D.Objects
Imports Xunit

Public Class SessionTests

    <Fact>
    Public Sub ASavedProjectOpensAgainWithItsObjects()
        BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        Dim cube As TNullObject = Core.GUIAction3D.AddSceneObject(GetType(T3DCube), True, True)
        cube.Name = "Stage block"
        Assert.True(Core.GUIActionControl.SaveProject())
        Core.CloseSession()

        ' The file exists now; FileInfo keeps what it saw on its first look.
        file.Refresh()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        Assert.Contains(Core.Session.Project.AllObjects, Function(o) o.Name = "Stage block")
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub ACamerasSettingsAreKeptWhenTheProjectIsSavedAndOpened()
        Dim main As frmMain = BehindTheCheck.Start()
        Dim file = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        ' The menu's camera comes without interpolation; the user narrows its field of view in the object settings.
        Click(main.ObjectsToolStripMenuItem, main.CameraToolStripMenuItem)
        Core.Session.Project.AllObjects.OfType(Of TRTSCamera)().Single().FieldOfView = 30
        Assert.True(Core.GUIActionControl.SaveProject())
        file.Refresh()
        Assert.True(Core.GUIActionControl.OpenRecentProject(file))
        Dim camera = Core.Session.Project.AllObjects.OfType(Of TRTSCamera)().Single()
        Assert.Equal(30.0F, camera.FieldOfView)
        Assert.True(camera.NoCameraInterpolation)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub EachWorkspaceOpensWithItsScreens()
        Dim main As frmMain = BehindTheCheck.Start()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Assert.Contains(main.DockPanel1.Contents, Function(c) TypeOf c Is frmScreen_Hierachy)
        ' The user picks the show control workspace's tab.
        main.CurrentScreenMode = frmMain.CurrentScreen.ShowMode
        BehindTheCheck.Invoke(main, "WorkSpaceSelectorOnSelectionChanged", main.WorkSpaceSelector, main.WorkSpaceSelector.SelectedIndex)
        Assert.Contains(main.DockPanel1.Contents, Function(c) TypeOf c Is frmScreen_Programmer AndAlso Not c.DockHandler.IsHidden)
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

End Class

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

End Class

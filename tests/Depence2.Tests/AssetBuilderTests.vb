Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Reflection
Imports Depence_2
Imports Rentelin.Shared
Imports V3D
Imports V3D.Objects
Imports Xunit

' The asset builder version, started with the README's switch: its sign-in to the asset library,
' and the builders that the library and the File(Asset) menu open.
Public Class AssetBuilderTests
    Implements IDisposable

    ''' <summary>
    ''' The main form that BehindTheCheck.Start returns; the tests drive the program through its
    ''' menus and buttons, and StartedWith runs its version setup again.
    ''' </summary>
    Private ReadOnly main As frmMain
    ''' <summary>
    ''' This is the library database that the certificate points to; the constructor saves the
    ''' builder's user here, and the library-load and import tests write their rows to it.
    ''' </summary>
    Private ReadOnly db As New DBEngine With {.ConnectionString = "Server=localhost;Port=3306;User ID=assetlib;Password=assetlib;Database=assetlib"}

    ''' <summary>
    ''' The command line is switched to /assetbuilder before the workspace is set, and the user row
    ''' is saved before the certificate names its GUID, so a later sign-in finds an active user.
    ''' </summary>
    Public Sub New()
        main = BehindTheCheck.Start()
        ' Closes any session an earlier test left open, so this test does not start on it.
        Core.CloseSession()
        StartedWith("/assetbuilder")
        ' The asset builder starts in the first workspace.
        main.CurrentScreenMode = frmMain.CurrentScreen.ConstructionMode
        ' Active = 1 matters because the sign-in test opens the database window only when
        ' IntToBool of this value is true.
        Dim user As New TUser(Guid.NewGuid.ToString) With {.Username = "Builder", .Active = 1}
        DataBaseAction.SaveUser(db, user)
        ' The certificate carries the saved user's GUID, so LoadUser with it returns this
        ' "Builder" user.
        Core.AssetBuilderUser = New AssetBuilderCertificate With {.GUID = user.GUID, .DB_ConnectionString = db.ConnectionString}
    End Sub

    ''' <summary>
    ''' Undoes what the tests leave behind: the dialog answer, the session, the database windows,
    ''' and the certificate files the sign-in test writes.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        BehindTheCheck.Answer = Nothing
        Core.CloseSession()
        ' Database windows come from the sign-in and library-load tests; closing them lets the
        ' sign-in test's Single lookup meet only its own window.
        For Each window In BehindTheCheck.OpenForms().OfType(Of frmDatabaseManagement)()
            window.Close()
        Next
        ' Deleting each certificate file means no test sees a file that another test wrote.
        For Each certificate In Globals.Folders.Path_Certificates.GetFiles()
            certificate.Delete()
        Next
        ' The other tests' program is the project version.
        StartedWith()
    End Sub

    ''' <summary>The program's command line, read as frmMain's constructor reads it after the check.</summary>
    Private Sub StartedWith(ParamArray args As String())
        ' Sets, through the non-public InternalCommandLine property of ConsoleApplicationBase, the
        ' arguments that My.Application.CommandLineArgs returns; with no args this is a start
        ' without any switch.
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Global.Depence_2.My.MyProject.Application, New ReadOnlyCollection(Of String)(args))
        ' SetBuildningVersion reads those arguments again, so Globals.TGlobal.IsFixtureBuilder
        ' follows the latest call.
        BehindTheCheck.Invoke(main, "SetBuildningVersion")
    End Sub

    ''' <summary>
    ''' The certificate is written to Builder.abc and the in-memory one is cleared, so the sign-in
    ''' has to load it back from the certificates folder.
    ''' </summary>
    <Fact>
    Public Sub TheStartSignsInWithTheCertificateAndOpensTheDatabaseWindow()
        Core.AssetBuilderUser.ToFile(Path.Combine(Globals.Folders.Path_Certificates.FullName, "Builder.abc"))
        Core.AssetBuilderUser = Nothing
        ' Without the switch the program is the project version.
        StartedWith()
        Assert.False(Globals.TGlobal.IsFixtureBuilder)
        ' frmMain's constructor after the check, in the asset builder version.
        StartedWith("/assetbuilder")
        Assert.True(Globals.TGlobal.IsFixtureBuilder)
        Rentelin.Cloud.AssetLibrary.AssetLibrary.Init(Globals.Folders.Path_FactoryLibrary, Globals.Folders.Path_FactoryLibrary_Files)
        ' When this reports success, Core.AssetBuilderUser must have been filled again from the
        ' file, since the next line reads its connection string after it was set to Nothing.
        If CBool(BehindTheCheck.Invoke(main, "GetCurrentAssetBuilderUser")) Then
            main.Database = New DBEngine With {.ConnectionString = Core.AssetBuilderUser.DB_ConnectionString}
            Core.AssetBuilderUser.User = DataBaseAction.LoadUser(main.Database, Core.AssetBuilderUser.GUID)
            If main.Database.IntToBool(Core.AssetBuilderUser.User.Active) Then Call New frmDatabaseManagement().Show(main, main.Database)
        End If
        ' "Builder" is the name the constructor stored, reached through the certificate's GUID and
        ' LoadUser.
        Assert.Equal("Builder", BehindTheCheck.OpenForms().OfType(Of frmDatabaseManagement)().Single().lbUsername.Text)
    End Sub

    <Fact>
    Public Sub NewFixtureAndMaterialAssetsOpenInTheirBuildersLayouts()
        ' Each File(Asset) entry must add its builder's layout screen, found by the screen's Name.
        Click(main.FileAssetToolStripMenuItem, main.FixtureAssetToolStripMenuItem)
        Assert.Contains("frmScreen_Menu_FixtureBuilder", Core.Session.ScreenManager.ScreenList.Select(Function(s) s.Name))
        Click(main.FileAssetToolStripMenuItem, main.MaterialAssetToolStripMenuItem)
        Assert.Contains("frmScreen_Library", Core.Session.ScreenManager.ScreenList.Select(Function(s) s.Name))
        ' The engine's resources beside the program: the atmosphere map is found, and the material
        ' builder shows its shader ball (its rounded cube waits).
        Assert.Empty(BehindTheCheck.Dialogs)
        Dim models = Core.Session.Project.BackgroundObjects.OfType(Of T3DModel)()
        Assert.False(models.Single(Function(m) m.Name = "Shader ball").HardInvisible)
        Assert.True(models.Single(Function(m) m.Name = "Rounded cube").HardInvisible)
    End Sub

    <Fact>
    Public Sub AMaterialSavedFromTheMenuOpensAgainWithItsSettings()
        Click(main.FileAssetToolStripMenuItem, main.MaterialAssetToolStripMenuItem)
        DirectCast(main.CurrentMaterial, TPBRMaterial).DiffuseColor = Color.FromArgb(10, 20, 30)
        ' The asset goes beside a fresh project file, e.g. Oak.dmat, and ChangeExtension turns
        ' that into Oak.png for the texture.
        Dim target As String = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "Oak.dmat")
        ' A diffuse map, as an import gives a material (the material settings' texture rows have no editor in this build).
        Dim oak As String = Path.ChangeExtension(target, "png")
        Using picture As New Bitmap(4, 4)
            picture.Save(oak)
        End Using
        DirectCast(main.CurrentMaterial, TPBRMaterial).DiffuseMap = Core.Session.V3DEngine.TexturePool.AddFromFile(oak)
        ' The user looks at the shader ball, then goes to the menu.
        BehindTheCheck.Invoke(RenderView(), "RenderPanel_MouseEnter", Nothing, EventArgs.Empty)
        BehindTheCheck.Invoke(RenderView(), "RenderPanel_MouseLeave", Nothing, EventArgs.Empty)
        ' Answer is set before each menu click so the file dialog that the click opens gets
        ' target, with "Save" or "Open" passed to PickFile.
        BehindTheCheck.Answer = Function(f) PickFile(f, target, "Save")
        Click(main.FileAssetToolStripMenuItem, main.SaveAsAssetToolStripMenuItem)
        Assert.Empty(BehindTheCheck.Dialogs)
        Click(main.FileAssetToolStripMenuItem, main.CloseAssetToolStripMenuItem)
        BehindTheCheck.Answer = Function(f) PickFile(f, target, "Open")
        Click(main.FileAssetToolStripMenuItem, main.OpenAssetToolStripMenuItem)
        ' Colors are compared through ToArgb, because Color equality also checks how a color was
        ' made, not only its channels.
        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), DirectCast(main.CurrentMaterial, TPBRMaterial).DiffuseColor.ToArgb())
        ' With ?. a material reopened without a map gives Nothing, so the assertion fails instead
        ' of throwing.
        Assert.Equal(oak, DirectCast(main.CurrentMaterial, TPBRMaterial).DiffuseMap?.File.FullName)
    End Sub

    <Fact>
    Public Sub ALightEmitterMaterialPickedInTheMaterialBuilderIsTheOneSaved()
        Click(main.FileAssetToolStripMenuItem, main.MaterialAssetToolStripMenuItem)
        ' The user picks Light Emitter in the shader ball's mesh settings, and saves.
        main.btnShaderBall.PerformClick()
        ' Single requires exactly one mesh settings control anywhere in the object settings
        ' screen's controls.
        Dim settings = AllControls(Screen(Of frmScreen_ObjectSettings)()).OfType(Of MeshObjectsControl)().Single()
        settings.LightEmitterToolStripMenuItem.PerformClick()
        BehindTheCheck.Invoke(RenderView(), "RenderPanel_MouseEnter", Nothing, EventArgs.Empty)
        SaveAssetCloseAndOpenAgain(main, "Lamp.dmat")
        ' Picking Light Emitter must change the material's type: after the save and reopen it is a
        ' TBulbMaterial.
        Assert.IsType(Of TBulbMaterial)(main.CurrentMaterial)
    End Sub

    <Fact>
    Public Sub ScaleHumanShowsTheTestHumanInTheModelBuilder()
        Click(main.FileAssetToolStripMenuItem, main.ModelAssetToolStripMenuItem)
        main.btnTestHuman.PerformClick()
        Dim shown = Core.Session.Project.BackgroundObjects.OfType(Of T3DModel)().Single(Function(m) m.Name = "Human")
        Assert.False(shown.HardInvisible)
        ' Once the asset is closed, its human is not touched again.
        Click(main.FileAssetToolStripMenuItem, main.CloseAssetToolStripMenuItem)
        ' After CloseAsset the button must leave that same model alone, so it stays visible
        ' instead of toggling.
        main.btnTestHuman.PerformClick()
        Assert.False(shown.HardInvisible)
    End Sub

    <Fact>
    Public Sub ATextFileOpenedAsAnAssetOrImportedAsAPackageAddsNothingAndLeavesTheThreadsRunning()
        Dim folder As String = Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName)
        ' Both files hold plain text, so neither is a valid package whatever its extension.
        Dim asset As String = Path.Combine(folder, "Notes.dfix"), package As String = Path.Combine(folder, "Notes.DePack")
        File.WriteAllText(asset, "not a package")
        File.WriteAllText(package, "not a package")
        BehindTheCheck.Answer = Function(f) PickFile(f, asset, "Open")
        Click(main.FileAssetToolStripMenuItem, main.OpenAssetToolStripMenuItem)
        ' A failed .dfix open still switches to the builder screen but adds no object.
        Assert.Equal(frmMain.CurrentScreen.BuilderMode, main.CurrentScreenMode)
        Assert.Empty(Core.Session.Project.AllObjects)

        BehindTheCheck.Answer = Function(f) PickFile(f, package, "Open")
        Screen(Of frmScreen_Hierachy)().ImportFromPackageToolStripMenuItem.PerformClick()
        Assert.Empty(Core.Session.Project.AllObjects)
        ' A failed import must not leave the 3D or control thread paused.
        Assert.False(ThreadSync.Is3DPaused OrElse ThreadSync.IsControlPaused)
        ' Notes.dfix becomes Notes.dmat, so the same text is opened as a material, which must
        ' switch to material mode without a dialog.
        Dim material As String = Path.ChangeExtension(asset, ".dmat")
        File.WriteAllText(material, "not a package")
        BehindTheCheck.Answer = Function(f) PickFile(f, material, "Open")
        Click(main.FileAssetToolStripMenuItem, main.OpenAssetToolStripMenuItem)
        Assert.Equal(frmMain.CurrentScreen.MaterialMode, main.CurrentScreenMode)
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub LoadOfALibraryAssetWithoutAFileStartsItsBuilder()
        Dim category As String = Guid.NewGuid.ToString, asset As String = Guid.NewGuid.ToString
        DataBaseAction.CreateCategory(db, category, "", "Builder tests")
        ' No Filename is set, so Load has no file to fetch; the type GUID is the one the import
        ' test expects for a fixture.
        DataBaseAction.SaveAsset(db, New TDatabaseAsset(asset) With {.AssetName = "Spot", .CategoryGUID = category, .AssetTypeGUID = "54269a6c-aea5-4a8e-bcb3-63a12965a4c8"})
        Dim window As New frmDatabaseManagement
        window.Show(main, db)
        ' The user picks the category (the tree reports it once it has its window), the asset, Load.
        Dim handle = window.TreeView1.Handle
        ' Each node carries its category's DataRow as Tag, so the node is found by the GUID
        ' column, not by its text.
        window.TreeView1.SelectedNode = window.TreeView1.Nodes.Cast(Of TreeNode)().First(Function(n) CStr(DirectCast(n.Tag, DataRow)("GUID")) = category)
        window.DGV1.Rows(0).Selected = True
        BehindTheCheck.Invoke(window, "btnLoad_Click", Nothing, EventArgs.Empty)

        Assert.Equal(frmMain.CurrentScreen.BuilderMode, main.CurrentScreenMode)
        Assert.Equal("Spot", Core.Session.CurrentFixture.Name)
        Assert.Equal(asset, Core.Session.CurrentAsset.LibraryGUID)
        ' Load hides the database window once the builder has the asset.
        Assert.False(window.Visible)
    End Sub

    <Fact>
    Public Sub TheFixtureBuildersFileImportsIntoTheLibraryAsAFixture()
        db.WriteCommand("DELETE FROM tblAccess")
        db.WriteCommand("INSERT INTO tblAccess (Server, Username, Password) VALUES ('ftp.example', 'assetuser', 'assetpass')")
        ' ToString("N") gives 32 hex digits without hyphens, so each run's asset name and file
        ' name are new.
        Dim asset As New TDatabaseAsset(Guid.NewGuid.ToString) With {.AssetName = "Wash " & Guid.NewGuid.ToString("N")}
        main.NewAsset(PackageType.pFixture, asset)
        Click(main.FileAssetToolStripMenuItem, main.SaveAssetToolStripMenuItem)
        ' The save writes AssetName plus .dfix into the current-open-assets folder, and that file
        ' is the one imported.
        AssetManagementTools.ImportAssetFromFile(db, New FileInfo(Path.Combine(Globals.Folders.Path_CurrentOpenAssets.FullName, asset.AssetName & ".dfix")), "", False, True)
        Assert.Equal("54269a6c-aea5-4a8e-bcb3-63a12965a4c8", DataBaseAction.LoadAsset(db, asset.LibraryGUID).AssetTypeGUID)
    End Sub

End Class

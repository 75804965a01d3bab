Imports System.IO
Imports System.Xml
Imports Depence_2
Imports V3D
Imports V3D.Objects
Imports Xunit

' File > Import's importers, each run on its small sample file in Data. Each keeps the user's
' earlier fixture matches in MatchInfo.xml; the tests write them there, as an earlier import would
' have, and press OK in the match window the importer opens.
Public Class ImporterTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts here with the main window started and the dialog record emptied, so a
    ''' test's closing Assert.Empty(BehindTheCheck.Dialogs) sees only the dialogs its own steps
    ''' raised.
    ''' </summary>
    Public Sub New()
        BehindTheCheck.Start()
        BehindTheCheck.Dialogs.Clear()
    End Sub

    ''' <summary>A match window a failed test left open goes, so the next test finds its own.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit makes a new instance of this class for each test and disposes it afterwards, so
        ' this runs after every test, passed or failed.
        For Each match In BehindTheCheck.OpenForms().OfType(Of frmFixtureMatch)()
            match.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub MVRAddsItsLayerFocusPointFixturesAndGroup()
        OpenFreshSession()
        ' MatchInfo.xml has to be written before the import runs. The importer opens its match
        ' window from it, and PressOK then confirms that window.
        MatchTo("Generic@Spot.gdtf;Standard")
        ' ImportFromFile takes a path string and returns True when it has read the file. The
        ' fixtures themselves depend on the match window: the cancelled-match test further down
        ' ends with objects and no fixtures.
        Assert.True(New MVRImport.TMVRImporter().ImportFromFile(Sample("MVR", "sample.mvr")))
        PressOK()

        Dim project = Core.Session.Project
        Assert.Contains(project.AllLayers, Function(l) l.Name = "Stage")
        Assert.Contains(project.AllObjects, Function(o) o.Name = "Centre")
        ' There are two spots, one per universe: 101 at universe 1 address 1 and 102 at universe 2
        ' address 1.
        Assert.Equal({"101 1.1", "102 2.1"}, Patches())
        Assert.Contains(project.SelectionGroups, Function(g) g.Name = "All Spot")
        ' Single fails unless exactly one fixture carries a track position. Here that is fixture
        ' 101, whose Z must be 300 to three decimal places.
        Dim tracked = project.AllFixtures.Single(Function(f) f.TrackPosition.HasValue)
        Assert.Equal(101, tracked.FixtureID)
        Assert.Equal(300.0F, tracked.TrackPosition.Value.Z, 3)
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub GrandMAPatchAddsItsThreeFixtures()
        OpenFreshSession()
        MatchTo("Spot, 2Ch ", "Dimmer, 1Ch ")
        ' The grandMA importer takes a FileInfo, while the MVR and glTF importers take a path
        ' string.
        Assert.True(New TMAPatchImport().ImportPatch(New FileInfo(Sample("grandMA", "patch.xml"))))
        PressOK()

        ' 512 ends the first universe; the dimmer has no fixture_id and gets the next free ID.
        Assert.Equal({"101 1.1", "102 2.1", "103 1.512"}, Patches())
        ' The file's metres become centimetres, its y and z swapped.
        Dim first = Core.Session.Project.AllFixtures.Single(Function(f) f.FixtureID = 101)
        ' The values are given in X, Y, Z order. With the swap, a file position of 1.5, 2, 3 m
        ' reads as 150, 300, 200 cm.
        Assert.Equal({150.0F, 300.0F, 200.0F}, {first.Position.X, first.Position.Y, first.Position.Z})
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub GlTFPatchAddsItsFixturesAndGroup()
        OpenFreshSession()
        MatchTo("Generic Spot Mode 1 16ch")
        ' The glTF importer's ImportPatch takes the path as a string.
        Assert.True(New CaptureglTFImport.TglTFImport().ImportPatch(Sample("glTF", "patch.gltf")))
        PressOK()

        ' Only the addresses are compared, sorted as text, so the order of the fixture IDs plays
        ' no part here. The values are universe 1 address 1 and universe 2 address 101.
        Assert.Equal({"1.1", "2.101"}, Core.Session.Project.AllFixtures.Select(Function(f) f.DMXStartAddressText).OrderBy(Function(s) s).ToArray())
        Assert.Contains(Core.Session.Project.SelectionGroups, Function(g) g.Name = "All Spot")
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub Depence1ProjectOpensAsANewSessionWithItsObjectsAndFixtures()
        OpenFreshSession()
        MatchTo("Spot.xml -  Chn: 2")
        ' The extra ImportD1Sample argument becomes one more folder level in the path Sample
        ' builds.
        Assert.True(New DepenceOne.OldDepenceImporter().ImportProject(New FileInfo(Sample("Depence1", "ImportD1Sample", "SyncroWorld.xml"))))
        PressOK()

        Dim project = Core.Session.Project
        Assert.Contains(project.AllObjects, Function(o) o.Name = "Stage")
        Assert.Contains(project.AllObjects, Function(o) o.Name = "Truss mount")
        ' This sample numbers its spots 11 and 12, not from 101.
        Assert.Equal({"11 1.1", "12 2.101"}, Patches())
        ' Assert.Single returns the group it found, so its parent can be checked next: a group
        ' folder named Stage.
        Dim spots = Assert.Single(project.SelectionGroups, Function(g) g.Name = "All Spots")
        Assert.IsType(Of TGroupFolder)(spots.Parent)
        Assert.Equal("Stage", spots.Parent.Name)
        ' Spot 1's pan and tilt keep the home value the file gives them.
        Dim spot1 = project.AllFixtures.Single(Function(f) f.FixtureID = 11)
        ' The sources on slots 1 and 2 are the first two channels of the 16-channel mode from
        ' MatchTo. Both must keep the home value 64.
        Assert.Equal({64, 64}, spot1.PatchedMode.DataSources.Where(Function(d) d.Slot1 <= 2).Select(Function(d) d.Function.DMXHomeValue))
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub Realizzer1ProjectOpensAsANewSessionWithItsObjectsAndFixtures()
        OpenFreshSession()
        MatchTo("Spot, Mode 1")
        Assert.True(New RealizzerOne.OldRealizzerImporter().ImportProject(New FileInfo(Sample("Realizzer1", "ImportR1Sample", "show.project"))))
        PressOK()

        Dim project = Core.Session.Project
        Assert.Contains(project.AllObjects, Function(o) o.Name = "Truss")
        Assert.Contains(project.AllObjects, Function(o) o.Name = "Motor 1")
        ' Both spots are in universe 1. Fixture 102 starts at 17 because MatchTo's 16-channel mode
        ' takes addresses 1 to 16 for fixture 101.
        Assert.Equal({"101 1.1", "102 1.17"}, Patches())
        ' Every fixture must hang directly under the object named Truss.
        Assert.All(project.AllFixtures, Sub(f) Assert.Equal("Truss", f.ParentObject.Name))
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub ADepence1ModelsTextureIsKeptWhenTheImportedProjectIsSavedAndOpened()
        ' Start is called again here because this test needs the main window's menu items; the
        ' constructor threw its result away.
        Dim main = BehindTheCheck.Start()
        OpenFreshSession()
        ' The sample project with a floor model whose tag gives it the texture images\wood.png.
        Dim folder = BehindTheCheck.NewProjectFile().Directory
        File.Copy(Sample("Depence1", "ImportD1Sample", "SyncroWorld.xml"), Path.Combine(folder.FullName, "SyncroWorld.xml"))
        ' This is an OBJ holding one triangle in an object named Floor, the same name the 3D list
        ' below gives its entry.
        File.WriteAllText(Path.Combine(folder.FullName, "floor.obj"), String.Join(vbLf, "o Floor", "v 0 0 0", "v 2 0 0", "v 2 0 2", "f 1 2 3", ""))
        Directory.CreateDirectory(Path.Combine(folder.FullName, "images"))
        Using picture As New Bitmap(4, 4)
            picture.Save(Path.Combine(folder.FullName, "images", "wood.png"))
        End Using
        ' The tag's ObjectGUID c1 equals the GUID of the Floor entry. That is how this file gives
        ' Floor the texture wood.png.
        File.WriteAllText(Path.Combine(folder.FullName, "SyncroWorld3D.xml"), "<RentelinShowProject><SN3D><ObjectTags><Tag ObjectGUID=""c1"" TextureMap=""wood.png"" /></ObjectTags></SN3D>" &
            "<objects><object ObjectType=""1"" GUID=""c1"" Name=""Floor"" File3D=""floor.obj"" /></objects></RentelinShowProject>")
        MatchTo("Spot.xml -  Chn: 2")
        ' This time the import is driven through File > Import, so the open dialog has to be
        ' answered with the copied project file.
        BehindTheCheck.Answer = Function(f) BehindTheCheck.PickFile(f, Path.Combine(folder.FullName, "SyncroWorld.xml"), "Open")
        BehindTheCheck.Click(main.FileToolStripMenuItem, main.ImportDepence1ProjectToolStripMenuItem)
        ' Answer is reset once the click has returned, so the file-picking handler is not left in
        ' place for the windows that follow.
        BehindTheCheck.Answer = Nothing
        PressOK()

        ' SaveAndOpenAgain is given the project file in the all-projects folder, under the import
        ' folder's name. The texture must come back after that save and reopen.
        BehindTheCheck.SaveAndOpenAgain(New FileInfo(Path.Combine(Globals.Folders.Path_AllProjects.FullName, folder.Name, "importD1Project.depence")))
        Dim material = DirectCast(Core.Session.Project.All3DModels.Single().Material, TPBRMaterial)
        Assert.EndsWith("wood.png", material.DiffuseMap.File.FullName)
        ' A width of 4 shows that the image itself was read back, not just its path, since the
        ' bitmap written above is 4 by 4.
        Assert.Equal(4, material.DiffuseMap.Image.Width)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub RefusedLegacyImportsLeaveLaterFilesReadWithDecimalPoints()
        OpenFreshSession()
        ' A file of another kind: both legacy importers refuse it.
        Dim patch As New FileInfo(Sample("grandMA", "patch.xml"))
        ' Both legacy importers report a refusal by returning False rather than throwing.
        Assert.False(New DepenceOne.OldDepenceImporter().ImportProject(patch))
        Assert.False(New RealizzerOne.OldRealizzerImporter().ImportProject(patch))
        ' A Realizzer file of the right kind that holds no objects: reading it fails.
        Dim empty = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "empty.project")
        ' The root element has the Realizzer project's name but no children.
        File.WriteAllText(empty, "<EACON_PROJECTFILE_V_FV1 />")
        Assert.ThrowsAny(Of Exception)(Function() New RealizzerOne.OldRealizzerImporter().ImportProject(New FileInfo(empty)))

        ' The grandMA import runs only after both refusals and the throw. Its position therefore
        ' shows whether they left anything that changes how later numbers are read: 1.5 times 100
        ' must still give 150.
        MatchTo("Spot, 2Ch ", "Dimmer, 1Ch ")
        Assert.True(New TMAPatchImport().ImportPatch(patch))
        PressOK()
        ' The file's 1.5 m.
        Assert.Equal(150.0F, Core.Session.Project.AllFixtures.Single(Function(f) f.FixtureID = 101).Position.X)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub Import3DModelAddsTheFilesObjectsWithTheirSizesWhichUndoTakesAwayAndSaveKeeps()
        Dim main = BehindTheCheck.Start()
        Dim project = BehindTheCheck.NewProjectFile()
        ' The project is opened directly, and the dialogs are cleared afterwards as
        ' OpenFreshSession does, but main is kept for the menu clicks.
        Assert.True(Core.GUIActionControl.OpenRecentProject(project))
        BehindTheCheck.Dialogs.Clear()
        Dim model = Path.Combine(project.DirectoryName, "stage.obj")
        ' Two objects in one OBJ: Riser, a four-vertex face, and Post, a triangle.
        File.WriteAllText(model, String.Join(vbLf, "o Riser", "v 0 0 0", "v 2 0 0", "v 2 1 0", "v 0 1 3", "f 1 2 3 4", "o Post", "v 10 0 0", "v 11 0 0", "v 11 5 0", "f 5 6 7", ""))
        BehindTheCheck.Answer = Function(f) BehindTheCheck.PickFile(f, model, "Open")
        BehindTheCheck.Click(main.FileToolStripMenuItem, main.Import3DModelToolStripMenuItem)
        ' This is a function, not a list, so each call reads the project afresh after the undo,
        ' the redo and the reopen. Sorted by name, Post comes first.
        Dim models = Function() Core.Session.Project.AllObjects.OfType(Of T3DModel)().OrderBy(Function(m) m.Name).ToList()
        Assert.Equal({"Post", "Riser"}, models().Select(Function(m) m.Name))
        ' Post spans x 10 to 11 and y 0 to 5, so an object placed at its mesh centre sits at 10.5,
        ' 2.5, 0.
        Assert.Equal(New SlimDX.Vector3(10.5F, 2.5F, 0), models()(0).GetWorldSpacePosition())

        BehindTheCheck.Click(main.EditToolStripMenuItem, main.UndoToolStripMenuItem)
        ' A single undo removes both objects, which makes the whole import one undo step.
        Assert.Empty(Core.Session.Project.AllObjects)
        BehindTheCheck.Click(main.EditToolStripMenuItem, main.RedoToolStripMenuItem)
        ' The redo brings the objects back before the save, so the reopened project must hold
        ' them.
        BehindTheCheck.SaveAndOpenAgain(project)
        ' The sizes are the extents of each mesh's vertices: Post is 1 by 5 by 0, and Riser's
        ' vertices reach x 2, y 1 and z 3.
        Assert.Equal({New SlimDX.Vector3(1, 5, 0), New SlimDX.Vector3(2, 1, 3)}, models().Select(Function(m) m.Mesh.Size))
        Assert.Equal({"Post", "Riser"}, models().Select(Function(m) m.Mesh.Name))
        Assert.All(models(), Sub(m) Assert.Equal("DefaultMaterial", m.Material.Name))
        Assert.Equal(New SlimDX.Vector3(10.5F, 2.5F, 0), models()(0).GetWorldSpacePosition())
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub AnMVRSceneObjectsMeshComesInScaledAndCentredUnderTheObject()
        OpenFreshSession()
        ' The sample with its scene object's mesh in the file: millimetres, 100 by 20 by 40 cm.
        Dim mvr = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "pipe.mvr")
        ' This Using line opens the sample zip, a memory buffer and a new zip. All three are
        ' disposed at End Using, after the new file has been saved.
        Using original = Ionic.Zip.ZipFile.Read(Sample("MVR", "sample.mvr")), scene As New MemoryStream(), zip As New Ionic.Zip.ZipFile()
            original("GeneralSceneDescription.xml").Extract(scene)
            ' The scene description is decoded as UTF-8 and its pipe.3ds reference is pointed at
            ' the OBJ added on the next line. If the sample had no such text, Replace would change
            ' nothing.
            zip.AddEntry("GeneralSceneDescription.xml", Text.Encoding.UTF8.GetString(scene.ToArray()).Replace("pipe.3ds", "pipe.obj"))
            ' Vertex extents of 1000, 200 and 400 mm, divided by 10, give the 100, 20 and 40 cm
            ' that are checked below.
            zip.AddEntry("pipe.obj", String.Join(vbLf, "o Pipe", "v 0 0 0", "v 1000 0 0", "v 1000 200 0", "v 0 200 400", "f 1 2 3 4", ""))
            zip.Save(mvr)
        End Using
        MatchTo("Generic@Spot.gdtf;Standard")
        Assert.True(New MVRImport.TMVRImporter().ImportFromFile(mvr))
        PressOK()

        Dim pipe = Core.Session.Project.AllObjects.OfType(Of T3DModel)().Single()
        ' The mesh sits two levels below the scene object named Pipe 1.
        Dim top = pipe.ParentObject.ParentObject
        Assert.Equal("Pipe 1", top.Name)
        Assert.Equal(New SlimDX.Vector3(100, 20, 40), pipe.Mesh.Size)
        ' A distance under 0.001 between the model's world position and its top object's means the
        ' mesh is centred on that object.
        Dim offset = pipe.GetWorldSpacePosition() - top.GetWorldSpacePosition()
        Assert.True(offset.Length() < 0.001F, offset.ToString())
        Assert.Equal("Stage", pipe.Layer.Name)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub ADepence1ModelFileUsedByTwoObjectsComesInOnceForEach()
        OpenFreshSession()
        Dim folder = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "ImportD1Risers")
        Directory.CreateDirectory(folder)
        File.Copy(Sample("Depence1", "ImportD1Sample", "SyncroWorld.xml"), Path.Combine(folder, "SyncroWorld.xml"))
        ' Both object entries below name this same riser.obj, at X -100 and X 100.
        File.WriteAllText(Path.Combine(folder, "riser.obj"), TwoMeshes)
        File.WriteAllText(Path.Combine(folder, "SyncroWorld3D.xml"), "<RentelinShowProject><objects>" &
            "<object ObjectType=""1"" GUID=""a"" File3D=""riser.obj"" Name=""Left"" X=""-100"" /><object ObjectType=""1"" GUID=""b"" File3D=""riser.obj"" Name=""Right"" X=""100"" />" &
            "</objects></RentelinShowProject>")
        MatchTo("Spot.xml -  Chn: 2")
        Assert.True(New DepenceOne.OldDepenceImporter().ImportProject(New FileInfo(Path.Combine(folder, "SyncroWorld.xml"))))
        PressOK()

        ' Two objects times two meshes give four models. Sorting the names makes the check
        ' independent of import order.
        Assert.Equal({"Riser", "Riser", "Step", "Step"}, Core.Session.Project.All3DModels.Select(Function(m) m.Name).OrderBy(Function(n) n))
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub ARealizzer1ModelFileUsedByTwoObjectsComesInOnceForEach()
        OpenFreshSession()
        Dim folder = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "ImportR1Risers")
        ' CreateDirectory makes Models\riser.obj a folder, and the file of the same name is
        ' written inside it.
        Directory.CreateDirectory(Path.Combine(folder, "Models", "riser.obj"))
        File.WriteAllText(Path.Combine(folder, "Models", "riser.obj", "riser.obj"), TwoMeshes)
        ' The two objects are spliced in just before the sample's closing AllObjects tag, so the
        ' sample's own objects stay as well.
        File.WriteAllText(Path.Combine(folder, "show.project"), File.ReadAllText(Sample("Realizzer1", "ImportR1Sample", "show.project")).Replace("</AllObjects>",
            "<Object ObjectType=""1"" Name=""Left"" File3D=""riser.obj"" X=""-100"" /><Object ObjectType=""1"" Name=""Right"" File3D=""riser.obj"" X=""100"" /></AllObjects>"))
        MatchTo("Spot, Mode 1")
        Assert.True(New RealizzerOne.OldRealizzerImporter().ImportProject(New FileInfo(Path.Combine(folder, "show.project"))))
        PressOK()

        Assert.Equal({"Riser", "Riser", "Step", "Step"}, Core.Session.Project.All3DModels.Select(Function(m) m.Name).OrderBy(Function(n) n))
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub AGlTFFixtureNodeGivenByTranslationComesInWhereItSays()
        OpenFreshSession()
        ' The sample with its first fixture placed by a translation instead of a matrix.
        Dim gltf = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "translation.gltf")
        ' Replace needs the sample's text exactly, spacing included. If that text differs, the
        ' file keeps its matrix and the test checks that instead.
        File.WriteAllText(gltf, File.ReadAllText(Sample("glTF", "patch.gltf")).Replace("""matrix"": [ 1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1, 0, 1.25, 3, -2, 1 ]", """translation"": [ 1.25, 3, -2 ]"))
        MatchTo("Generic Spot Mode 1 16ch")
        Assert.True(New CaptureglTFImport.TglTFImport().ImportPatch(gltf))
        PressOK()

        ' The file's metres become centimetres, its z turned round.
        Dim first = Core.Session.Project.AllFixtures.Single(Function(f) f.DMXStartAddressText = "1.1")
        ' The translation 1.25, 3, -2 m gives X 125, Y 300 and Z 200: each value times 100, with z
        ' negated.
        Assert.Equal({125.0F, 300.0F, 200.0F}, {first.Position.X, first.Position.Y, first.Position.Z})
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub AnMVRAddressGivenAsUniverseDotAddressIsPatchedThere()
        OpenFreshSession()
        ' The sample with its first fixture's address written as universe 2, address 101.
        Dim mvr = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "dotted.mvr")
        Using original = Ionic.Zip.ZipFile.Read(Sample("MVR", "sample.mvr")), scene As New MemoryStream(), zip As New Ionic.Zip.ZipFile()
            original("GeneralSceneDescription.xml").Extract(scene)
            zip.AddEntry("GeneralSceneDescription.xml", Text.Encoding.UTF8.GetString(scene.ToArray()).Replace(">1</Address>", ">2.101</Address>"))
            zip.Save(mvr)
        End Using
        MatchTo("Generic@Spot.gdtf;Standard")
        Assert.True(New MVRImport.TMVRImporter().ImportFromFile(mvr))
        PressOK()

        ' Fixture 101 is now at universe 2 address 101, while 102 keeps universe 2 address 1 from
        ' the sample.
        Assert.Equal({"101 2.101", "102 2.1"}, Patches())
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub ADepence1ProjectWhoseMatchingIsCancelledComesInWithoutItsFixtures()
        OpenFreshSession()
        MatchTo("Spot.xml -  Chn: 2")
        Assert.True(New DepenceOne.OldDepenceImporter().ImportProject(New FileInfo(Sample("Depence1", "ImportD1Sample", "SyncroWorld.xml"))))
        ' Single fails unless exactly one match window is open.
        Dim match = BehindTheCheck.OpenForms().OfType(Of frmFixtureMatch)().Single()
        ' Button2 closes the window instead of PressOK's Button1. The project then keeps its
        ' objects but receives no fixtures.
        BehindTheCheck.Find(Of Button)(match, "Button2").PerformClick()

        Assert.Contains(Core.Session.Project.AllObjects, Function(o) o.Name = "Stage")
        Assert.Empty(Core.Session.Project.AllFixtures)
        Core.CloseSession()
    End Sub

    ' The earlier match names a file that is no fixture: the import stops at it, and the render
    ' and engine threads run on.
    <Fact>
    Public Sub ARealizzer1FixtureMatchedToAFileThatIsNoFixtureLeavesTheThreadsRunning()
        OpenFreshSession()
        Dim notes = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "Notes.d2fixture")
        ' The file has the extension of the package MatchTo exports, but its contents are plain
        ' text.
        File.WriteAllText(notes, "not a fixture")
        MatchTo("Spot, Mode 1")
        ' Every match MatchTo has just stored is pointed at this file.
        ChangeMatches("Filename", notes)
        Assert.True(New RealizzerOne.OldRealizzerImporter().ImportProject(New FileInfo(Sample("Realizzer1", "ImportR1Sample", "show.project"))))
        ' AddressOf passes PressOK as the action, so the exception is expected from the OK click
        ' rather than from the import call above.
        Assert.ThrowsAny(Of Exception)(AddressOf PressOK)
        ' Both flags are checked, so neither the render thread nor the engine thread may be left
        ' paused.
        Assert.False(ThreadSync.Is3DPaused OrElse ThreadSync.IsControlPaused)
        Core.CloseSession()
    End Sub

    ' The earlier match names a second mode, and the library spot has one: the import stops at
    ' it, and the render and engine threads run on.
    <Fact>
    Public Sub AGrandMAPatchMatchedToAModeTheLibraryFixtureLacksLeavesTheThreadsRunning()
        OpenFreshSession()
        MatchTo("Spot, 2Ch ", "Dimmer, 1Ch ")
        ChangeMatches("ModeIndex", "1")
        Assert.True(New TMAPatchImport().ImportPatch(New FileInfo(Sample("grandMA", "patch.xml"))))
        Assert.ThrowsAny(Of Exception)(AddressOf PressOK)
        Assert.False(ThreadSync.Is3DPaused OrElse ThreadSync.IsControlPaused)
        Core.CloseSession()
    End Sub

    ''' <summary>A model file with two meshes.</summary>
    Private Shared ReadOnly TwoMeshes As String = String.Join(vbLf, "o Riser", "v 0 0 0", "v 2 0 0", "v 2 1 0", "f 1 2 3", "o Step", "v 0 0 1", "v 1 0 1", "v 1 1 1", "f 4 5 6", "")

    ''' <summary>
    ''' A new session; the first in a fresh settings folder says that the default layout (which an
    ''' installed program ships) is missing, which is not the importers' concern.
    ''' </summary>
    Private Shared Sub OpenFreshSession()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        BehindTheCheck.Dialogs.Clear()
    End Sub

    Friend Shared Function Sample(ParamArray parts As String()) As String
        ' Assembly.Location is the test DLL's path, and the samples live in the Data folder beside
        ' it. For example, Sample("MVR", "sample.mvr") gives that folder\Data\MVR\sample.mvr.
        Dim folder As String = Path.GetDirectoryName(GetType(ImporterTests).Assembly.Location)
        Return Path.Combine({folder, "Data"}.Concat(parts).ToArray())
    End Function

    ''' <summary>
    ''' Matches each key to a library spot of one 16 channel mode, as the user's earlier match.
    ''' </summary>
    Friend Shared Sub MatchTo(ParamArray keys As String())
        ' The spot is built in memory and never added to a project. Its only mode has sources on
        ' slots 1 to 16.
        Dim spot As New TFixture With {.Name = "Spot"}
        Dim mode As New TFeatureMode(spot) With {.Name = "Mode 1"}
        For slot As Integer = 1 To 16
            mode.DataSources.Add(New TSource_DMX With {.Name = "Channel " & slot, .Slot1 = slot})
        Next
        spot.Modes.Add(mode)
        Dim package As String = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "Spot.d2fixture")
        ' Call is needed because a Visual Basic statement cannot begin with New.
        Call New TPackageFile(Core.Session.V3DEngine).ExportObject(spot, package, True)

        Dim doc As New XmlDocument
        Dim template = doc.AppendChild(doc.CreateElement("MatchTemplate"))
        ' Each key becomes one x element, stored verbatim with trailing spaces included, as in
        ' "Spot, 2Ch ". Every key points at the same package and at mode index 0, its only mode.
        For Each key In keys
            Dim x = DirectCast(template.AppendChild(doc.CreateElement("x")), XmlElement)
            x.SetAttribute("OldFixtureName", key)
            x.SetAttribute("Filename", package)
            x.SetAttribute("ModeIndex", "0")
            x.SetAttribute("Name", "Spot")
            x.SetAttribute("Open", "False")
            x.SetAttribute("AllowImport", "True")
        Next
        ' Save overwrites any earlier MatchInfo.xml, so only the keys from this call remain
        ' stored.
        doc.Save(Path.Combine(Globals.Folders.Path_ApplicationSettings.FullName, "MatchInfo.xml"))
    End Sub

    ''' <summary>Sets the attribute of each stored match, as the user's earlier match left it.</summary>
    Private Shared Sub ChangeMatches(ByVal name As String, ByVal value As String)
        ' This expects the MatchInfo.xml written by an earlier MatchTo, because XmlDocument.Load
        ' throws when the file is not there.
        Dim file As String = Path.Combine(Globals.Folders.Path_ApplicationSettings.FullName, "MatchInfo.xml")
        Dim doc As New XmlDocument
        doc.Load(file)
        ' Each child is cast to XmlElement, which holds because MatchTo writes only x elements
        ' under the root.
        For Each x As XmlElement In doc.DocumentElement.ChildNodes
            x.SetAttribute(name, value)
        Next
        doc.Save(file)
    End Sub

    Friend Shared Sub PressOK()
        ' Single throws unless exactly one match window is open. That is also why Dispose closes
        ' any window a failed test left behind.
        Dim match = BehindTheCheck.OpenForms().OfType(Of frmFixtureMatch)().Single()
        ' Button1 confirms the matches, while Button2 is the button the cancel test presses.
        BehindTheCheck.Find(Of Button)(match, "Button1").PerformClick()
    End Sub

    ''' <summary>The fixtures as "ID universe.address" (universes counted from 1), in ID order.</summary>
    Private Shared Function Patches() As String()
        ' The ID and the address text are joined by a space: ID 102 at 1.17 gives "102 1.17".
        Return Core.Session.Project.AllFixtures.OrderBy(Function(f) f.FixtureID).Select(Function(f) f.FixtureID & " " & f.DMXStartAddressText).ToArray()
    End Function

End Class

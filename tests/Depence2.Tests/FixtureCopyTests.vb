Imports System.IO
Imports Depence_2
Imports V3D
Imports V3D.Objects
Imports Xunit

' Fixtures as the program makes them: copies of a library fixture added to a new project, fixtures
' an importer brings in, and the connections the old project importer makes between fixtures.
Public Class FixtureCopyTests
    Inherits OpenProjectTests

    Private Shared Function Programmer() As frmScreen_Programmer
        Return Screen(Of frmScreen_Programmer)()
    End Function

    ''' <summary>A library spot of six channels, its first a dimmer, as the asset library hands it over.</summary>
    Private Shared Function LibrarySpot() As TFixture
        Dim spot As New TFixture With {.Name = "Spot"}
        Dim mode As New TFeatureMode(spot) With {.Name = "6 channel"}
        For slot As Integer = 1 To 6
            mode.DataSources.Add(New TSource_DMX With {.Name = "Channel " & slot, .Slot1 = slot, .MyFixture = spot})
        Next
        mode.DataSources(0).Features.Add(New Features.TFeature_Amber(mode.DataSources(0)) With {.IdentifyKey = "Dimmer", .Text = "Dimmer"})
        mode.DataSources(0).Features(0).Conditions.Add(New TCondition)
        mode.DataSources(0).Features(0).Conditions(0).Ranges.Add(New TConditionRange With {.Maximum = 1})
        spot.Modes.Add(mode)
        spot.PatchedMode = mode
        Return spot
    End Function

    ''' <summary>Selects the fixture alone, picks the programmer's first channel and moves its fader up by half.</summary>
    Private Shared Sub FaderUpOn(ByVal fixture As TFixture)
        SelectOnly(fixture)
        ShowControlTests.PickFirstColumn(Programmer())
        ShowControlTests.FaderUp(Programmer())
    End Sub

    <Fact>
    Public Sub EachAddedCopyOfALibraryFixtureSendsOnItsOwnChannels()
        Programmer().Show()
        Try
            BehindTheCheck.Answer = Function(f)
                                        If Not TypeOf f Is frmAddObjects Then Return False
                                        DirectCast(f, frmAddObjects).numObjects.Value = 3
                                        BehindTheCheck.Find(Of Button)(f, "btnOK").PerformClick()
                                        Return True
                                    End Function
            Core.GUIAction3D.AddAssetToProject(LibrarySpot(), True)
            Dim copies = Core.Session.Project.AllFixtures.OrderBy(Function(f) f.DMXStartAddr).ToList()
            Assert.Equal({"1.1", "1.7", "1.13"}, copies.Select(Function(f) f.DMXStartAddressText))
            ' A condition's range edited on one copy (as the conditions dialog does) stays the other copies' own.
            copies(0).Modes(0).DataSources(0).Features(0).Conditions(0).Ranges(0).Maximum = 0.5F
            Assert.Equal(1.0F, copies(1).Modes(0).DataSources(0).Features(0).Conditions(0).Ranges(0).Maximum)

            ' The output earlier sessions left is cleared, as the DMX console's reset does.
            DMX_Buffer.ResetBuffers(False)
            FaderUpOn(copies(1))
            Assert.Equal(copies(1), Programmer().ProgrammerGrid1.list_Row.Single().SubFixture.ParentFixture)
            ' The second copy's dimmer (channel 7) moves; the first and third copies' stay.
            Assert.InRange(CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(6)), 125, 130)
            Assert.Equal(0, CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)))
            Assert.Equal(0, CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(12)))
        Finally
            Programmer().Hide()
        End Try
    End Sub

    <Fact>
    Public Sub AnImportedPatchedFixtureListsItsChannelsInTheProgrammer()
        Programmer().Show()
        Try
            ImporterTests.MatchTo("Spot, 2Ch ", "Dimmer, 1Ch ")
            Assert.True(New TMAPatchImport().ImportPatch(New FileInfo(ImporterTests.Sample("grandMA", "patch.xml"))))
            ImporterTests.PressOK()
            SelectOnly(Spot(101))
            Dim row = Programmer().ProgrammerGrid1.list_Row.Single()
            Assert.Same(Spot(101), row.SubFixture.ParentFixture)
            Assert.Equal(16, row.Cells.Count)
        Finally
            Programmer().Hide()
        End Try
    End Sub

    ''' <summary>
    ''' Imports the old project. The stand-in's packages keep no connectors: in the import's new
    ''' session each spot gets a power input and output as it is added, as a library spot has them.
    ''' </summary>
    Private Shared Sub ImportOldProject(ByVal file As String)
        ImporterTests.MatchTo("Spot.xml -  Chn: 2")
        Assert.True(New DepenceOne.OldDepenceImporter().ImportProject(New FileInfo(file)))
        Dim plugs As TEvent.AfterAddObjectEventHandler = Sub(p, objects)
                                                             For Each f In objects.OfType(Of TFixture)().Where(Function(x) x.Connectors.Count = 0)
                                                                 f.Connectors.Add(New TPowerConnector With {.ConnectorType = ConnectorType.InputConnector, .MyFixture = f})
                                                                 f.Connectors.Add(New TPowerConnector With {.ConnectorType = ConnectorType.OutputConnector, .MyFixture = f})
                                                             Next
                                                         End Sub
        AddHandler TEvent.AfterAddObject, plugs
        Try
            ImporterTests.PressOK()
        Finally
            RemoveHandler TEvent.AfterAddObject, plugs
        End Try
    End Sub

    ''' <summary>What plugs into the fixture's input.</summary>
    Private Shared Function Feed(ByVal fixture As TFixture) As TBaseConnector
        Return fixture.Connectors.Single(Function(c) c.ConnectorType = ConnectorType.InputConnector).ConnectedTo
    End Function

    Private Shared Function Spot(ByVal id As Integer) As TFixture
        Return Core.Session.Project.AllFixtures.Single(Function(f) f.FixtureID = id)
    End Function

    <Fact>
    Public Sub AnImportedOldProjectPlugsTheFeedingFixtureIntoTheOneThatDependsOnIt()
        ImportOldProject(ImporterTests.Sample("Depence1", "ImportD1Sample", "SyncroWorld.xml"))
        ' Spot 2 (ID 12) depends on Spot 1's pan (ID 11): Spot 1's output feeds Spot 2's input.
        Assert.Same(Spot(11), Feed(Spot(12)).MyFixture)
        Assert.Equal(ConnectorType.OutputConnector, Feed(Spot(12)).ConnectorType)
    End Sub

    <Fact>
    Public Sub AnImportedOldProjectFeedsTwoDependentFixturesThroughADistributor()
        ' The sample with a third spot (ID 13) that, like Spot 2, depends on Spot 1's pan.
        Dim sample = ImporterTests.Sample("Depence1", "ImportD1Sample", "SyncroWorld.xml")
        Dim file = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "SyncroWorld.xml")
        IO.File.Copy(Path.Combine(Path.GetDirectoryName(sample), "SyncroWorld3D.xml"), Path.Combine(Path.GetDirectoryName(file), "SyncroWorld3D.xml"))
        Dim doc As New Xml.XmlDocument
        doc.Load(sample)
        Dim spot3 = DirectCast(doc.SelectSingleNode("//fixture[@PatchID='12']").CloneNode(True), Xml.XmlElement)
        spot3.SetAttribute("FixGUID", Guid.NewGuid().ToString())
        spot3.SetAttribute("PatchID", "13")
        doc.SelectSingleNode("//objects").AppendChild(spot3)
        doc.Save(file)
        ImportOldProject(file)

        ' Spot 1 feeds the distributor, which feeds each of the others from an output of its own.
        Dim distributor = Core.Session.Project.AllFixtures.Single(Function(f) f.Name = "Power Distributor")
        Assert.Same(Spot(11), Feed(distributor).MyFixture)
        Assert.Same(distributor, Feed(Spot(12)).MyFixture)
        Assert.Same(distributor, Feed(Spot(13)).MyFixture)
        Assert.NotSame(Feed(Spot(12)), Feed(Spot(13)))
        Assert.Same(Spot(12), Feed(Spot(12)).ConnectedTo.MyFixture)
    End Sub

End Class

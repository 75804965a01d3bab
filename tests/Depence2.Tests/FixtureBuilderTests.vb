Imports System.IO
Imports Depence_2
Imports SlimDX
Imports V3D
Imports V3D.Objects
Imports Xunit

' The fixture builder's jobs, in the session that File (Asset) > New Fixture opens (the asset
' builder version, behind the licence check): features dropped from the feature library onto a
' channel, the saved fixture opened again, the asset analyzer's findings, and the commands this
' build can't do.
Public Class FixtureBuilderTests
    Implements IDisposable

    Private ReadOnly main As frmMain
    ''' <summary>The texts of the message boxes answered by PressText.</summary>
    Private ReadOnly messages As New List(Of String)

    Public Sub New()
        main = BehindTheCheck.Start()
        Core.CloseSession()
        Globals.TGlobal.IsFixtureBuilder = True
        Click(main.FileAssetToolStripMenuItem, main.FixtureAssetToolStripMenuItem)
        Core.Session.CurrentFixture.Name = "Spot X"
        BehindTheCheck.Dialogs.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        BehindTheCheck.Answer = Nothing
        Globals.TGlobal.IsFixtureBuilder = False
        Core.CloseSession()
    End Sub

    ''' <summary>Gives the builder's fixture a mode of one channel, Red, with the feature made for it if any, and
    ''' shows it in the builder's screens.</summary>
    Private Function RedChannel(Optional ByVal withFeature As Func(Of TSource_DMX, TBaseFeature) = Nothing) As TSource_DMX
        Dim fixture As TFixture = Core.Session.CurrentFixture
        Dim mode As New TFeatureMode(fixture) With {.Name = "Standard"}
        Dim source As New TSource_DMX With {.Name = "Red", .Slot1 = 1, .MyFixture = fixture}
        If withFeature IsNot Nothing Then source.Features.Add(withFeature(source))
        mode.DataSources.Add(source)
        fixture.Modes.Add(mode)
        TEvent.Raise_AssetBuilderFixtureChanged(main)
        Return source
    End Function


    <Fact>
    Public Sub AFeatureDroppedOnAChannelIsSavedAndOpenedAgainWithItsSettingsTheConnectorsAndWeight()
        RedChannel()
        Core.Session.CurrentFixture.Weight = 12.5F
        Screen(Of screen_BuildConnectors)().btnInputElectrical.PerformClick()
        Screen(Of screen_BuildConnectors)().btnOutputLight.PerformClick()

        ' The user drags the library's Red tile onto the channel. Mono runs no real drag, so the
        ' drop handler is given the data the library's drag puts together.
        Dim tile = Screen(Of screen_FeatureLibrary)().ListView1.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "Red")
        Dim settings = Screen(Of screen_DMXSettings)()
        settings.Show()
        Dim channel = settings.tvSources.Nodes(0).Nodes(0)
        Dim point = settings.tvSources.PointToScreen(channel.Bounds.Location + New Size(2, 2))
        Dim drag As New DragEventArgs(New DataObject(tile.Tag), 0, point.X, point.Y, DragDropEffects.Move, DragDropEffects.None)
        BehindTheCheck.Invoke(settings, "tvSources_DragOver", settings.tvSources, drag)
        Assert.Equal(DragDropEffects.Move, drag.Effect)
        BehindTheCheck.Invoke(settings, "tvSources_DragDrop", settings.tvSources, drag)
        Assert.Equal("Red", Assert.Single(channel.Nodes.Cast(Of TreeNode)()).Text)
        ' The user picks the feature and edits its rows in the feature settings grid.
        settings.tvSources.SelectedNode = channel.Nodes(0)
        Dim edits As New Dictionary(Of String, Object) From {{"Logical_Min", -10.5F}, {"Logical_Max", 270.0F}, {"Logical_Unit", "°"},
            {"Hidden", True}, {"Description", "Red LED"}, {"IdentifyKey", "R1"}, {"FeatureGroup", Globals.FEATURE_CATEGORYS.Intensity}}
        For Each edit In edits
            GridRow(settings.FeatureSettings.PG1, edit.Key).PropertyDescriptor.SetValue(Nothing, edit.Value)
        Next
        settings.Hide()

        SaveAssetCloseAndOpenAgain(main, "Spot.dfix")

        Dim source = Core.Session.CurrentFixture.Modes.Single().DataSources.Single()
        Assert.Same(source, Assert.IsType(Of Features.TFeature_Red)(source.Features.Single()).Source)
        For Each edit In edits
            Assert.Equal(edit.Value, CallByName(source.Features.Single(), edit.Key, CallType.Get))
        Next
        Assert.Equal("Red", Screen(Of screen_DMXSettings)().tvSources.Nodes(0).Nodes(0).Nodes(0).Text)
        Dim connectors = Screen(Of screen_BuildConnectors)()
        Assert.Equal("Power 1", connectors.lvInput.Items.Cast(Of ListViewItem)().Single().Text)
        Assert.Equal("Data 1", connectors.lvOutput.Items.Cast(Of ListViewItem)().Single().Text)
        Assert.Equal(12.5F, Core.Session.CurrentFixture.Weight)
    End Sub

    <Fact>
    Public Sub TheAnalyzerListsTheFaultsOfTheFixtureBeingBuilt()
        Core.Session.CurrentFixture.Position = New Vector3(2, 0, 0)
        Dim results = Screen(Of screen_AssetAnalyzerResult)()
        ' The analyzer checks every 5 seconds on a thread of its own; its window's timer reads the
        ' findings (ticked here, without pumping the other windows' messages meanwhile).
        Dim texts As New List(Of String)
        Dim until As Date = Date.Now.AddSeconds(20)
        Do While Not texts.Contains(" | Fixture | Fixture is not centered") AndAlso Date.Now < until
            Threading.Thread.Sleep(100)
            BehindTheCheck.Invoke(results, "Timer1_Tick", results.Timer1, EventArgs.Empty)
            texts = results.dgv1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)).ToList()
        Loop
        Assert.Contains(" | Fixture | Fixture is not centered", texts)
        Assert.Contains(" | Spot X | No Manufacturer Name", texts)
        Assert.Contains(" | Spot X | Fixture Weight is 0 kg", texts)
    End Sub

    <Fact>
    Public Sub TemplatesAndThePhotometricExportSayThisBuildCantDoThemAndChangeNothing()
        Dim folder As String = Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName)
        Dim model As String = Path.Combine(folder, "Head.3ds")
        File.WriteAllText(model, "")
        Dim export As String = Path.Combine(folder, "Photometric.csv")
        BehindTheCheck.Answer = Function(f) PickFile(f, model, "Open") OrElse PickFile(f, export, "Save") OrElse PressText(f, "OK", messages)

        For Each item In {main.ImportMovingHead3DTemplateToolStripMenuItem, main.ImportScanner3DTemplateToolStripMenuItem, main.ImportSpot3DTemplateToolStripMenuItem}
            BehindTheCheck.Invoke(main.ToolStripDropDownButton1, "OnDropDownShow", EventArgs.Empty)
            item.PerformClick()
        Next
        BehindTheCheck.Find(Of ToolStrip)(main, "ToolStrip2").Items("btnFixtureToMovingHead").PerformClick()
        Click(main.FileAssetToolStripMenuItem, main.PhotometricTestExportToolStripMenuItem)

        Assert.Equal(5, messages.Count)
        Assert.All(messages, Sub(m) Assert.Contains("not available in this build", m))
        Assert.Empty(Assert.Single(Core.Session.Project.AllFixtures).Childs)
        Assert.False(File.Exists(export))
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub RemoveLinkInTheFeatureSettingsClearsTheLinksOfTheFeature()
        Dim feature = RedChannel(Function(s) New TFeature_RAW(s) With {.Text = "Red"}).Features.Single()
        Dim settings = Screen(Of screen_DMXSettings)()
        settings.Show()
        ' The user picks the feature (the tree reports it once it has its window).
        Dim handle = settings.tvSources.Handle
        settings.tvSources.SelectedNode = settings.tvSources.Nodes(0).Nodes(0).Nodes(0)
        ' The user links the selected lens to the feature, then removes the links again.
        SelectOnly(Core.GUIAction3D.AddSceneObject(GetType(T3DCube), True, True))
        BehindTheCheck.Answer = Function(f) PressText(f, "Yes")
        settings.FeatureSettings.ToolStripButton1.PerformClick()
        settings.FeatureSettings.ListBox1.SelectedIndex = 0
        settings.FeatureSettings.btnDelLink.PerformClick()
        settings.Hide()
        Assert.Empty(feature.LinkedObjects)
        Assert.Equal(0, settings.FeatureSettings.ListBox1.Items.Count)
    End Sub

    <Fact>
    Public Sub TheConditionsOfAFeatureAreSavedWithTheFixtureAndOpenedAgain()
        RedChannel(Function(s) New Features.TFeature_Red(s))
        Dim settings = Screen(Of screen_DMXSettings)()
        settings.Show()
        Dim handle = settings.tvSources.Handle
        settings.tvSources.SelectedNode = settings.tvSources.Nodes(0).Nodes(0).Nodes(0)
        ' The user opens the feature's conditions, adds one with a range from 10 to 20 and closes them.
        settings.FeatureSettings.ToolStripButton2.PerformClick()
        Dim conditions = BehindTheCheck.OpenForms().OfType(Of dlgConditions)().Single()
        conditions.btnAddCondition.PerformClick()
        conditions.btnAddRange.PerformClick()
        conditions.nudMaximum.Value = 20
        conditions.nudMinimum.Value = 10
        conditions.btnClose.PerformClick()
        settings.Hide()

        SaveAssetCloseAndOpenAgain(main, "Spot.dfix")
        Dim feature = Core.Session.CurrentFixture.Modes.Single().DataSources.Single().Features.Single()
        Dim range = Assert.Single(Assert.Single(feature.Conditions).Ranges)
        Assert.Equal(10.0F, range.Minimum)
        Assert.Equal(20.0F, range.Maximum)
    End Sub

    <Fact>
    Public Sub AWheelsSlotsBuiltInTheWheelEditorAreSavedWithTheFixtureAndOpenedAgain()
        ' The user adds a colour wheel from the hierarchy and drags it into the fixture.
        Screen(Of frmScreen_Hierachy)().ColorWheelToolStripMenuItem.PerformClick()
        Dim wheel = Core.Session.Project.AllWheelObjects.Single()
        wheel.ParentObject = Core.Session.CurrentFixture
        ' In the wheel's Slots row the user adds two slots and makes the
        ' second a prism of 4 facets.
        Dim window = Screen(Of frmScreen_ObjectSettings)()
        window.Show()
        Dim editor = DirectCast(OpenRow(window.Controls.Find("SnPropertyGrid1", True).Cast(Of SNPropertyGrid)().Single(), "Slots").DroppedDown, TPGEdit_Wheel).WheelEdit
        window.Hide()
        TypeIn("2")
        editor.AddSlotToolStripMenuItem.PerformClick()
        editor.SelectedSlotIndex = 1
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is frmPrismEditor OrElse Not PressText(f, "4 facettes") Then Return False
                                    f.Close()
                                    Return True
                                End Function
        editor.ChangeToPrismToolStripMenuItem.PerformClick()

        SaveAssetCloseAndOpenAgain(main, "Spot.dfix")
        Dim slots = Core.Session.Project.AllWheelObjects.Single().Slots.Entries
        Assert.Equal(2, slots.Count)
        Assert.False(slots(0).IsPrism)
        Assert.True(slots(1).IsPrism)
        Assert.Equal(4, slots(1).PrismFacetPosScale.Count)
    End Sub

    <Fact>
    Public Sub AWheelLinkedToAFeatureIsSavedWithTheFixtureAndListedInTheFeatureSettingsAgain()
        RedChannel(Function(s) New Features.TFeature_Red(s))
        Screen(Of frmScreen_Hierachy)().ColorWheelToolStripMenuItem.PerformClick()
        Dim wheel = Core.Session.Project.AllWheelObjects.Single()
        wheel.ParentObject = Core.Session.CurrentFixture
        ' The user picks the feature, selects the wheel and adds it to the feature's links.
        Dim settings = Screen(Of screen_DMXSettings)()
        settings.Show()
        Dim handle = settings.tvSources.Handle
        settings.tvSources.SelectedNode = settings.tvSources.Nodes(0).Nodes(0).Nodes(0)
        SelectOnly(wheel)
        BehindTheCheck.Answer = Function(f) PressText(f, "Yes")
        settings.FeatureSettings.ToolStripButton1.PerformClick()
        settings.Hide()

        SaveAssetCloseAndOpenAgain(main, "Spot.dfix")
        settings = Screen(Of screen_DMXSettings)()
        settings.Show()
        handle = settings.tvSources.Handle
        settings.tvSources.SelectedNode = settings.tvSources.Nodes(0).Nodes(0).Nodes(0)
        settings.Hide()
        Assert.Same(Core.Session.Project.AllWheelObjects.Single(), settings.FeatureSettings.ListBox1.Items.Cast(Of Object)().Single())
    End Sub

End Class

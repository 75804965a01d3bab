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
    ''' <summary>The texts of the message boxes answered by Press.</summary>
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

    <Fact>
    Public Sub AFeatureDroppedOnAChannelIsSavedAndOpenedAgainWithTheConnectorsAndWeight()
        Dim fixture As TFixture = Core.Session.CurrentFixture
        Dim mode As New TFeatureMode(fixture) With {.Name = "Standard"}
        mode.DataSources.Add(New TSource_DMX With {.Name = "Red", .Slot1 = 1, .MyFixture = fixture})
        fixture.Modes.Add(mode)
        TEvent.Raise_AssetBuilderFixtureChanged(main)
        fixture.Weight = 12.5F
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
        settings.Hide()

        Dim target As String = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "Spot.dfix")
        BehindTheCheck.Answer = Function(f) PickFile(f, target, "Save")
        Click(main.FileAssetToolStripMenuItem, main.SaveAsAssetToolStripMenuItem)
        Click(main.FileAssetToolStripMenuItem, main.CloseAssetToolStripMenuItem)
        BehindTheCheck.Answer = Function(f) PickFile(f, target, "Open")
        Click(main.FileAssetToolStripMenuItem, main.OpenAssetToolStripMenuItem)

        Dim source = Core.Session.CurrentFixture.Modes.Single().DataSources.Single()
        Assert.Same(source, Assert.IsType(Of Features.TFeature_Red)(source.Features.Single()).Source)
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
        BehindTheCheck.Answer = Function(f) PickFile(f, model, "Open") OrElse PickFile(f, export, "Save") OrElse Press(f, "OK")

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

    ' ---- Helpers ----

    Private Shared Function Screen(Of T As Form)() As T
        Return Core.Session.ScreenManager.LoockUpScreenList.OfType(Of T)().Single()
    End Function

    ''' <summary>Opens the menu (and the submenu on the way) and clicks the item, as a user.</summary>
    Private Shared Sub Click(ByVal menu As ToolStripMenuItem, ByVal item As ToolStripMenuItem)
        BehindTheCheck.Invoke(menu, "OnDropDownShow", EventArgs.Empty)
        Dim owner = TryCast(item.OwnerItem, ToolStripMenuItem)
        If owner IsNot Nothing AndAlso owner IsNot menu Then BehindTheCheck.Invoke(owner, "OnDropDownShow", EventArgs.Empty)
        Assert.True(item.Enabled, item.Text & " is disabled.")
        item.PerformClick()
    End Sub

    Private Function PickFile(ByVal f As Form, ByVal name As String, ByVal button As String) As Boolean
        Dim box = AllControls(f).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        If box Is Nothing OrElse Not AllControls(f).OfType(Of Button)().Any(Function(b) b.Text.Replace("&", "") = button) Then Return False
        box.Text = name
        Return Press(f, button)
    End Function

    ''' <summary>Presses the button with the text; a message box's text is kept in messages.</summary>
    Private Function Press(ByVal f As Form, ByVal text As String) As Boolean
        Dim button = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = text)
        If button Is Nothing Then Return False
        Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        If message IsNot Nothing Then messages.Add(CStr(message.GetValue(f)))
        button.PerformClick()
        Return True
    End Function

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

End Class

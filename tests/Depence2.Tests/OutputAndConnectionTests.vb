Imports Depence_2
Imports V3D
Imports V3D.Objects
Imports Xunit

' The DMX output screen, the distributors and connections between fixtures, and the Fixture
' Manager's fixture IDs, each in a new project with patched fixtures, used as a user would.
Public Class OutputAndConnectionTests
    Inherits OpenProjectTests

    Private ReadOnly fixtures As TFixture()

    Public Sub New()
        fixtures = {ScreenTests.PatchedFixture(1), ScreenTests.PatchedFixture(5), ScreenTests.PatchedFixture(9), ScreenTests.PatchedFixture(13)}
        For i = 0 To 3
            fixtures(i).FixtureID = i + 1
            fixtures(i).PatchColor = Color.FromArgb(255, 0, 200, 0)
        Next
    End Sub

    ''' <summary>Adds a distributor from the viewport's object menu, as the user's right click opens it.</summary>
    Private Shared Function AddDistributor(ByVal item As Func(Of TRenderViewControl, ToolStripMenuItem)) As TFixture
        Dim view = RenderView()
        Dim before = Core.Session.Project.AllFixtures.ToList()
        BehindTheCheck.Invoke(view.ContextMenu_Object, "OnOpening", New ComponentModel.CancelEventArgs())
        item(view).PerformClick()
        Return Core.Session.Project.AllFixtures.Except(before).Single()
    End Function

    <Fact>
    Public Sub AddDistributorMakesADistributorOfEachKindInTheProject()
        Dim water = AddDistributor(Function(v) v.WaterDistributorToolStripMenuItem)
        Dim power = AddDistributor(Function(v) v.PowerDistributorToolStripMenuItem)
        Dim light = AddDistributor(Function(v) v.LightDistributorToolStripMenuItem)
        Assert.Equal({"Water Distributor", "Power Distributor", "Light Distributor"}, {water.Name, power.Name, light.Name})
        ' One input feeds its outputs, each a connector of its kind.
        Assert.All(water.Connectors, Sub(c) Assert.IsType(Of TWaterConnector)(c))
        Assert.All(light.Connectors, Sub(c) Assert.IsType(Of TLightConnector)(c))
        Assert.Equal(1, power.GetInputCount())
        Assert.True(power.GetOutputCount() > 1)
    End Sub

    <Fact>
    Public Sub DisconnectDependenciesLetsGoOfBothSides()
        Dim distributor = AddDistributor(Function(v) v.PowerDistributorToolStripMenuItem)
        Dim input As New TPowerConnector With {.ConnectorType = ConnectorType.InputConnector, .MyFixture = fixtures(0)}
        fixtures(0).Connectors.Add(input)
        SelectOnly(distributor, fixtures(0))
        Click(main.EditToolStripMenuItem, main.AutoConnectDependenciesToolStripMenuItem)
        Assert.Same(distributor, input.ConnectedTo.MyFixture)
        Assert.Same(input, input.ConnectedTo.ConnectedTo)

        ' The distributor alone is let go of: the fixture it fed no longer points at it.
        SelectOnly(distributor)
        Click(main.EditToolStripMenuItem, main.DisconnectDependenciesToolStripMenuItem)
        Assert.All(distributor.Connectors, Sub(c) Assert.Null(c.ConnectedTo))
        Assert.Null(input.ConnectedTo)
    End Sub

    <Fact>
    Public Sub TheFixtureManagerReplacesATypedFixtureIDThatAnotherFixtureHas()
        Dim window = Screen(Of frmScreen_FixtureManager)()
        window.Show()
        Try
            window.ShowAllFixturesToolStripMenuItem.PerformClick()
            Dim grid = window.DataGrid
            Dim column = grid.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.DataPropertyName = "FixtureID")
            grid.CurrentCell = grid.Rows(0).Cells(column.Index)
            Assert.True(grid.BeginEdit(True))
            grid.EditingControl.Text = "3"
            Assert.True(grid.EndEdit())
            ' The third fixture has 3: the first takes the next free ID from 3 on, and shows it.
            Assert.Equal({5, 2, 3, 4}, fixtures.Select(Function(f) f.FixtureID))
            Assert.Equal("5", grid.Rows(0).Cells(column.Index).FormattedValue)
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheDMXViewOpensFromTheWindowsMenuAndShowsThePatchedChannels()
        Dim item = OpenMenu(main.WindowsToolStripMenuItem).OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "DMX View")
        Dim window = DirectCast(item.Tag, frmScreen_DMXOutput)
        Dim grid = BehindTheCheck.Find(Of DMXOutputGrid)(window, "DmxOutputGrid1")
        Dim paints As Integer = 0
        ' Paints that go on by themselves never let the program idle: past a bound the window is
        ' hidden, which ends them, and the test fails below.
        AddHandler grid.Paint, Sub()
                                   paints += 1
                                   If paints = 300 Then window.Hide()
                               End Sub
        item.PerformClick()
        Try
            Dim until = Now.AddSeconds(1)
            While Now < until
                Application.DoEvents()
            End While
            Assert.InRange(paints, 1, 60)
            ' Cells of 48 by 32 fill the rows beside the scroll bar; the four fixtures' channels 1
            ' to 16 have their patch colour under the value, channel 17 none.
            Dim columns = (grid.Width - BehindTheCheck.Find(Of VScrollBar)(grid, "VS1").Width - 2) \ 48
            Using picture As New Bitmap(grid.Width, grid.Height)
                grid.DrawToBitmap(picture, New Rectangle(Point.Empty, grid.Size))
                For Each channel In {1, 16, 17}
                    Dim bar = picture.GetPixel(((channel - 1) Mod columns) * 48 + 10, ((channel - 1) \ columns) * 32 + 28)
                    Assert.Equal(channel < 17, bar.ToArgb() = fixtures(0).PatchColor.ToArgb())
                Next
            End Using
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheIORoutingLightsTheUniverseThatSends()
        ' A dimmer on universe 2, channel 1, at half from the programmer.
        Dim spot = ShowControlTests.Fixture(101, 1)
        spot.DMXLine = 1
        Dim programmer = Screen(Of frmScreen_Programmer)()
        Dim window = Screen(Of frmScreen_IORouting)()
        programmer.Show()
        window.Show()
        Try
            SelectOnly(spot)
            ShowControlTests.PickFirstColumn(programmer)
            ShowControlTests.FaderUp(programmer)
            Dim until = Now.AddSeconds(1.2)
            While Now < until
                Application.DoEvents()
            End While
            ' The cell of universe 2 is lit, the cell of universe 3 beside it is not.
            Dim view = window.UniverseView
            Dim cell = view.LED_Width + view.LED_Distance_X
            Using picture As New Bitmap(view.Width, view.Height)
                view.DrawToBitmap(picture, New Rectangle(Point.Empty, view.Size))
                Assert.NotEqual(picture.GetPixel(cell * 2 + 2, 2), picture.GetPixel(cell + 2, 2))
            End Using
        Finally
            programmer.tsbRelease.PerformClick()
            window.Hide()
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub AValueTypedIntoTheDMXViewShowsInItsOwnChannelsCell()
        Dim window = Screen(Of frmScreen_DMXOutput)()
        window.Show()
        Try
            Dim grid = BehindTheCheck.Find(Of DMXOutputGrid)(window, "DmxOutputGrid1")
            grid.Size = New Size(48 * 10 + 30, 32 * 10)
            Dim cell1 = Function() As Color()
                            Using picture As New Bitmap(grid.Width, grid.Height)
                                grid.DrawToBitmap(picture, New Rectangle(Point.Empty, grid.Size))
                                Return (From x In Enumerable.Range(2, 44) From y In Enumerable.Range(2, 24) Select picture.GetPixel(x, y)).ToArray()
                            End Using
                        End Function
            ' The output starts dark; the user double clicks channel 2 and types 200.
            DMX_Buffer.ResetBuffers(False)
            BehindTheCheck.Invoke(grid, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 68, 12, 0))
            cell1()
            TypeIn("200")
            BehindTheCheck.Invoke(grid, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 68, 12, 0))
            Assert.Equal(200, CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(1)))
            ' Channel 1's cell still shows its 0 in the plain colour, not a value above 0 in the
            ' highlight colour (blue, drawn smoothed).
            Assert.DoesNotContain(cell1(), Function(c) c.B > c.R + 80)
        Finally
            Answer = Nothing
            window.Hide()
        End Try
    End Sub

End Class

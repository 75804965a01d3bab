Imports Depence_2
Imports V3D
Imports V3D.Objects
Imports Xunit

' Show control in an open session with patched fixtures: the programmer, its wave effect, the
' selection groups and fixture modules, each used from its screen or menu as a user would.
Public Class ShowControlTests
    Inherits OpenProjectTests

    ''' <summary>
    ''' A fixture of six channels patched from the address, its first channel a dimmer; its sub
    ''' fixture made as the program makes it when it adds a fixture (TGUIActions3D.Add_AddObject).
    ''' </summary>
    Friend Shared Function Fixture(ByVal id As Integer, ByVal address As Integer) As TFixture
        ' The ID feeds the fixture's name and its position text, so each fixture is told apart by
        ' one number; the selection group editor later shows exactly these three strings, for
        ' example "104", "Spot 104", "Truss 104".
        Dim spot As New TFixture With {.Name = "Spot " & id, .FixtureID = id, .UserPosition = "Truss " & id}
        Dim mode As New TFeatureMode(spot) With {.Name = "6 channel"}
        ' Slots 1 to 6 are relative to the start address. With a start address of 7, channel slot
        ' 1 lands on DMX channel 7, which is index 6 in the zero-based output buffer the tests
        ' read.
        For slot As Integer = 1 To 6
            mode.DataSources.Add(New TSource_DMX With {.Name = "Channel " & slot, .Slot1 = slot, .MyFixture = spot})
        Next
        ' Only the first source gets a feature. Tests that reshape the dimmer, by lowering
        ' Features(0).Maximum_Value or adding a strobe, reach this same feature through
        ' DataSources(0).Features.
        Dim dimmer = mode.DataSources(0)
        dimmer.Features.Add(New Features.TFeature_Amber(dimmer) With {.IdentifyKey = "Dimmer", .Text = "Dimmer"})
        spot.Modes.Add(mode)
        spot.PatchedMode = mode
        ' The fixture joins the project before its line and address are set. Its sub fixtures are
        ' built last, once the patched mode and the address are in place.
        Core.Session.Project.AddObject(spot)
        spot.DMXLine = 0
        spot.DMXStartAddr = address
        spot.UpdateSubFixtures(Core.Session.Project)
        Return spot
    End Function

    Private Shared Function FourFixtures() As TFixture()
        ' Each fixture takes six channels, so the start addresses 1, 7, 13 and 19 give four blocks
        ' that neither overlap nor leave gaps. The dimmers sit at buffer indexes 0, 6, 12 and 18.
        Return {Fixture(101, 1), Fixture(102, 7), Fixture(103, 13), Fixture(104, 19)}
    End Function

    ''' <summary>The user clicks the header of the programmer grid's first channel column.</summary>
    Friend Shared Sub PickFirstColumn(ByVal programmer As frmScreen_Programmer)
        Dim grid = programmer.ProgrammerGrid1
        ' The grid is given a fixed size and drawn once into a throwaway bitmap, so it has painted
        ' at this size before the click arrives.
        grid.Size = New Size(800, 300)
        Using picture As New Bitmap(grid.Width, grid.Height)
            grid.DrawToBitmap(picture, New Rectangle(Point.Empty, grid.Size))
        End Using
        ' The click goes to the grid's inner control named "pDraw", at a point 5 pixels past the
        ' row header's width and height constants.
        Click(BehindTheCheck.Find(Of Control)(grid, "pDraw"), New Point(ProgrammerGrid.ROW_HEADER_WIDTH + 5, ProgrammerGrid.ROW_HEADER_HEIGHT + 5))
    End Sub

    ''' <summary>The fixtures alone selected, their first channel picked and a new wave made in the programmer's wave tool.</summary>
    Friend Shared Function NewWave(ByVal programmer As frmScreen_Programmer, ParamArray fixtures As TFixture()) As ctrFXWaveTool_R2
        ' The order matters. The selection decides which rows the grid shows, picking the column
        ' brings up the wave tool, and only then is its New button pressed. Single() fails if the
        ' container holds no wave tool or more than one.
        SelectOnly(fixtures)
        PickFirstColumn(programmer)
        Dim wave = programmer.CtrFXContainer1.Controls.OfType(Of ctrFXWaveTool_R2)().Single()
        wave.btnClearSettings.PerformClick()
        Return wave
    End Function

    ''' <summary>The programmer's gradient tool with a new gradient on the channels.</summary>
    Private Shared Function NewGradient(ByVal sources As List(Of TSource_DMX)) As ctrFXGradientTool
        Dim page = Screen(Of frmScreen_Programmer)().CtrFXContainer1
        ' ShowFX_Color is called directly with the channels rather than through a grid click.
        ' Single() checks that exactly one gradient tool came up.
        page.ShowFX_Color(sources)
        Dim tool = page.Controls.OfType(Of ctrFXGradientTool)().Single()
        tool.btnClearSettings.PerformClick()
        Return tool
    End Function

    ''' <summary>The user pushes the programmer's fader up by half its height.</summary>
    Friend Shared Sub FaderUp(ByVal programmer As frmScreen_Programmer)
        ' The drag starts one pixel above the fader's bottom edge and moves up by half its height,
        ' using integer division. With a height of 200, the mouse goes down at y 199 and moves and
        ' releases at y 99.
        Dim fader = BehindTheCheck.Find(Of DControls.VerticalEndlesMultiValueFader)(programmer, "VF1")
        Dim h = fader.Height
        BehindTheCheck.Invoke(fader, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, h - 1, 0))
        BehindTheCheck.Invoke(fader, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 5, h - 1 - h \ 2, 0))
        BehindTheCheck.Invoke(fader, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, h - 1 - h \ 2, 0))
    End Sub

    <Fact>
    Public Sub SelectingTwoFixturesListsTheirChannelsAndTheFaderSetsBoth()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        ' The window is hidden in Finally whether or not an assertion fails, so it is not left
        ' shown.
        Try
            Dim fixtures = FourFixtures()
            ' Fixtures 101 and 103 are selected and 102 is skipped. The grid must list one row per
            ' selected fixture, in selection order, with a cell for each of the six channels.
            SelectOnly(fixtures(0), fixtures(2))
            Dim rows = programmer.ProgrammerGrid1.list_Row
            Assert.Equal({fixtures(0), fixtures(2)}, rows.Select(Function(r) r.SubFixture.ParentFixture))
            Assert.All(rows, Sub(r) Assert.Equal(6, r.Cells.Count))

            ' The dimmer column for both, and the fader up by half its height.
            PickFirstColumn(programmer)
            FaderUp(programmer)
            ' Channel 1 and channel 13 move; channel 7, of the fixture left out, stays.
            Assert.InRange(CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)), 125, 130)
            Assert.InRange(CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(12)), 125, 130)
            Assert.Equal(0, CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(6)))
        Finally
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub AfterNextTheFaderSetsOnlyTheFirstOfTwoFixtures()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim fixtures = FourFixtures()
            SelectOnly(fixtures(0), fixtures(2))
            ' Highlight is switched on before Next steps through the selection. The same button is
            ' clicked again in Finally, mirroring this click.
            programmer.btnHighLight.PerformClick()
            programmer.btnSelNext.PerformClick()
            ' The single fixture view builds its grid again from the programmer's selection.
            programmer.SingleModeToolStripMenuItem.PerformClick()
            PickFirstColumn(programmer)
            FaderUp(programmer)
            ' Only fixture 101's dimmer, at index 0, reaches half. Fixture 103's dimmer, at index
            ' 12, stays at 0 even though it is still in the selection.
            Assert.InRange(CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)), 125, 130)
            Assert.Equal(0, CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(12)))
        Finally
            programmer.btnHighLight.PerformClick()
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheWaveToolsNewButtonPutsADefaultWaveOnTheChosenChannels()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim fixtures = FourFixtures()
            Dim wave = NewWave(programmer, fixtures(0), fixtures(1))

            ' The new effects live in the programmer chase and are looked up per data source. Only
            ' the first two fixtures were given a wave, hence Take(2).
            Dim chase = Core.Session.Project.ProgrammerTools.GetProgrammerChase()
            Assert.All(fixtures.Take(2), Sub(f) Assert.IsType(Of TFXWave)(chase.GetEffect(f.PatchedMode.DataSources(0))))
            ' The settings panel is enabled once the picked channel carries a wave.
            Assert.True(wave.TableLayoutPanel1.Enabled)
            ' The wave editor opened on the new effect (and was closed here).
            Assert.Single(BehindTheCheck.Dialogs)
        Finally
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub ClickingASelectionGroupSelectsItsFixturesAndItsEditorListsThem()
        Dim window = Screen(Of frmScreen_SelectionGroups)()
        window.Show()
        Try
            Dim fixtures = FourFixtures()
            ' Fixtures 102 and 104 are grouped. The typed text is there for the name the group
            ' button asks for.
            SelectOnly(fixtures(1), fixtures(3))
            TypeIn("Side")
            window.btnGroupSelected.PerformClick()
            ' Single() also proves that the button made exactly one group.
            Dim group = Core.Session.Project.SelectionGroups.OfType(Of TSelectionGroup)().Single()
            ' The selection is cleared so that the later click on the group is the only thing that
            ' can select the two fixtures again.
            Selection.Selection_Clear(Nothing, True)

            Dim tree = window.TreeList
            ' The node is found by the record it is bound to, not by its text or position, and the
            ' click lands 2 pixels inside its top left corner.
            Dim node = window.TreeList.GetNodeList().Single(Function(n) tree.GetDataRecordByNode(n) Is group)
            Dim p As New Point(node.Bounds.Left + 2, node.Bounds.Top + 2)
            Click(tree, p)
            Assert.Equal({fixtures(1), fixtures(3)}, Selection.SelectedObjectsSorted)

            ' Edit from the group's context menu: the dialog lists each fixture's ID, name and position.
            Dim rows As String()() = Nothing
            ' The handler ignores every form except the edit dialog by returning False. For that
            ' dialog it copies the grid's formatted text row by row, then cancels the dialog so
            ' nothing is changed.
            BehindTheCheck.Answer = Function(f)
                                        If Not TypeOf f Is dlgEditSelectionGroup Then Return False
                                        Dim grid = BehindTheCheck.Find(Of DataGridView)(f, "DataGrid")
                                        ' Columns are found by their bound property name, not by
                                        ' position, so their order in the dialog does not matter.
                                        ' Single() fails if a property is missing or bound twice.
                                        Dim columns = {"FixtureID", "FixtureName", "PositionOnStage"}.Select(Function(n) grid.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.DataPropertyName = n).Index).ToArray()
                                        rows = grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) columns.Select(Function(c) CStr(r.Cells(c).FormattedValue)).ToArray()).ToArray()
                                        f.DialogResult = DialogResult.Cancel
                                        Return True
                                    End Function
            ' A right click on the same point opens the group's context menu. The menu is then
            ' closed and its Edit item is clicked directly.
            Click(tree, p, MouseButtons.Right)
            window.cmOnGroup.Close()
            window.EditToolStripMenuItem.PerformClick()
            ' The rows follow the group's order, and the ID comes back as text, matching what
            ' Fixture set.
            Assert.Equal({New String() {"102", "Spot 102", "Truss 102"}, New String() {"104", "Spot 104", "Truss 104"}}, rows)
        Finally
            window.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub ACombinedFixtureModuleHoldsItsFixturesSubFixtures()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim fixtures = FourFixtures()
            SelectOnly(fixtures(0), fixtures(1))
            ' The module is made from the render view's menu while exactly two fixtures are
            ' selected.
            RenderView().CreateFixtureModuleToolStripMenuItem.PerformClick()

            ' After the command, the selection holds only the new module. Assert.IsType fails if
            ' it is anything but a TFixture.
            Dim [module] = Assert.IsType(Of TFixture)(Selection.SelectedObjects.Values.Single())
            Assert.True([module].IsAggregat)
            ' The module's sub fixtures are those of 101 followed by those of 102, in that order.
            Assert.Equal(fixtures(0).SubFixtures.Concat(fixtures(1).SubFixtures), [module].SubFixtures)
            ' The selected module's channels are in the programmer.
            Assert.Equal(2, programmer.ProgrammerGrid1.list_Row.Count)
        Finally
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheRightToLeftFanRaisesTheFirstFixtureMost()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            SelectOnly(FourFixtures())
            PickFirstColumn(programmer)
            ' The fan is switched on and set to right-to-left before the fader moves. The fader's
            ' half travel is then spread over the four selected dimmers: the first gets all of it
            ' and the last gets none.
            programmer.FaderControl.btnFan.PerformClick()
            programmer.FaderControl.btnFanRL.PerformClick()
            FaderUp(programmer)
            ' Channel 1 of the first fixture at half, channel 19 of the last at nothing.
            Assert.InRange(CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)), 125, 130)
            Assert.Equal(0, CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(18)))
        Finally
            ' The flyout opened by the fan button is hidden, and Release is clicked, before the
            ' window is hidden.
            programmer.FaderControl.FlyoutPanel1.HideBeakForm()
            programmer.tsbRelease.PerformClick()
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheWaveEditorsSplineButtonSmoothsASawWave()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim spot = Fixture(101, 1)
            Dim wave = NewWave(programmer, spot)
            ' The effect object is taken before the editor runs, so the later checks read the same
            ' wave that the editor changed.
            Dim effect = CType(Core.Session.Project.ProgrammerTools.GetProgrammerChase().GetEffect(spot.PatchedMode.DataSources(0)), TFXWave)
            ' The editor switches the curve to a rising saw, turns the spline on and closes. Edit
            ' opens it through the answer handler, and no other form is touched.
            BehindTheCheck.Answer = Function(f)
                                        Dim editor = TryCast(f, frmWaveGenerator2)
                                        If editor Is Nothing Then Return False
                                        editor.SawUpToolStripMenuItem.PerformClick()
                                        editor.ckIsSpline.PerformClick()
                                        editor.btnClose.PerformClick()
                                        Return True
                                    End Function
            wave.btnFXEdit.PerformClick()
            Assert.True(effect.IsSpline)
            ' A quarter of the way up the saw, the smoothed curve is below the straight line.
            Assert.InRange(effect.RunTimePointList(25).Y, 0.1F, 0.2F)
        Finally
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheGradientToolSavesTheGradientUnderTheTypedNameAndOpensItAfterSaveAndOpen()
        ' Only the dimmer source is passed, so the gradient sits on a single channel.
        Dim sources = Fixture(101, 1).PatchedMode.DataSources.Take(1).ToList()
        Dim tool = NewGradient(sources)
        TypeIn("Sunset")
        tool.btnSaveSettings.PerformClick()
        ' The typed name becomes the saved effect's name. Single() proves that saving added
        ' exactly one effect type to the project.
        Dim saved = Assert.IsType(Of TFXColorGardient)(Core.Session.Project.AllEffectTypes.Single())
        Assert.Equal("Sunset", saved.Name)

        ' Saved and opened again, the tool's Open lists it; a double-click puts it on the channel.
        SaveAndOpenAgain(New IO.FileInfo(IO.Path.Combine(Globals.Folders.Path_CurrentProjectFinal.FullName, Core.CurrentProjectFileTitle)))
        ' Loading again builds new objects, so the channel is fetched again from the reloaded
        ' project's only fixture instead of reusing the earlier list.
        sources = Core.Session.Project.AllFixtures.Single().PatchedMode.DataSources.Take(1).ToList()
        tool = NewGradient(sources)
        ' In the chooser, the single listed effect is double-clicked 5 pixels inside its bounds,
        ' which puts it on the channel.
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is frmChooseEffect Then Return False
                                    Dim list = AllControls(f).OfType(Of ListView)().Single()
                                    Dim at = list.Items.Cast(Of ListViewItem)().Single().Bounds.Location + New Size(5, 5)
                                    BehindTheCheck.Invoke(list, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, at.X, at.Y, 0))
                                    Return True
                                End Function
        tool.btnOpenSettings.PerformClick()
        Dim opened = Assert.IsType(Of TFXColorGardient)(Core.Session.Project.ProgrammerTools.GetProgrammerChase().GetEffect(sources(0)))
        Assert.Equal("Sunset", opened.Name)
        ' Colours are compared by their ARGB values, because Color equality also compares how a
        ' colour was named.
        Assert.Equal(saved.GetColors.Select(Function(c) c.ToArgb()), opened.GetColors.Select(Function(c) c.ToArgb()))
    End Sub

    <Fact>
    Public Sub TheWaveToolsPhaseAndOffsetStepsReachTheChannel()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim spot = Fixture(101, 1)
            Dim wave = NewWave(programmer, spot)
            ' The phase one degree down from the new wave's full turn, the offset one degree up.
            BehindTheCheck.Invoke(wave.ilPhase, "OnKeyDown", New KeyEventArgs(Keys.Down))
            BehindTheCheck.Invoke(wave.ilOffset, "OnKeyDown", New KeyEventArgs(Keys.Up))
            Dim value = Core.Session.Project.ProgrammerTools.GetProgrammerChase().GetProgrammerValue(spot.PatchedMode.DataSources(0)).ChannelValue
            ' The chase stores both values as fractions of a full turn: 359/360 is about 0.9972
            ' and 1/360 is about 0.0028, checked to four decimals.
            Assert.Equal(359 / 360, value.Phase, 4)
            Assert.Equal(1 / 360, value.Offset, 4)
        Finally
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheWaveToolsWidthStaysAtFullAfterTheAmplitudeIsTyped()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim spot = Fixture(101, 1)
            Dim wave = NewWave(programmer, spot)
            ' The typed range is taken in when the amplitude label is double-clicked.
            TypeIn("20...80")
            BehindTheCheck.Invoke(wave.lblMinMax, "OnDoubleClick", EventArgs.Empty)
            ' The channel picked again shows the wave's width as it was: 100 %.
            PickFirstColumn(programmer)
            ' Picking the column again reloads the tool from the channel, so the width shown is
            ' the stored one.
            Assert.Equal(100.0, wave.ilWidth.Value)
        Finally
            programmer.Hide()
        End Try
    End Sub

    ' The user copies while the picked channel has no wave yet: there is nothing to paste, so
    ' Paste stays off.
    <Fact>
    Public Sub TheWaveToolsPasteStaysOffAfterACopyWithoutAWave()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            ' No wave is made here, so the picked dimmer has no effect when Copy is pressed.
            SelectOnly(Fixture(101, 1))
            PickFirstColumn(programmer)
            Dim wave = programmer.CtrFXContainer1.Controls.OfType(Of ctrFXWaveTool_R2)().Single()
            wave.btnCopy.PerformClick()
            Assert.False(wave.btnPaste.Enabled)
        Finally
            programmer.Hide()
        End Try
    End Sub

    ' The user copies a wave, pastes it on a second fixture and narrows the width there by one
    ' step, then pastes on a third: the third gets the copied full width.
    <Fact>
    Public Sub TheWaveToolsPasteGivesTheCopiedWidthAfterAPastedWaveIsEdited()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim fixtures = FourFixtures()
            ' The wave on fixture 101 is copied. The paste on 102 is then narrowed by one key
            ' step, and the next paste goes to 103.
            Dim wave = NewWave(programmer, fixtures(0))
            wave.btnCopy.PerformClick()
            SelectOnly(fixtures(1))
            PickFirstColumn(programmer)
            wave.btnPaste.PerformClick()
            BehindTheCheck.Invoke(wave.ilWidth, "OnKeyDown", New KeyEventArgs(Keys.Down))
            SelectOnly(fixtures(2))
            PickFirstColumn(programmer)
            wave.btnPaste.PerformClick()
            Dim chase = Core.Session.Project.ProgrammerTools.GetProgrammerChase()
            ' One step down from the full width of 1.0 gives 0.99 on fixture 102. Fixture 103
            ' still gets 1.0, the width that was copied.
            Assert.Equal(0.99, chase.GetEffect(fixtures(1).PatchedMode.DataSources(0)).Width, 4)
            Assert.Equal(1.0, chase.GetEffect(fixtures(2).PatchedMode.DataSources(0)).Width, 4)
        Finally
            programmer.Hide()
        End Try
    End Sub

    ' Two fixtures whose dimmer spans only the lower half of the channel. The user types the
    ' wave's amplitude as 20...80 of the dimmer, copies it and pastes it on the second fixture:
    ' its channel swings between the same levels as the first, a tenth and four tenths.
    <Fact>
    Public Sub TheWaveToolsPasteGivesTheCopiedAmplitudeOnADimmerOfHalfTheChannel()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim fixtures = {Fixture(101, 1), Fixture(102, 7)}
            Dim channels = fixtures.Select(Function(f) f.PatchedMode.DataSources(0)).ToArray()
            For Each channel In channels
                ' Both dimmers are limited to the lower half of their channel before any wave is
                ' made.
                channel.Features(0).Maximum_Value = 0.5
            Next
            Dim wave = NewWave(programmer, fixtures(0))
            TypeIn("20...80")
            BehindTheCheck.Invoke(wave.lblMinMax, "OnDoubleClick", EventArgs.Empty)
            wave.btnCopy.PerformClick()
            SelectOnly(fixtures(1))
            PickFirstColumn(programmer)
            wave.btnPaste.PerformClick()
            Dim chase = Core.Session.Project.ProgrammerTools.GetProgrammerChase()
            For Each channel In channels
                Dim value = chase.GetProgrammerValue(channel).ChannelValue
                ' The amplitude is a share of the dimmer's span. 20 % of 0.5 is 0.1 and 80 % of
                ' 0.5 is 0.4, on the source channel and on the pasted one alike.
                Assert.Equal(0.1, value.GetLow, 3)
                Assert.Equal(0.4, value.GetHi, 3)
            Next
        Finally
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub AfterTheGradientToolsNewButtonItsCountSetsTheEffect()
        Dim sources = Fixture(101, 1).PatchedMode.DataSources.Take(1).ToList()
        Dim tool = NewGradient(sources)
        Assert.True(tool.nudCountEffect.Enabled)
        ' One key step up takes the new gradient's count from 1 to 2. The count box is enabled
        ' only once New has made a gradient.
        BehindTheCheck.Invoke(tool.nudCountEffect, "OnKeyDown", New KeyEventArgs(Keys.Up))
        Assert.Equal(2, Core.Session.Project.ProgrammerTools.GetProgrammerChase().GetEffect(sources(0)).EffectCount)
    End Sub

    <Fact>
    Public Sub AValueTypedInDmxOrHexModeReachesBothSelectedDimmers()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim fixtures = FourFixtures()
            SelectOnly(fixtures(0), fixtures(2))
            PickFirstColumn(programmer)
            Dim fader = programmer.FaderControl
            ' The lambda reads both dimmers, at indexes 0 and 12, afresh each time it is called,
            ' so every assertion sees the current output.
            Dim dimmers As Func(Of Integer()) = Function() {CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)), CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(12))}
            ' The value type menu is opened and DMX mode chosen. Typed numbers are then raw
            ' channel levels.
            fader.btnValueType.PerformClick()
            fader.btnValueType_DMX.PerformClick()
            TypeIn("200")
            BehindTheCheck.Invoke(fader.lblFaderValue, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal({200, 200}, dimmers())
            ' Text that is no number sends nothing, in DMX and in HEX mode.
            TypeIn("abc")
            BehindTheCheck.Invoke(fader.lblFaderValue, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal({200, 200}, dimmers())
            fader.btnValueType.PerformClick()
            fader.btnValueType_Hex.PerformClick()
            TypeIn("zz")
            BehindTheCheck.Invoke(fader.lblFaderValue, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal({200, 200}, dimmers())
            ' In HEX mode, "80" is hexadecimal for 128.
            TypeIn("80")
            BehindTheCheck.Invoke(fader.lblFaderValue, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal({128, 128}, dimmers())
            ' An empty entry sends nothing.
            TypeIn("")
            BehindTheCheck.Invoke(fader.lblFaderValue, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal({128, 128}, dimmers())
        Finally
            ' The answer handler is reset, and Release is clicked before the window is hidden.
            Answer = Nothing
            programmer.tsbRelease.PerformClick()
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub PickingTheFadersSecondFeatureSetsTheChannelToItsMiddle()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            ' The dimmer's channel holds a strobe in its upper half.
            Dim channel = Fixture(101, 1).PatchedMode.DataSources(0)
            channel.Features(0).Maximum_Value = 0.5
            ' The feature spans are now 0 to 0.5 for the dimmer and 0.5 to 1 for the strobe.
            channel.Features.Add(New Features.TFeature_Amber(channel) With {.IdentifyKey = "Strobe", .Text = "Strobe", .Minimum_Value = 0.5})
            SelectOnly(channel.MyFixture)
            PickFirstColumn(programmer)
            Dim buttons = programmer.FaderControl.BGV1
            buttons.Size = New Size(100, 200)
            ' After resizing, the click lands 5 pixels into the second button, the strobe. Its
            ' middle is 0.75 of the channel, and 0.75 × 255 = 191.25, which is output as 191.
            Click(buttons, New Point(5, buttons.ButtonHeight + 5))
            Assert.Equal(191, CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)))
        Finally
            programmer.tsbRelease.PerformClick()
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub TheWaveEditorsOutputBoxSetsThePickedPointAsItShowsIt()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim wave = NewWave(programmer, Fixture(101, 1))
            ' KeyPointList(1) is taken from the wave on show. The same object is checked after the
            ' editor closes.
            Dim top = CType(wave.WaveView.Effect, TFXWave).KeyPointList(1)
            Dim shown As Decimal = 0
            BehindTheCheck.Answer = Function(f)
                                        Dim editor = TryCast(f, frmWaveGenerator2)
                                        If editor Is Nothing Then Return False
                                        ' The sine's top picked where it is drawn, then its output typed as 128.
                                        Click(editor.WaveEditor, New Point(CInt(Int((editor.WaveEditor.Width - 1) * top.x)), 0))
                                        shown = editor.NumericUpDown2.Value
                                        editor.NumericUpDown2.Value = 128
                                        editor.btnClose.PerformClick()
                                        Return True
                                    End Function
            wave.btnFXEdit.PerformClick()
            ' The top of a new sine shows as full output, 255. Typing 128 brings it to about
            ' 128/255, roughly 0.50, checked to two decimals.
            Assert.Equal(255, shown)
            Assert.Equal(0.5, top.y, 2)
        Finally
            programmer.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub ReleaseTakesTheMarkerOffTheColourMixPage()
        Dim programmer = Screen(Of frmScreen_Programmer)()
        programmer.Show()
        Try
            Dim spot = Fixture(101, 1)
            ' The dimmer channel is marked as RGB so the colour mixer can act on it.
            spot.PatchedMode.DataSources(0).Parameter = Globals.PARAMETER_TYPES.RGB
            SelectOnly(spot)
            PickFirstColumn(programmer)
            ' The colour mixer's first colour cell (white) sent to the fixture marks the page.
            programmer.TabPane1.SelectedPage = programmer.TabPage_ColorMix
            Dim cells = programmer.CtrColorMixer1.ColorGridTable1
            ' The click at (2, 2) falls in the first cell of the colour grid.
            BehindTheCheck.Invoke(cells, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
            Assert.Equal(255, CInt(DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(0)))
            Assert.NotNull(programmer.TabPage_ColorMix.Image)
            programmer.tsbRelease.PerformClick()
            ' Release removes the marker image from the colour mix page.
            Assert.Null(programmer.TabPage_ColorMix.Image)
        Finally
            programmer.Hide()
        End Try
    End Sub

End Class

Imports System.IO
Imports Depence_2
Imports Rentelin.Shared
Imports V3D
Imports V3D.Objects
Imports Xunit

' The program's jobs that rest on outside libraries which are not here: the UV mapper's polygon
' hit test, the sequencer's video render settings, the 3D mouse and the Carallon fixture imports.
Public Class OutsideLibraryTests
    Implements IDisposable

    ''' <summary>
    ''' The main window of the started program, whose menus the tests click through Click.
    ''' </summary>
    Private ReadOnly main As frmMain
    ''' <summary>The texts of the message boxes answered by PressText.</summary>
    Private ReadOnly messages As New List(Of String)

    ''' <summary>
    ''' Each test starts the program and opens a new project file as a recent project; the assert
    ''' stops the test here if that open fails, so later failures belong to the feature under test
    ''' and not to the setup.
    ''' </summary>
    Public Sub New()
        main = BehindTheCheck.Start()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
    End Sub

    ''' <summary>
    ''' Clears what a test can leave behind for the next one: the dialog answerer, the
    ''' fixture-builder flag that one test sets, and the open session.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        BehindTheCheck.Answer = Nothing
        Globals.TGlobal.IsFixtureBuilder = False
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheUVMapperMovesOnlyTheMappingClickedInside()
        ' Two cubes are added to the scene and cast to T3DModel, so that they can be handed to the
        ' mapper as IUVMappable and their UVMatrix can be read afterwards.
        Dim left = CType(Core.GUIAction3D.AddSceneObject(GetType(T3DCube), True, True), T3DModel)
        Dim right = CType(Core.GUIAction3D.AddSceneObject(GetType(T3DCube), True, True), T3DModel)
        Using dlg As New dlgUVMapper
            dlg.AddObjects(New List(Of IUVMappable) From {left, right})
            dlg.Show()
            ' One row and two columns: after Map the left cube sits in the left half of the
            ' texture and the right cube in the right half, which is why the right cube's U offset
            ' (M41) is expected to start at 0.5 and the left cube's at 0.
            dlg.edRows.Text = "1"
            dlg.edCols.Text = "2"
            dlg.btnMap.PerformClick()
            Dim mapper = dlg.MappingControl1
            ' GetPrevRect is not public and is called through Invoke; it returns the preview area
            ' in control pixels, and both press points are computed from it.
            Dim preview = CType(BehindTheCheck.Invoke(mapper, "GetPrevRect"), Rectangle)
            ' A press in the right half's middle, dragged 10 % of the preview to the right.
            Dim press As New Point(preview.Left + preview.Width * 3 \ 4, preview.Top + preview.Height \ 2)
            ' Worked example: with a preview 400 wide, the press lands 300 pixels in and is
            ' dragged 40 pixels, so the right mapping's offset goes from 0.5 to 0.5 + 40/400 =
            ' 0.6, checked to three decimals.
            Drag(mapper, press, preview.Width \ 10)
            Assert.Same(right, Assert.Single(mapper.SelectedItems).Tag)
            Assert.Equal(0.5F + (preview.Width \ 10) / preview.Width, right.UVMatrix.M41, 3)
            Assert.Equal(0.0F, left.UVMatrix.M41)
            ' A press beside the preview hits no mapping: the drag moves nothing.
            Drag(mapper, New Point(preview.Left - 2, press.Y), preview.Width \ 10)
            Assert.Empty(mapper.SelectedItems)
            Assert.Equal(0.0F, left.UVMatrix.M41)
        End Using
    End Sub

    ''' <summary>
    ''' Calls the protected handlers directly in the order down, move, up, so no real mouse or focus
    ''' is needed; the move keeps the left button down so the control treats it as a drag.
    ''' </summary>
    Private Shared Sub Drag(ByVal mapper As MappingControl, ByVal from As Point, ByVal dx As Integer)
        BehindTheCheck.Invoke(mapper, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, from.X, from.Y, 0))
        BehindTheCheck.Invoke(mapper, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, from.X + dx, from.Y, 0))
        BehindTheCheck.Invoke(mapper, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, from.X + dx, from.Y, 0))
    End Sub

    <Fact>
    Public Sub RenderingASequenceShowsItsH264SettingsAndSaysThereIsNoRenderer()
        ' The sequence is added to the project's show content before the sequencer loads it.
        Dim seq As New TSequence(Core.Session.Project) With {.Name = "Opening"}
        Core.Session.Project.AllShowContentObjects.Add(seq)
        Dim target As String = Path.Combine(Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName), "Opening.mp4")
        Dim filters As New List(Of String)
        Using screen As New frmScreen_SequencerTimeLine
            screen.Show()
            TEvent.Raise_LoadSequenceInSequencerForm(seq)
            ' A dialog with an editable combo box is taken as the save dialog: the filters of its
            ' other combo boxes are collected, the target path is typed in and Save is pressed.
            ' Any other dialog has its text recorded and is closed with OK.
            BehindTheCheck.Answer = Function(f)
                                        Dim boxes = AllControls(f).OfType(Of ComboBox)().ToList()
                                        Dim name = boxes.FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                        If name Is Nothing Then Return PressText(f, "OK", messages)
                                        filters.AddRange(boxes.Where(Function(c) c IsNot name).SelectMany(Function(c) c.Items.Cast(Of Object)().Select(Function(i) i.ToString())))
                                        name.Text = target
                                        Return PressText(f, "Save", messages)
                                    End Function
            ' The render button is looked up by name inside ToolStrip4.
            BehindTheCheck.Find(Of ToolStrip)(screen, "ToolStrip4").Items("btnRenderVideo").PerformClick()
            screen.Close()
        End Using
        Assert.Contains(filters, Function(f) f.Contains("H264 MP4 Video"))
        ' Exactly two boxes appear: first the settings summary, then the message that no renderer
        ' exists, and no file is written at the target.
        Assert.Equal(2, messages.Count)
        Assert.StartsWith("1920x1080, ", messages(0))
        Assert.Contains("VBR, Target 2 MBit/s, Max: 4 MBit/s, MPEG-4, RAW, 256 KBit/s", messages(0))
        Assert.Contains("no 3D renderer", messages(1))
        Assert.False(File.Exists(target))
    End Sub

    <Fact>
    Public Sub WithNoSpaceMouseTheProgramRunsOnAndSaysNoneWasFound()
        ' The device object exists even with no device attached, and it is inactive.
        Assert.NotNull(Core.SpaceMouse)
        Assert.False(Core.SpaceMouse.Active)
        Click(main.ToolsToolStripMenuItem, main.DConnexionToolStripMenuItem)
        Dim dlg = Application.OpenForms.OfType(Of dlgSpaceMouse)().Single()
        Assert.Contains("No 3Dconnexion SpaceMouse was found", dlg.Label1.Text)
        dlg.Close()
        ' The window messages still reach the main window, and the device closes as at the end.
        main.Refresh()
        Core.SpaceMouse.CloseDevice()
    End Sub

    <Fact>
    Public Sub TheAssetBuildersCarallonImportImportsNothingAndSaysSo()
        ' The session is closed and builder mode is turned on before the asset menu is used;
        ' Dispose turns the mode off again.
        Core.CloseSession()
        Globals.TGlobal.IsFixtureBuilder = True
        Click(main.FileAssetToolStripMenuItem, main.FixtureAssetToolStripMenuItem)
        Core.Session.CurrentFixture.Name = "Spot X"
        ' The dialog that has a text box gets 12345 typed in; every dialog ends with OK and its
        ' text recorded.
        BehindTheCheck.Answer = Function(f)
                                    Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                                    If box Is Nothing Then Return PressText(f, "OK", messages)
                                    box.Text = "12345"
                                    Return PressText(f, "OK", messages)
                                End Function
        Click(main.FileAssetToolStripMenuItem, main.ImportSingleFixtureToolStripMenuItem)
        Assert.Contains("not available", Assert.Single(messages))
        Assert.Equal("Spot X", Assert.Single(Core.Session.Project.AllFixtures).Name)
        ' The import has renamed neither the fixture nor the asset to the typed fixture's name.
        Assert.NotEqual("Spot X", Core.Session.CurrentAssetPackageInfo.AssetName)
    End Sub

    <Fact>
    Public Sub TheDatabaseWindowsCarallonImportImportsNothingAndSaysSo()
        ' A user with administrator rights is saved first, and the certificate points at the same
        ' database.
        Dim db As New DBEngine With {.ConnectionString = "Server=localhost;Port=3306;User ID=assetlib;Password=assetlib;Database=assetlib"}
        Core.AssetBuilderUser = New AssetBuilderCertificate With {.GUID = Guid.NewGuid.ToString, .DB_ConnectionString = db.ConnectionString}
        DataBaseAction.SaveUser(db, New TUser(Core.AssetBuilderUser.GUID) With {.Username = "Asset builder", .Administrator = 1, .Active = 1})
        Dim folder As String = Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName)
        Dim manufacturers As String = Path.Combine(folder, "manufacturers.xml")
        ' A maker of its own name: an import would file its fixtures under a category of that name.
        Dim maker As String = "Acme " & Guid.NewGuid.ToString("N")
        File.WriteAllText(manufacturers, "<Manufacturers><Manufacturer Name=""" & maker & """ /></Manufacturers>")
        Using window As New frmDatabaseManagement
            window.Show(main, db)
            ' The path dialog gets the folder and the manufacturers file; every dialog is then
            ' closed with OK and its text recorded.
            BehindTheCheck.Answer = Function(f)
                                        If TypeOf f Is frmInputCarallonPathes Then
                                            BehindTheCheck.Find(Of TextBox)(f, "txtPathAllFixtures").Text = folder
                                            BehindTheCheck.Find(Of TextBox)(f, "txtFileManufacturer").Text = manufacturers
                                        End If
                                        Return PressText(f, "OK", messages)
                                    End Function
            ' The user clicks the Administrator tab (the fifth), then its Carallon button.
            Dim tabs = window.LinedTabSelector1
            ' The private tabBounds dictionary maps each tab's index to its rectangle; index 4 is
            ' the fifth tab, and the press goes to its centre.
            Dim bounds = CType(tabs.GetType().GetField("tabBounds", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(tabs), Dictionary(Of Integer, Rectangle))
            Dim admin As Point = bounds(4).Location + New Size(bounds(4).Width \ 2, bounds(4).Height \ 2)
            BehindTheCheck.Invoke(tabs, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, admin.X, admin.Y, 0))
            window.btnCarallonImport.PerformClick()
            ' Whatever the import leaves running has its turn.
            For i As Integer = 1 To 20
                Application.DoEvents()
                Threading.Thread.Sleep(25)
            Next
        End Using
        Assert.Contains("not available", Assert.Single(messages))
        Assert.Empty(Application.OpenForms.OfType(Of dlgPleaseWait)())
        ' An import would have made a category named after the maker, so no such row may exist.
        Assert.Empty(db.ReadTable("SELECT * FROM tblCategory WHERE Category = '" & maker & "'").Rows)
    End Sub

End Class

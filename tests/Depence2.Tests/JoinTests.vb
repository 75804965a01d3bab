Imports Depence_2
Imports V3D
Imports Xunit

' The windows that nothing opened or filled, each doing its job through the opener the program now
' joins it to.
Public Class JoinTests
    Implements IDisposable

    ''' <summary>
    ''' The main window returned by Start, kept so the builder test can reach its toolbar.
    ''' </summary>
    Private ReadOnly main As frmMain

    Public Sub New()
        main = BehindTheCheck.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The handler and the session are reset after each test, so whatever one test set up
        ' cannot answer or affect the next test's windows.
        BehindTheCheck.Answer = Nothing
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheRepositoryPageShowsTheCurrentChoreographerAsTheRootOfItsPaletteFolders()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim page = Screen(Of frmScreen_RepositoryPage)()
        ' The tree list belongs to the grid named HiraGrid1 on the repository page.
        Dim tree = BehindTheCheck.Find(Of HiraGrid)(page, "HiraGrid1").TreeList
        Dim current = Core.Session.Project.CurrentChoreographer
        Assert.Equal("Public Workspace", current.Name)
        ' There must be exactly one root node, and its data record must be the current
        ' choreographer itself.
        Assert.Equal({current}, tree.Nodes.Select(Function(n) tree.GetDataRecordByNode(n)))
    End Sub

    <Fact>
    Public Sub TheFixtureBuildersTemplateBuilderButtonOpensTheBuilderOnItsTopView()
        ' NewFixtureAsset sets up a fixture asset. Its dialogs are cleared so the final check sees
        ' only what the builder button raises.
        main.NewFixtureAsset(Nothing)
        BehindTheCheck.Dialogs.Clear()
        Dim builder As frmTemplateBuilder = Nothing
        Dim views As String() = Nothing
        Dim selected As Integer = -1
        Dim mode As Defines.TViewMode
        ' Answer is run for each window that is shown. It returns False for any window other than
        ' the template builder, and the Catch turns a failed lookup into False as well.
        BehindTheCheck.Answer = Function(f)
                                    Try
                                        builder = TryCast(f, frmTemplateBuilder)
                                        If builder Is Nothing Then Return False
                                        Dim buttons = BehindTheCheck.Find(Of DControls.SNButtonGroup)(f, "btnView")
                                        views = buttons.Items.Select(Function(i) i.Text).ToArray()
                                        ' SelectedIndex is read before any click, so it records
                                        ' the view the builder opens on.
                                        selected = buttons.SelectedIndex
                                        ' The user clicks 3D, then Top.
                                        For Each index In {0, 1}
                                            ' The click lands at width times (2 × index + 1) \ 6,
                                            ' the middle of the first and then the second of three
                                            ' equal buttons. For a width of 300 that is 50, then
                                            ' 150.
                                            BehindTheCheck.Click(buttons, New Point(buttons.Width * (2 * index + 1) \ 6, buttons.Height \ 2))
                                        Next
                                        mode = BehindTheCheck.Find(Of TRenderViewControl)(f, "RVC").View.ViewMode
                                        f.Close()
                                        Return True
                                    Catch ex As Exception
                                        Return False
                                    End Try
                                End Function
        BehindTheCheck.Find(Of ToolStrip)(main, "ToolStrip2").Items("btnTemplateBuilder").PerformClick()
        Assert.NotNull(builder)
        Assert.NotNull(builder.Builder)
        ' The builder's view offers 3D, Top and Front, and opens on Top; its Top button shows the plain top view.
        Assert.Equal({"3D", "Top", "Front"}, views)
        Assert.Equal(1, selected)
        Assert.Equal(Defines.TViewMode.Top, mode)
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

End Class

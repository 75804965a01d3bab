Imports V3D

''' <summary>
''' The fixture builder's DMX settings: the modes of the fixture being built with their DMX
''' sources and each source's features. A chosen source is edited in ctrSet_DMXSourceSettings, a
''' chosen feature in ctrSet_FeatureSettings.
''' </summary>
Public Class screen_DMXSettings

    Private CurrentFixture As TFixture = Nothing

    Public Sub New()
        InitializeComponent()
        Translator.TranslateForm(Me)

        AddHandler TEvent.AfterLoadProject, AddressOf AfterLoadProject
        AddHandler TEvent.AssetBuilderFixtureChanged, AddressOf AssetBuilderFixtureChanged
        AddHandler TEvent.AfterSelectionChange, AddressOf AfterSelectionChange
    End Sub

    Private Sub AfterLoadProject(ByVal project As TBaseProject)
        CurrentFixture = Nothing
        AfterSelectionChange(project)
    End Sub

    Private Sub AssetBuilderFixtureChanged(ByVal sender As Object)
        CurrentFixture = Nothing
        AfterSelectionChange(sender)
    End Sub

    ''' <summary>
    ''' The first post-selected fixture is shown, or else the project's first fixture, as in the DMX
    ''' console. The tree is rebuilt only when that fixture changes, so edits made here (which
    ''' also raise a selection change) keep the tree and the open editor.
    ''' </summary>
    Private Sub AfterSelectionChange(ByVal sender As Object)
        If Core.Session Is Nothing OrElse Core.Session.Project Is Nothing Then Return
        Dim Project As TBaseProject = Core.Session.Project
        Dim Fixture As TFixture = Nothing
        If Project.SelectionManager.PostSelectedFixtures.Count > 0 Then
            Fixture = Project.SelectionManager.PostSelectedFixtures.Values(0)
        ElseIf Project.AllFixtures.Count > 0 Then
            Fixture = Project.AllFixtures(0)
        End If
        If Fixture Is CurrentFixture Then Return
        CurrentFixture = Fixture
        FillTree()
    End Sub

    Private Sub screen_DMXSettings_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
    End Sub

    ''' <summary>
    ''' Mode nodes hold their TFeatureMode, source nodes their TSource_DMX, feature nodes their
    ''' TBaseFeature, in each node's Tag.
    ''' </summary>
    Private Sub FillTree()
        tvSources.BeginUpdate()
        tvSources.Nodes.Clear()
        ShowEditor(Nothing)
        If CurrentFixture IsNot Nothing Then
            For Each Mode As TFeatureMode In CurrentFixture.Modes
                Dim ModeNode As TreeNode = tvSources.Nodes.Add(Mode.ToString)
                ModeNode.Tag = Mode
                For Each Source As TSource_DMX In Mode.DataSources
                    Dim SourceNode As TreeNode = ModeNode.Nodes.Add(Source.ToString)
                    SourceNode.Tag = Source
                    For Each Feature As TBaseFeature In Source.Features
                        SourceNode.Nodes.Add(Feature.ToString).Tag = Feature
                    Next
                Next
                ModeNode.Expand()
            Next
        End If
        tvSources.EndUpdate()
    End Sub

    Private Sub tvSources_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvSources.AfterSelect
        If TypeOf e.Node.Tag Is TSource_DMX Then
            DMXSourceSettings.Current_DMXSources = New List(Of TSource_DMX) From {DirectCast(e.Node.Tag, TSource_DMX)}
            ShowEditor(DMXSourceSettings)
        ElseIf TypeOf e.Node.Tag Is TBaseFeature Then
            FeatureSettings.Current_Features = New List(Of TBaseFeature) From {DirectCast(e.Node.Tag, TBaseFeature)}
            ShowEditor(FeatureSettings)
        Else
            ShowEditor(Nothing)
        End If
    End Sub

    Private Sub ShowEditor(ByVal Editor As Control)
        DMXSourceSettings.Visible = (Editor Is DMXSourceSettings)
        FeatureSettings.Visible = (Editor Is FeatureSettings)
    End Sub

    ''' <summary>
    ''' A rename or a new slot changes the source's text, so the chosen node is relabelled.
    ''' </summary>
    Private Sub Settings_EntryChanged(sender As Object, e As EventArgs) Handles DMXSourceSettings.EntryChanged, FeatureSettings.EntryChanged
        Dim Node As TreeNode = tvSources.SelectedNode
        If Node IsNot Nothing AndAlso Node.Tag IsNot Nothing Then Node.Text = Node.Tag.ToString
    End Sub

    ''' <summary>
    ''' A feature dragged from the feature library (a TBaseFeature in the drag data) can be dropped
    ''' on a source node only.
    ''' </summary>
    Private Sub tvSources_DragOver(sender As Object, e As DragEventArgs) Handles tvSources.DragOver
        Dim Node As TreeNode = tvSources.GetNodeAt(tvSources.PointToClient(New Point(e.X, e.Y)))
        If Node IsNot Nothing AndAlso TypeOf Node.Tag Is TSource_DMX AndAlso DroppedFeature(e) IsNot Nothing Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' The library's tile keeps its instance, so the source gets a new feature of the dropped type.
    ''' </summary>
    Private Sub tvSources_DragDrop(sender As Object, e As DragEventArgs) Handles tvSources.DragDrop
        Dim Node As TreeNode = tvSources.GetNodeAt(tvSources.PointToClient(New Point(e.X, e.Y)))
        Dim Dropped As TBaseFeature = DroppedFeature(e)
        If Node Is Nothing OrElse Not TypeOf Node.Tag Is TSource_DMX OrElse Dropped Is Nothing Then Return
        Dim Source As TSource_DMX = DirectCast(Node.Tag, TSource_DMX)
        Dim Feature As TBaseFeature = DirectCast(Activator.CreateInstance(Dropped.GetType), TBaseFeature)
        Feature.Source = Source
        Source.Features.Add(Feature)
        Node.Nodes.Add(Feature.ToString).Tag = Feature
        Node.Expand()
    End Sub

    ''' <summary>
    ''' The drag data is stored under the feature's own type name, so each format is tried.
    ''' </summary>
    Private Function DroppedFeature(ByVal e As DragEventArgs) As TBaseFeature
        For Each Format As String In e.Data.GetFormats
            If TypeOf e.Data.GetData(Format) Is TBaseFeature Then Return DirectCast(e.Data.GetData(Format), TBaseFeature)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The engine's events are shared, so a disposed window (the layout reset makes new ones)
    ''' must stop listening.
    ''' </summary>
    Private Sub screen_DMXSettings_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler TEvent.AfterLoadProject, AddressOf AfterLoadProject
        RemoveHandler TEvent.AssetBuilderFixtureChanged, AddressOf AssetBuilderFixtureChanged
        RemoveHandler TEvent.AfterSelectionChange, AddressOf AfterSelectionChange
    End Sub

End Class

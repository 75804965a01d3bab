' A dialog that builds selection groups automatically from the fixtures that have a patched mode.
' ShowDialog keeps only those fixtures in patchedFixtureList, and confirming runs Start. Start
' takes all of them, or only the selected ones, and splits them into TFixtureListCollection
' buckets by layer, by manufacturer or by type and mode. For each bucket it creates a folder and
' the optional All, Left, Right, Odd and Even groups. The new objects are then added to the
' project in one batch and recorded as a single undo action. ShowDialog must run before Start or
' the lookup helpers, because they all read patchedFixtureList.
Imports V3D.Objects
Imports V3D
Imports Rentelin.Shared.UndoRedo

Public Class frmTool_AutoGroupEditor
    ''' <summary>
    ''' Stays Nothing until ShowDialog fills it. Start, GetFixturesFromManufacturer and
    ''' GetFixturesFromType all read it.
    ''' </summary>
    Dim patchedFixtureList As List(Of TFixture)

    Public Sub New()
        InitializeComponent()
        Translator.TranslateForm(Me)
    End Sub

    ''' <summary>
    ''' Fixtures with no PatchedMode are dropped here. GetModes reads PatchedMode.GUID without a
    ''' null check, so it relies on this filter.
    ''' </summary>
    Public Overloads Function ShowDialog(owner As Form, FixtureList As List(Of TFixture)) As DialogResult
        patchedFixtureList = New List(Of TFixture)
        For Each fixture In FixtureList
            If fixture.PatchedMode IsNot Nothing Then
                patchedFixtureList.Add(fixture)
            End If
        Next
        ' Index 0 makes Start group by layer unless the user picks another option.
        Me.ComboBox1.SelectedIndex = 0
        Return MyBase.ShowDialog(owner)
    End Function
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The groups are built and added before the change event is raised, so listeners already
        ' see them.
        Start()
        Call TEvent.Raise_AfterSelectionGroupListChanged(Me)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public Sub Start()
        Dim FixtureListCollectionList As List(Of TFixtureListCollection)
        FixtureListCollectionList = Nothing
        Dim WorkList As New List(Of TFixture)
        If chkOnlySelected.Checked = True Then
            For Each fixture In patchedFixtureList
                If fixture.Selected Then
                    WorkList.Add(fixture)
                End If
            Next
        Else
            WorkList.AddRange(patchedFixtureList)
        End If
        ' Combo index 0 groups by layer, 1 by manufacturer and 2 by type and mode.
        If ComboBox1.SelectedIndex = 0 Then
            FixtureListCollectionList = GetFixtureCollection_OrderByLayer(WorkList)
        End If
        If ComboBox1.SelectedIndex = 1 Then
            FixtureListCollectionList = GetFixtureCollection_OrderByManufacturer(WorkList)
        End If
        If ComboBox1.SelectedIndex = 2 Then
            FixtureListCollectionList = GetFixtureCollection_OrderByType(WorkList)
        End If


        ' For each bucket this holds the folder first and then its groups. The folder is added
        ' even when no group checkbox is ticked.
        Dim list As New List(Of TBaseGroup)
        For Each FixtureListCollection As TFixtureListCollection In FixtureListCollectionList
            ' The folder takes the bucket's Text. With type grouping, several buckets can share
            ' one Text (one per mode), so several folders can have the same name.
            Dim group = AddFolder(FixtureListCollection.Text)
            list.Add(group)
            If chkAll.Checked Then
                list.Add(AddSelectionGroup_AllFixtures(FixtureListCollection.Fixtures, group))
            End If
            If chkLeft.Checked Then
                list.Add(AddSelectionGroup_LeftRange(FixtureListCollection.Fixtures, group))
            End If
            If chkRight.Checked Then
                list.Add(AddSelectionGroup_RightRange(FixtureListCollection.Fixtures, group))
            End If
            If chkOdd.Checked Then
                list.Add(AddSelectionGroup_Odds(FixtureListCollection.Fixtures, group))
            End If
            If chkEven.Checked Then
                list.Add(AddSelectionGroup_Evens(FixtureListCollection.Fixtures, group))
            End If
        Next
        ' Every new folder and group is appended in a single call, and the hierarchy call runs
        ' only afterwards.
        Core.Session.Project.SelectionGroups.AddRange(list.ToArray)
        Core.Session.Project.SelectionGroup_CreateHirachie()

        ' ***************************************************************************************
        ' Fügt die Aktion der UndoStack hinzu.
        ' ***************************************************************************************
        UndoManager.BeginAction("Add Objects")
        ' The undo action records the same objects that were just appended, as one "Add Objects"
        ' step.
        UndoManager.AddObjectList(Core.Session.Project.SelectionGroups, list.ToArray)
        UndoManager.EndAction()
    End Sub


    Private Function AddFolder(ByVal folderName As String) As TGroupFolder
        Dim folder As New TGroupFolder()
        folder.Name = folderName
        AddFolder = folder
    End Function
    ''' <summary>
    ''' The group is tied to its folder twice, by object reference and by GUID.
    ''' </summary>
    Private Function AddSelectionGroup_AllFixtures(ByVal list As List(Of TFixture), ByVal parentFolder As TGroupFolder) As TSelectionGroup
        AddSelectionGroup_AllFixtures = TSelectionGroup.CreateGroupFromFixtures(list)
        AddSelectionGroup_AllFixtures.Name = parentFolder.Name & " - All Fixture"
        AddSelectionGroup_AllFixtures.Parent = parentFolder
        AddSelectionGroup_AllFixtures.ParentFolderGUID = parentFolder.GUID
    End Function
    ''' <summary>
    ''' Takes the first half, rounded down. With 5 fixtures this is indices 0 and 1, and the middle
    ''' fixture goes to the right wing.
    ''' </summary>
    Private Function AddSelectionGroup_LeftRange(ByVal list As List(Of TFixture), ByVal parentFolder As TGroupFolder) As TSelectionGroup
        AddSelectionGroup_LeftRange = New TSelectionGroup
        AddSelectionGroup_LeftRange.Name = parentFolder.Name & " - Left Wing"
        AddSelectionGroup_LeftRange.Parent = parentFolder
        AddSelectionGroup_LeftRange.ParentFolderGUID = parentFolder.GUID

        Dim counter As Integer = 0
        ' The bound is an integer division of Count. With 4 fixtures this
        ' takes indices 0 and 1, and with 0 fixtures it takes none.
        For i As Integer = 0 To (list.Count \ 2) - 1
            Dim FixtureGroupItem As New TFixtureGroupItem
            FixtureGroupItem.FixtureGUID = list(i).GUID
            FixtureGroupItem.Fixture = list(i)
            counter += 1
            AddSelectionGroup_LeftRange.Items.Add(FixtureGroupItem)
        Next
        AddSelectionGroup_LeftRange.UpdateSubFixtures()
    End Function
    Private Function AddSelectionGroup_RightRange(ByVal list As List(Of TFixture), ByVal parentFolder As TGroupFolder) As TSelectionGroup
        AddSelectionGroup_RightRange = New TSelectionGroup
        AddSelectionGroup_RightRange.Name = parentFolder.Name & " - Right Wing"
        AddSelectionGroup_RightRange.Parent = parentFolder
        AddSelectionGroup_RightRange.ParentFolderGUID = parentFolder.GUID

        ' The right wing is the complement of the left wing, so together they cover every index
        ' exactly once.
        Dim counter As Integer = 0
        Dim maxValue As Integer
        maxValue = list.Count
        ' Counts down from the last index to Count \ 2, so items are added in reverse list order.
        ' With 5 fixtures this is indices 4, 3 and 2, and with 4 it is 3 and 2.
        For i As Integer = maxValue - 1 To (maxValue \ 2) Step -1
            Dim FixtureGroupItem As New TFixtureGroupItem
            FixtureGroupItem.FixtureGUID = list(i).GUID
            FixtureGroupItem.Fixture = list(i)
            counter += 1
            AddSelectionGroup_RightRange.Items.Add(FixtureGroupItem)
        Next
        AddSelectionGroup_RightRange.UpdateSubFixtures()
    End Function
    ''' <summary>
    ''' Odd means odd 1-based position, the 1st, 3rd, 5th and so on, which are zero-based indices 0,
    ''' 2, 4.
    ''' </summary>
    Private Function AddSelectionGroup_Odds(ByVal list As List(Of TFixture), ByVal parentFolder As TGroupFolder) As TSelectionGroup
        AddSelectionGroup_Odds = New TSelectionGroup
        AddSelectionGroup_Odds.Name = parentFolder.Name & " - Odd"
        AddSelectionGroup_Odds.Parent = parentFolder
        AddSelectionGroup_Odds.ParentFolderGUID = parentFolder.GUID

        Dim counter As Integer = 0
        ' With 5 fixtures this takes indices 0, 2 and 4. With an empty list the loop does not run.
        For i = 0 To list.Count - 1 Step 2
            Dim FixtureGroupItem As New TFixtureGroupItem
            FixtureGroupItem.FixtureGUID = list(i).GUID
            FixtureGroupItem.Fixture = list(i)
            counter += 1
            AddSelectionGroup_Odds.Items.Add(FixtureGroupItem)
        Next
        AddSelectionGroup_Odds.UpdateSubFixtures()

    End Function
    Private Function AddSelectionGroup_Evens(ByVal list As List(Of TFixture), ByVal parentFolder As TGroupFolder) As TSelectionGroup
        AddSelectionGroup_Evens = New TSelectionGroup
        AddSelectionGroup_Evens.Name = parentFolder.Name & " - Even"
        AddSelectionGroup_Evens.Parent = parentFolder
        AddSelectionGroup_Evens.ParentFolderGUID = parentFolder.GUID

        Dim counter As Integer = 0
        ' Starts at zero-based index 1 (the 2nd fixture). With 5 fixtures this takes indices 1 and
        ' 3, and with 1 fixture it takes none.
        For i = 1 To list.Count - 1 Step 2
            Dim FixtureGroupItem As New TFixtureGroupItem
            FixtureGroupItem.FixtureGUID = list(i).GUID
            FixtureGroupItem.Fixture = list(i)
            counter += 1
            AddSelectionGroup_Evens.Items.Add(FixtureGroupItem)
        Next
        AddSelectionGroup_Evens.UpdateSubFixtures()
    End Function


    ''' <summary>
    ''' Buckets follow the order of AllLayers. Layers with no matching fixture are skipped.
    ''' </summary>
    Public Function GetFixtureCollection_OrderByLayer(ByVal FromList As List(Of TFixture)) As List(Of TFixtureListCollection)
        GetFixtureCollection_OrderByLayer = New List(Of TFixtureListCollection)
        For Each tlayer In Core.Session.Project.AllLayers
            Dim flc As New TFixtureListCollection
            flc.Text = tlayer.Name
            flc.Fixtures = GetFixturesFromLayer(tlayer, FromList)
            If flc.Fixtures.Count > 0 Then
                GetFixtureCollection_OrderByLayer.Add(flc)
            End If
        Next
    End Function
    ''' <summary>
    ''' There is one bucket per manufacturer, in the order each is first seen. Each bucket's
    ''' fixtures follow the order of patchedFixtureList, filtered to those also in FromList.
    ''' </summary>
    Public Function GetFixtureCollection_OrderByManufacturer(ByVal FromList As List(Of TFixture)) As List(Of TFixtureListCollection)
        GetFixtureCollection_OrderByManufacturer = New List(Of TFixtureListCollection)
        Dim manufacturers = GetManufacturer(FromList)
        For Each manufacturer In manufacturers
            Dim flc As New TFixtureListCollection
            flc.Text = manufacturer
            flc.Fixtures = GetFixturesFromManufacturer(manufacturer).FindAll(Function(f) FromList.Contains(f))
            GetFixtureCollection_OrderByManufacturer.Add(flc)
        Next
    End Function
    ''' <summary>
    ''' There is one bucket per pair of type name and mode GUID. Only the name goes into Text, so
    ''' the mode is not visible in the folder name.
    ''' </summary>
    Public Function GetFixtureCollection_OrderByType(ByVal FromList As List(Of TFixture)) As List(Of TFixtureListCollection)
        GetFixtureCollection_OrderByType = New List(Of TFixtureListCollection)
        Dim Types = GetTypes(FromList)
        For Each Type In Types
            Dim Modes = GetModes(FromList, Type)
            For Each Modus In Modes
                Dim flc As New TFixtureListCollection
                flc.Text = Type
                flc.Fixtures = GetFixturesFromType(Type, Modus).FindAll(Function(f) FromList.Contains(f))
                GetFixtureCollection_OrderByType.Add(flc)
            Next
        Next
    End Function
    ''' <summary>
    ''' Matches by object identity (Is), not by layer name.
    ''' </summary>
    Public Function GetFixturesFromLayer(ByVal Layer As TLayer, ByVal FromFixtures As List(Of TFixture)) As List(Of TFixture)
        GetFixturesFromLayer = New List(Of TFixture)
        For Each Fixture In FromFixtures
            ' A fixture belongs to the bucket only if its Layer is this exact layer object.
            If Fixture.Layer Is Layer Then
                GetFixturesFromLayer.Add(Fixture)
            End If
        Next
    End Function
    ''' <summary>
    ''' Searches patchedFixtureList, not a caller-supplied list. Callers narrow the result with
    ''' FindAll afterwards.
    ''' </summary>
    Public Function GetFixturesFromManufacturer(Manufacturer As String) As List(Of TFixture)
        GetFixturesFromManufacturer = New List(Of TFixture)
        For Each Fixture In patchedFixtureList
            ' Manufacturer names are compared case-insensitively, which matches how
            ' GetManufacturer removes duplicates.
            If Fixture.Manufacturer.ToLower = Manufacturer.ToLower Then
                GetFixturesFromManufacturer.Add(Fixture)
            End If
        Next
    End Function
    ''' <summary>
    ''' A fixture must match both the name, compared case-insensitively, and the exact mode GUID.
    ''' </summary>
    Public Function GetFixturesFromType(ByVal TypeName As String, ByVal ModeGUID As String) As List(Of TFixture)
        GetFixturesFromType = New List(Of TFixture)
        For Each Fixture In patchedFixtureList
            If Fixture.PatchedMode IsNot Nothing Then
                If Fixture.Name.ToLower = TypeName.ToLower And Fixture.PatchedMode.GUID = ModeGUID Then
                    GetFixturesFromType.Add(Fixture)
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Keeps the order in which manufacturers are first seen. Names are compared case-insensitively.
    ''' </summary>
    Private Function GetManufacturer(ByVal list As List(Of TFixture)) As List(Of String)
        GetManufacturer = New List(Of String)
        For Each fx In list
            If GetManufacturer.Exists(Function(m) m.ToLower = fx.Manufacturer.ToLower) = False Then
                GetManufacturer.Add(fx.Manufacturer)
            End If
        Next
    End Function
    ''' <summary>
    ''' Removes duplicate names with an exact, case-sensitive Contains, keeping the order in which
    ''' names are first seen.
    ''' </summary>
    Private Function GetTypes(ByVal list As List(Of TFixture)) As List(Of String)
        GetTypes = New List(Of String)
        For Each fx In list
            If GetTypes.Contains(fx.Name) = False Then
                GetTypes.Add(fx.Name)
            End If
        Next
    End Function
    ''' <summary>
    ''' Collects distinct mode GUIDs, in first-seen order, for fixtures whose Name matches TypeName
    ''' case-insensitively.
    ''' </summary>
    Private Function GetModes(ByVal list As List(Of TFixture), ByVal TypeName As String) As List(Of String)
        GetModes = New List(Of String)
        For Each fx In list
            If fx.Name.ToLower = TypeName.ToLower Then
                ' PatchedMode is read without a null check. This relies on list being drawn from
                ' patchedFixtureList.
                If GetModes.Contains(fx.PatchedMode.GUID) = False Then
                    GetModes.Add(fx.PatchedMode.GUID)
                End If
            End If
        Next
    End Function


End Class
''' <summary>
''' One bucket of fixtures. Start uses Text as the folder name and builds each group from Fixtures,
''' in list order.
''' </summary>
Public Class TFixtureListCollection
    Public Text As String
    Public Fixtures As New List(Of TFixture)
End Class

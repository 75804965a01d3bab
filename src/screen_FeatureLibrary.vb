' Shows the feature types found by TBaseFeature.GetAssemblys for "V3D.Features" as a category
' picker plus an icon list, and lets the user drag a feature out of the list. The constructor
' stores the type list, fills the button group with one item per category name, selects the first,
' and fills the list view for it. Each fill creates fresh instances of all stored types, keeps
' those in the chosen category, sorts them by Text, and builds a new 24x24 image list keyed by
' type name. Dragging an item passes its feature instance to DoDragDrop.
Imports WeifenLuo.WinFormsUI.Docking
Imports V3D

Public Class screen_FeatureLibrary

    Private FeatureList As List(Of Type)

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Call Translator.TranslateForm(Me)

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        FeatureList = TBaseFeature.GetAssemblys("V3D.Features") 'Get all children of TBaseFeature
        Call AddGroups() ' Add Button Groups

        ' The handler is called directly below so the list view shows the first category's
        ' features as soon as the screen is built.
        ButtonGroup.SelectedIndex = 0 ' Select First Button Group
        ButtonGroup.Update()
        Call ButtonGroup_OnChangeSelectedIndex(Nothing, Nothing)
    End Sub

    Private Sub AddGroups()
        Dim ButtonGroups As List(Of String) = getCategorys()
        ButtonGroup.Items.Clear()
        For Each Group As String In ButtonGroups
            Dim item As New DControls.ButtonGroupItem(Group)
            Call ButtonGroup.Items.Add(item)
        Next
    End Sub

    Private Sub ButtonGroup_OnChangeSelectedIndex(sender As Object, e As EventArgs) Handles ButtonGroup.OnChangeSelectedIndex
        ' The item text is an enum name produced by getCategorys, which getFeatures parses back
        ' into the enum value.
        Dim Selected As String = ButtonGroup.Items(ButtonGroup.SelectedIndex).Text
        Call FillView(Selected)
    End Sub

    Private Sub FillView(ByVal Category As String)
        Dim FeatureList As List(Of TBaseFeature) = getFeatures(Category)
        Dim l As ImageList = getImageList(FeatureList)
        ' The previous image list is kept so it can be disposed only after the list view has let
        ' go of it.
        Dim oldList As ImageList = ListView1.LargeImageList
        ListView1.Items.Clear()
        ListView1.SuspendLayout()
        ListView1.View = View.Tile
        'remove any and all image lists, else it will crash
        ListView1.StateImageList = Nothing
        ListView1.LargeImageList = Nothing
        ListView1.SmallImageList = Nothing
        'Assign the IconList to the listview.
        ListView1.StateImageList = l
        ListView1.LargeImageList = l
        ListView1.SmallImageList = l
        ' The identity check keeps a list that is still assigned from being disposed.
        If oldList IsNot Nothing AndAlso oldList IsNot l Then oldList.Dispose()
        For Each Feature As TBaseFeature In FeatureList
            ' The image key is the type name, the same key getImageList uses, so a feature whose
            ' image could not be loaded shows no icon.
            Dim item As New ListViewItem(Feature.Text, Feature.GetType.Name)
            item.Tag = Feature
            item.ToolTipText = Feature.Description
            ListView1.Items.Add(item)
        Next
        ListView1.ResumeLayout()
        ListView1.Invalidate()
    End Sub

    ''' <summary>
    ''' Builds one 32-bit 24x24 image per feature, keyed by its type name; features with no image
    ''' are left out.
    ''' </summary>
    Private Function getImageList(ByVal List As List(Of TBaseFeature)) As ImageList
        Dim ImageListImageList As New ImageList
        ImageListImageList.ColorDepth = ColorDepth.Depth32Bit
        ImageListImageList.ImageSize = New Size(24, 24)
        For Each Feature As TBaseFeature In List
            Dim t As Type = Feature.GetType
            Dim Img As Image = TBaseFeature.GetFeatureImage(t, Globals.Folders.Path_FeatureImages, 24, 24)
            If Img IsNot Nothing Then
                ImageListImageList.Images.Add(t.Name, Img)
            End If
        Next
        Return ImageListImageList
    End Function


    ''' <summary>
    ''' Creates an instance of every feature type to read its FeatureGroup, turns it into the enum
    ''' name, drops duplicates and sorts the names. Group values A, B, A give the list A, B.
    ''' </summary>
    Private Function getCategorys() As List(Of String)
        Dim Result As New List(Of String)
        For Each t As Type In TBaseFeature.GetAssemblys("V3D.Features")
            Dim obj As Object = Activator.CreateInstance(t)
            If TypeOf obj Is TBaseFeature Then
                Dim [cObj] As TBaseFeature = DirectCast(obj, TBaseFeature)
                Dim cat As String = [Enum].GetName(GetType(Globals.FEATURE_CATEGORYS), [cObj].FeatureGroup)
                If Result.IndexOf(cat) = -1 Then Result.Add(cat)
            End If
        Next
        Result.Sort()
        Return Result
    End Function

    Private Function getFeatures(ByVal strCategory As String) As List(Of TBaseFeature)
        Dim Result As New List(Of TBaseFeature)
        Dim Category As Globals.FEATURE_CATEGORYS = [Enum].Parse(GetType(Globals.FEATURE_CATEGORYS), strCategory)
        For Each t As Type In FeatureList
            ' These new instances become the item tags, so each refill replaces the objects that
            ' get dragged.
            Dim obj As Object = Activator.CreateInstance(t)
            If TypeOf obj Is TBaseFeature Then
                Dim [cObj] As TBaseFeature = DirectCast(obj, TBaseFeature)
                If [cObj].FeatureGroup = Category Then
                    Result.Add([cObj])
                End If
            End If
        Next
        ' Sorts the matching features by their display text in ascending order.
        Dim SortedList = From Entry In Result Order By Entry.Text
        Dim LL As New List(Of TBaseFeature)
        LL.AddRange(SortedList)
        Return LL
    End Function

   

    ''' <summary>
    ''' The drop target receives the TBaseFeature instance stored in the item's Tag.
    ''' </summary>
    Private Sub ListView1_ItemDrag(sender As System.Object, e As ItemDragEventArgs) Handles ListView1.ItemDrag
        Dim Item As ListViewItem = e.Item
        Dim FeatureObj As TBaseFeature = DirectCast(Item.Tag, TBaseFeature)
        ListView1.DoDragDrop(FeatureObj, DragDropEffects.Move)
    End Sub



End Class

' Wraps a DevExpress vertical grid that edits the selected scene objects and picks an editor for
' every row from the property's type and its custom attributes. When the data source changes, the
' grid drops per-row wheel editors and cached list items. It also hides rows that are
' fixture-builder-only or whose categories end up empty, and records which properties other rows
' depend on. CustomRecordCellEdit then serves cached or shared editors and sets row visibility
' from those dependencies. CellValueChanged refreshes the grid when a recorded property changes
' and raises PropertyWasChanged. Button editors open dialogs on the current selection or call
' named methods on it.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraEditors.Designer
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.Collections.Generic
Imports V3D.Objects

''' <summary>
''' User control around the Grid vertical grid; every handler below reads Grid.SelectedObjects, so
''' the selection set on Grid drives all editor choices and dialogs.
''' </summary>
Public Class SNPropertyGrid

    ''' <summary>
    ''' Shared color editor, created once in the constructor and given to every row whose property
    ''' type is System.Drawing.Color, unless an attribute on that property assigns a different
    ''' editor later.
    ''' </summary>
    Public ColorPickRep As DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl
    ''' <summary>
    ''' Shared shutter editor built with False; CustomRecordCellEdit hands it out when a
    ''' UseFramingShutterControl attribute has Barndoors set to False.
    ''' </summary>
    Public FramesRep As DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl
    ''' <summary>
    ''' Shared shutter editor built with True; handed out when UseFramingShutterControl.Barndoors is
    ''' True.
    ''' </summary>
    Public BarndoorRep As DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl

    ''' <summary>
    ''' Builds the three shared custom editors and fills the three source combo boxes with numeric
    ''' defaults, which Grid_DataSourceChanged replaces whenever a session exists.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Dim ColPikeEdit As New TPGEdit_ColorPicker
        ' Each RepositoryItemAnyControl hosts exactly one control instance, so every row that uses
        ' this item shares that single control.
        Me.ColorPickRep = New DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl
        ColorPickRep.Control = ColPikeEdit

        ' The Boolean constructor argument is the only difference between the frames editor and
        ' the barndoor editor.
        Dim Frame As New TPGEdit_ManualFramingShutters(False)
        Me.FramesRep = New DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl
        FramesRep.Control = Frame

        Dim Barndoor As New TPGEdit_ManualFramingShutters(True)
        Me.BarndoorRep = New DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl
        BarndoorRep.Control = Barndoor

        '---Add Input Source---

        Me.VideoSourceEdit.Items.Add(-1)
        ' The video list starts with -1 followed by 0 to 15, giving 17 entries in total.
        For i As Integer = 0 To 16 - 1
            Me.VideoSourceEdit.Items.Add(i)
        Next

        ' Position sources get -1 followed by 0 to 255, giving 257 entries; these stay only until
        ' a data source change with a live session clears them.
        Me.PositionSourceEdit.Items.Add(-1)
        For i As Integer = 0 To 256 - 1
            Me.PositionSourceEdit.Items.Add(i)
        Next

        ' Camera sources are filled the same way as position sources: -1 followed by 0 to 255.
        Me.CameraSourceEdit.Items.Add(-1)
        For i As Integer = 0 To 256 - 1
            Me.CameraSourceEdit.Items.Add(i)
        Next

    End Sub

    ''' <summary>
    ''' Raised after a texture button has written a new path into the focused cell, or has cleared
    ''' it.
    ''' </summary>
    Public Event OnTextureWasChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised at the end of every Grid_CellValueChanged, after any dependent refresh and sort list
    ''' update.
    ''' </summary>
    Public Event PropertyWasChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Display names for FixtureModeSelect; a cell value is an index into this list, and any index
    ''' outside it shows "None".
    ''' </summary>
    Public CurrentFixtureModes As New List(Of String)

    ''' <summary>
    ''' Time of the most recent AnyControlEdit change, in whole milliseconds taken from Now.Ticks;
    ''' timer_Tick measures the quiet gap from it.
    ''' </summary>
    Private LastUpdate As Long = 0


    ''' <summary>
    ''' Debounce for custom editors: Grid_CellValueChanging stamps LastUpdate on each change and
    ''' starts the timer. For example, a change at 1000 ms and a tick at 1005 ms gives Diff 5, so
    ''' nothing happens; a tick at 1012 ms gives 12, which is above 10, so the timer stops and the
    ''' value is posted once.
    ''' </summary>
    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs)

        ' the timer checks, if a grid field is active until it is inactive for
        ' more than 10 msecs then post the last editor data
        ' this solves a focus problem that the framework check with a keyboard
        ' handler even keyup (not keydown) which dident work in some cases
        Dim Diff As Double = (New TimeSpan(Now.Ticks).TotalMilliseconds - LastUpdate)
        ' Stopping the timer before posting means one burst of changes produces only one
        ' PostEditor call; the next change turns the timer back on.
        If (Diff > 10) Then
            Me.Timer.Enabled = False
            Me.Grid.PostEditor()
        End If

    End Sub

    ''' <summary>
    ''' Created lazily by the first qualifying change and then reused for the life of the control.
    ''' </summary>
    Private Timer As Windows.Forms.Timer
    Private ShowEditorCount As Boolean = False

    ''' <summary>
    ''' Runs on every keystroke or drag inside an editor. Custom AnyControl editors with Default
    ''' firing mode are posted through the timer. Combo boxes are posted immediately. Wheel editors
    ''' use Buffered mode, so they skip the timer path.
    ''' </summary>
    Private Sub Grid_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraVerticalGrid.Events.CellValueChangedEventArgs) Handles Grid.CellValueChanging
        If (Me.Grid.ActiveEditor.EditorTypeName = "AnyControlEdit") Then
            ' Only the number and vector editors built in CustomRecordCellEdit set Default mode,
            ' so these are the editors that get the debounced post.
            If (Me.Grid.ActiveEditor.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default) Then
                ' The handler is attached only when the timer is created, so repeated changes
                ' never attach it twice.
                If (Timer Is Nothing) Then
                    Timer = New Windows.Forms.Timer
                    AddHandler Timer.Tick, AddressOf timer_Tick
                    Me.Timer.Interval = 2
                End If

                ' Re-stamping on each change pushes the post back until changes have stopped for
                ' more than 10 ms.
                LastUpdate = New TimeSpan(Now.Ticks).TotalMilliseconds
                Me.Timer.Enabled = True

                ShowEditorCount = True

                ShowEditorCount = False
            End If
        End If

        ' A combo box choice is committed right away, so the bound property updates without the
        ' user leaving the cell.
        If (Me.Grid.ActiveEditor.EditorTypeName = "ComboBoxEdit") Then
            Me.Grid.PostEditor()
        End If

    End Sub

    ''' <summary>
    ''' Controls that ClearREP disposes; it is emptied after disposal so a second call does not
    ''' dispose them again.
    ''' </summary>
    Private ColorPickList As New List(Of Control)
    ''' <summary>
    ''' Number editors keyed by the full UseNumEditor settings string, so rows with identical
    ''' settings share one editor and its control. Nothing in this class ever clears it.
    ''' </summary>
    Private EditRepList As New Dictionary(Of String, DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl)
    ''' <summary>
    ''' Vector editors keyed the same way from UseVectorNumEditor. This key has no offset part,
    ''' because that attribute's offset is never read here.
    ''' </summary>
    Private EditRepList2 As New Dictionary(Of String, DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl)
    ' Wheel editors are kept per row until the data source changes.
    Private WheelRepList As New Dictionary(Of DevExpress.XtraVerticalGrid.Rows.BaseRow, DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl)

    ''' <summary>
    ''' Returns the wheel editor kept for the row, creating it on first use.
    ''' </summary>
    Private Function GetWheelRep(ByVal row As DevExpress.XtraVerticalGrid.Rows.BaseRow) As DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl
        Dim ep As DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl = Nothing
        ' On a miss, TryGetValue leaves ep as Nothing, and a new item with its own wheel control
        ' is stored. The key is the row object, so two rows never share a wheel control, even for
        ' the same property.
        If (Not Me.WheelRepList.TryGetValue(row, ep)) Then
            ep = New DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl
            ep.Control = New TPGEdit_Wheel()
            Me.WheelRepList.Add(row, ep)
        End If
        Return ep
    End Function

    ''' <summary>
    ''' Items for ListItemSelect keyed by property name (pd.Name). An entry is built once per data
    ''' source and reused every time that row asks for its editor.
    ''' </summary>
    Private StringListItems As New Dictionary(Of String, List(Of Object))
    ''' <summary>
    ''' Names of the properties that DependingBrowsable or DependingEnumBrowsable rows watch.
    ''' Duplicates can occur, which is harmless because it is only searched with Contains in
    ''' Grid_CellValueChanged.
    ''' </summary>
    Private DependingParameters As New List(Of String)

    Private IsLoading As Boolean = False

    ''' <summary>
    ''' Disposes every control held in ColorPickList and empties the list.
    ''' </summary>
    Public Sub ClearREP()
        For Each cp As Control In Me.ColorPickList
            cp.Dispose()
        Next
        Me.ColorPickList.Clear()
    End Sub

    ''' <summary>
    ''' Resets per-selection state, then prepares the new selection: reloads the connector and
    ''' source lists, hides rows, and records dependencies. This must finish before the grid asks
    ''' for editors, because CustomRecordCellEdit reads the state built here.
    ''' </summary>
    Private Sub Grid_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.DataSourceChanged
        ' Cleared on every change; it is refilled only when the new selection is a TNullObject
        ' with a parent fixture.
        Me.ConnectorSelection.Items.Clear()
        ' Each wheel control is disposed before its repository item, and the dictionary is emptied
        ' so GetWheelRep builds fresh editors for the new rows.
        For Each rep As DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl In Me.WheelRepList.Values
            Dim c As Control = TryCast(rep.Control, Control)
            If (c IsNot Nothing) Then
                c.Dispose()
            End If
            rep.Dispose()
        Next
        Me.WheelRepList.Clear()
        ' With no selection, every cache cleared below keeps its old contents; only the wheel
        ' editors and connectors have been reset so far.
        If (Me.Grid.SelectedObject IsNot Nothing) Then
            ' Rows are expanded first so the child rows examined below are present and visible.
            Me.Grid.ExpandAllRows()

            ' Connector choices come from the parent fixture's Connectors list; any other object
            ' type leaves the list empty.
            If (TypeOf Me.Grid.SelectedObject Is TNullObject) Then
                Dim Parent As V3D.Objects.TFixture = DirectCast(Me.Grid.SelectedObject, TNullObject).ParentFixture
                If (Parent IsNot Nothing) Then
                    Me.ConnectorSelection.Items.AddRange(Parent.Connectors.ToArray)
                End If
            End If

            ' Cleared before the attribute scan, so the list holds only the dependencies of the
            ' new selection.
            DependingParameters.Clear()
            ' With a live session, the numeric defaults from the constructor are replaced by the
            ' project's real video sources, trackers and cameras. Without a session, whatever
            ' items were last loaded stay in place.
            If Core.Session IsNot Nothing Then
                Me.VideoSourceEdit.Items.Clear()
                Me.VideoSourceEdit.Items.AddRange(Core.Session.Project.VideoSources.ToArray)
                Me.VideoSourceEdit.Items.AddRange(Core.Session.Project.AllVideoSourceObjects.ToArray)

                Me.PositionSourceEdit.Items.Clear()
                Me.PositionSourceEdit.Items.AddRange(Core.Session.Project.Tracker.ToArray)

                Me.CameraSourceEdit.Items.Clear()
                Me.CameraSourceEdit.Items.AddRange(Core.Session.Project.Camera.ToArray)
            End If

            ' Clearing here forces the list selectors to rebuild their items from the newly
            ' selected objects.
            Me.StringListItems.Clear()
            ' Only top-level rows and their direct children are examined; FiltertedFields counts
            ' the children hidden in this row.
            For Each row As DevExpress.XtraVerticalGrid.Rows.BaseRow In Me.Grid.Rows
                Dim FiltertedFields As Integer = 0
                For Each childRow As DevExpress.XtraVerticalGrid.Rows.BaseRow In row.ChildRows
                    Dim PropertyDescriptor As System.ComponentModel.PropertyDescriptor = Grid.GetPropertyDescriptor(childRow)
                    If PropertyDescriptor IsNot Nothing Then
                        ' With several objects selected, the grid wraps the property in a
                        ' descriptor found by its type name. The descriptor from the first
                        ' selected object is used instead, so the custom attributes can be read.
                        If PropertyDescriptor.GetType.Name = "MultiObjectPropertyDescriptor" Then
                            Dim PropertyDescriptor2 As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(Grid.SelectedObjects(0))(PropertyDescriptor.Name)
                            PropertyDescriptor = PropertyDescriptor2
                        End If
                    End If

                    If (PropertyDescriptor IsNot Nothing) Then
                        For Each attr As System.Attribute In PropertyDescriptor.Attributes
                            ' Properties tagged FixtureBuilderOnly are hidden unless
                            ' TGlobal.IsFixtureBuilder is set, and each hidden one is counted.
                            If (TypeOf attr Is Globals.FixtureBuilderOnly) Then
                                If (Not Globals.TGlobal.IsFixtureBuilder) Then
                                    childRow.Visible = False
                                    FiltertedFields += 1
                                End If
                            End If
                            ' Both dependency attribute types record the name of the property they
                            ' watch, so a change to that property refreshes the grid.
                            If (TypeOf attr Is Globals.DependingBrowsable) Then
                                Dim db As Globals.DependingBrowsable = DirectCast(attr, Globals.DependingBrowsable)
                                DependingParameters.Add(db.DependingProperty)
                            End If
                            If (TypeOf attr Is Globals.DependingEnumBrowsable) Then
                                Dim db As Globals.DependingEnumBrowsable = DirectCast(attr, Globals.DependingEnumBrowsable)
                                DependingParameters.Add(db.DependingProperty)
                            End If
                        Next
                    End If

                Next

                ' A category is hidden when every child was hidden: for example, 3 children with 3
                ' hidden. A category with no children also matches, because 0 equals 0.
                If (FiltertedFields = row.ChildRows.Count) Then
                    row.Visible = False
                End If
            Next

        End If
    End Sub

    ' get the details to row to create the repositoryEditItem object that is responsible to edit the row
    Private Sub Grid_CustomRecordCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraVerticalGrid.Events.GetCustomRowCellEditEventArgs) Handles Grid.CustomRecordCellEdit

        ' Runs each time the grid needs an editor for a row. No selection means the grid keeps its
        ' default editor.
        If (Me.Grid.SelectedObjects.Count = 0) Then
            Exit Sub
        End If

        Dim pd As System.ComponentModel.PropertyDescriptor
        pd = Grid.GetPropertyDescriptor(e.Row)
        If (pd IsNot Nothing) Then
            ' The same multi-object swap as in Grid_DataSourceChanged, so attribute lookups see
            ' the first object's real property.
            If (pd.GetType.Name = "MultiObjectPropertyDescriptor") Then
                Dim pd2 As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(Grid.SelectedObjects(0))(pd.Name)
                pd = pd2
            End If

            Dim ArrayObjects() As Object = Grid.SelectedObjects
            ' A TMultiPropertyDescriptor is unwrapped: its own object list replaces the grid
            ' selection for the list selectors below, and its base descriptor supplies the
            ' attributes.
            If (TypeOf pd Is TMultiPropertyDescriptor) Then
                Dim p As TMultiPropertyDescriptor = pd
                ArrayObjects = p.Objects.ToArray
                pd = p.BaseDescriptor
            End If

            If (pd IsNot Nothing) Then
                Dim PropertyName As String = pd.GetType.Name

                ' The color editor is set before the attribute loop, so any attribute that assigns
                ' an editor replaces it.
                If (pd.PropertyType Is GetType(System.Drawing.Color)) Then
                    e.RepositoryItem = ColorPickRep
                End If

                ' Attributes are checked in order and each match overwrites e.RepositoryItem, so
                ' the last matching attribute decides the editor. Three branches leave the whole
                ' handler early and skip any later attributes.
                For Each obj As Object In pd.Attributes
                    If (TypeOf obj Is Globals.UseNumEditor) Then
                        Dim depobj As Globals.UseNumEditor = DirectCast(obj, Globals.UseNumEditor)
                        ' Every setting goes into the key. For example, Min 0, Max 100, unit "%",
                        ' UseMeasurement False, increment 1, 0 decimals and offset 0 give
                        ' "0|100|%|False|1|0|0". Properties with the same settings share one
                        ' cached editor.
                        Dim Key As String = depobj.MinValue & "|" & depobj.MaxValue & "|" & depobj.UnitText.ToString & "|" & depobj.UseMeasurement.ToString & "|" & depobj.Increment & "|" & depobj.DecimalPlaces & "|" & depobj.Offset
                        Dim NumEditor As DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl = Nothing

                        ' The return value is ignored; on a miss, NumEditor stays Nothing, and
                        ' that is what the next test checks.
                        Me.EditRepList.TryGetValue(Key, NumEditor)

                        If (NumEditor Is Nothing) Then
                            NumEditor = New DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl
                            Dim NumEdit As New TPGEdit_InputLabel
                            NumEdit.InputLabel.MinValue = depobj.MinValue
                            NumEdit.InputLabel.MaxValue = depobj.MaxValue
                            NumEdit.InputLabel.UnitText = depobj.UnitText
                            NumEdit.InputLabel.Increment = depobj.Increment
                            NumEdit.InputLabel.DecimalPlaces = depobj.DecimalPlaces
                            NumEdit.InputLabel.UseMeasurement = depobj.UseMeasurement
                            NumEdit.InputLabel.ValueOffset = depobj.Offset
                            ' Default firing mode sends changes from this editor through the
                            ' debounce timer in Grid_CellValueChanging.
                            NumEditor.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
                            NumEditor.Control = CType(NumEdit, DevExpress.XtraEditors.CustomEditor.IAnyControlEdit)
                            ' If Add throws because the key already exists, the empty Catch drops
                            ' the error and the new editor is still used for this row.
                            Try
                                Me.EditRepList.Add(Key, NumEditor)
                            Catch
                            End Try
                        End If
                        e.RepositoryItem = NumEditor
                    End If

                    If (TypeOf obj Is Globals.UseVectorNumEditor) Then
                        Dim depobj As Globals.UseVectorNumEditor = DirectCast(obj, Globals.UseVectorNumEditor)

                        ' Same caching scheme as the number editor, but keyed by six settings with
                        ' no offset.
                        Dim Key As String = depobj.MinValue & "|" & depobj.MaxValue & "|" & depobj.UnitText.ToString & "|" & depobj.UseMeasurement.ToString & "|" & depobj.Increment & "|" & depobj.DecimalPlaces
                        Dim NumEditor As DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl = Nothing

                        Me.EditRepList2.TryGetValue(Key, NumEditor)

                        If (NumEditor Is Nothing) Then
                            NumEditor = New DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl
                            Dim NumEdit As New TPGEdit_VectorEditor
                            NumEdit.VectorEditor.MinValue = depobj.MinValue
                            NumEdit.VectorEditor.MaxValue = depobj.MaxValue
                            NumEdit.VectorEditor.UnitText = depobj.UnitText
                            NumEdit.VectorEditor.Increment = depobj.Increment
                            NumEdit.VectorEditor.DecimalPlaces = depobj.DecimalPlaces
                            NumEdit.VectorEditor.UseMeasurement = depobj.UseMeasurement
                            ' Called after every limit and format setting has been assigned to the
                            ' vector editor.
                            NumEdit.VectorEditor.UpdateEditorControls()
                            NumEditor.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default

                            NumEditor.Control = CType(NumEdit, DevExpress.XtraEditors.CustomEditor.IAnyControlEdit)
                            Try
                                Me.EditRepList2.Add(Key, NumEditor)
                            Catch
                            End Try
                        End If

                        e.RepositoryItem = NumEditor
                    End If

                    ' ListItemSelect is one shared item, so its Items are reloaded from the cached
                    ' list of the row asked for here. Lists are built only the first time a property
                    ' name is seen after a data source change.
                    If (TypeOf obj Is Globals.UseListIndexSelector) Then
                        e.RepositoryItem = ListItemSelect
                        Dim listProperty As String = DirectCast(obj, Globals.UseListIndexSelector).ListProperty

                        ' With no objects, the list cannot be built, and the whole handler ends
                        ' here with ListItemSelect already assigned.
                        If (ArrayObjects.Count = 0) Then
                            Exit Sub
                        End If

                        ' Only the first object supplies the list, so in a multi-selection the
                        ' other objects' lists are not consulted.
                        Dim FirstObject As Object = ArrayObjects(0)

                        Dim pd2 As System.ComponentModel.PropertyDescriptor = _
                              System.ComponentModel.TypeDescriptor.GetProperties(FirstObject)(listProperty)

                        If (pd2 IsNot Nothing) Then
                            Dim key As String = pd.Name

                            Dim V As Object = pd2.GetValue(FirstObject)

                            If (TypeOf V Is System.Collections.IEnumerable) Then
                                ' Items are stored as their ToString text: a source list of three
                                ' objects yields three strings. The export and firing modes are
                                ' set only when a new list is first built.
                                If Not (Me.StringListItems.ContainsKey(key)) Then
                                    Dim ListItems As New List(Of Object)
                                    For Each itm As Object In DirectCast(V, System.Collections.IEnumerable)
                                        ListItems.Add(itm.ToString)
                                    Next

                                    Me.StringListItems.Add(key, ListItems)

                                    Me.ListItemSelect.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.DisplayText
                                    Me.ListItemSelect.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
                                End If

                                ' ListItemSelect is one shared item, so its items are swapped for
                                ' this row's cached list on every request.
                                Me.ListItemSelect.Items.Clear()
                                Me.ListItemSelect.Items.AddRange(Me.StringListItems(key))

                            End If
                        End If
                    End If

                    ' Works like UseListIndexSelector, but it keeps the list elements themselves
                    ' instead of their text, and it shares the same StringListItems cache keyed by
                    ' property name.
                    If (TypeOf obj Is Globals.UseUseListIndexSelectorForObjects) Then
                        e.RepositoryItem = ListItemSelect
                        Dim ListProperty As String = DirectCast(obj, Globals.UseUseListIndexSelectorForObjects).ListProperty
                        Dim lo As Object = ArrayObjects(0)
                        Dim pd0 As System.ComponentModel.PropertyDescriptor = _
                            System.ComponentModel.TypeDescriptor.GetProperties(lo)(ListProperty)

                        If (pd0 IsNot Nothing) Then
                            Dim key As String = pd.Name
                            Dim V As Object = pd0.GetValue(lo)
                            If (TypeOf V Is System.Collections.IEnumerable) Then
                                If Not (Me.StringListItems.ContainsKey(key)) Then
                                    Dim ListItems As New List(Of Object)
                                    For Each itm As Object In DirectCast(V, System.Collections.IEnumerable)
                                        ListItems.Add(itm)
                                    Next

                                    Me.StringListItems.Add(key, ListItems)

                                    Me.ListItemSelect.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.DisplayText
                                    Me.ListItemSelect.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
                                End If

                                Me.ListItemSelect.Items.Clear()
                                Me.ListItemSelect.Items.AddRange(Me.StringListItems(key))

                            End If
                        End If
                    End If

                    ' The editors from here to UseFixtureModeSelect are single shared items: every
                    ' row with the attribute or type gets the same instance.
                    If (TypeOf obj Is Globals.UseSceneGraphObjectEditor) Then
                        e.RepositoryItem = SceneGraphObjectEdit
                    End If

                    ' The property type is tested inside the attribute loop, so a TPhotometricList
                    ' property gets the photometric button for each attribute it carries, and a
                    ' later match can still replace it.
                    If (pd.PropertyType Is GetType(V3D.Photometrics.TPhotometricList)) Then
                        e.RepositoryItem = Me.Photometric_ButtonEdit
                    End If

                    If (TypeOf obj Is Globals.UseGeoCorrectionEditor) Then
                        e.RepositoryItem = Me.Geocorrection_ButtonEdit
                    End If

                    If (TypeOf obj Is Globals.UseTextureEditor) Then
                        e.RepositoryItem = TexturePool_ButtonEdit
                    End If

                    If (TypeOf obj Is Globals.UseNozzleCharacteristicEditor) Then
                        e.RepositoryItem = NozzleCharacter_ButtonEdit
                    End If

                    If (TypeOf obj Is Globals.UseConnectorSelector) Then
                        e.RepositoryItem = ConnectorSelection
                    End If

                    If (TypeOf obj Is Globals.UseVideoChannelEditor) Then
                        e.RepositoryItem = VideoSourceEdit
                    End If

                    If (TypeOf obj Is Globals.UsePositionSource) Then
                        e.RepositoryItem = PositionSourceEdit
                    End If

                    If (TypeOf obj Is Globals.UseCameraSource) Then
                        e.RepositoryItem = CameraSourceEdit
                    End If

                    If (TypeOf obj Is Globals.UseProfileEditor) Then
                        e.RepositoryItem = ProfileEditorEdit
                    End If

                    If (TypeOf obj Is Globals.UseUVMapper) Then
                        e.RepositoryItem = UVMappingButton
                    End If

                    If (TypeOf obj Is Globals.UseDMXMatrixTextureEditor) Then
                        e.RepositoryItem = DMXMatrixTextureEditor
                    End If

                    If (TypeOf obj Is Globals.UseFixtureModeSelect) Then
                        e.RepositoryItem = FixtureModeSelect
                    End If

                    ' Shows or hides this row from a Boolean property of the selected object. For
                    ' example, with the watched property True, the row is visible, or hidden when
                    ' Inverted is set. A watched property that is not Boolean leaves visibility
                    ' unchanged.
                    If (TypeOf obj Is Globals.DependingBrowsable) Then
                        Dim dependingProperty As String = DirectCast(obj, Globals.DependingBrowsable).DependingProperty
                        Dim lo As Object = Me.Grid.SelectedObject
                        ' A multi-selection with no single SelectedObject ends the whole handler
                        ' here.
                        If (lo Is Nothing) Then
                            Exit Sub
                        End If

                        Dim pd0 As System.ComponentModel.PropertyDescriptor = _
                            System.ComponentModel.TypeDescriptor.GetProperties(Grid.SelectedObjects(0))(dependingProperty)

                        If (pd0.PropertyType Is GetType(Boolean)) Then
                            Dim RowV As Boolean = pd0.GetValue(lo)
                            If (DirectCast(obj, Globals.DependingBrowsable).Inverted = True) Then
                                e.Row.Visible = Not (RowV)
                            Else
                                e.Row.Visible = (RowV)
                            End If
                        End If
                    End If

                    ' Shows the row only when every bit of the watched enum value is inside the
                    ' attribute's mask. For example, with mask 6 (binary 110), value 2 gives 2 And
                    ' 6 = 2, so the row is visible; value 1 gives 0, so it is hidden; value 0 is
                    ' always visible.
                    If (TypeOf obj Is Globals.DependingEnumBrowsable) Then
                        Dim dependingProperty As Globals.DependingEnumBrowsable = DirectCast(obj, Globals.DependingEnumBrowsable)
                        Dim lo As Object = Me.Grid.SelectedObject
                        If (lo Is Nothing) Then
                            Exit Sub
                        End If

                        Dim pd0 As System.ComponentModel.PropertyDescriptor = _
                            System.ComponentModel.TypeDescriptor.GetProperties(lo)(dependingProperty.DependingProperty)

                        ' For an enum property, BaseType is System.Enum, so enum-typed watched
                        ' properties pass this test.
                        If (pd0.PropertyType.BaseType.IsAssignableFrom(GetType(System.Enum))) Then

                            Dim RowV As Integer = pd0.GetValue(lo)
                            Dim Mask As Integer = dependingProperty.EnumValue

                            If ((RowV And Mask) = RowV) Then
                                e.Row.Visible = True
                            Else
                                e.Row.Visible = False
                            End If

                        End If
                    End If

                    If (TypeOf obj Is Globals.UseButtonEditorCallMethod) Then
                        Dim button As Globals.UseButtonEditorCallMethod = DirectCast(obj, Globals.UseButtonEditorCallMethod)
                        ' A fresh clone is made on every request, so each row gets its own single
                        ' button built from its own attribute.
                        Dim NewButton As RepositoryItemButtonEdit = GenericButtonEditor.Clone

                        NewButton.Buttons.Clear()

                        Dim bt As New EditorButton(ButtonPredefines.Glyph)
                        bt.Caption = button.ButtonText
                        bt.Tag = button.MethodName

                        ' store in tag as a touple
                        bt.Tag = New Tuple(Of String, Boolean)(button.MethodName, button.OncePerObejct)

                        NewButton.Buttons.Add(bt)
                        e.RepositoryItem = NewButton
                    End If

                    ' Picks between the two shared shutter editors built in the constructor.
                    If (TypeOf obj Is Globals.UseFramingShutterControl) Then
                        If (DirectCast(obj, Globals.UseFramingShutterControl).Barndoors = True) Then
                            e.RepositoryItem = BarndoorRep
                        Else
                            e.RepositoryItem = FramesRep
                        End If
                    End If

                    If (TypeOf obj Is Globals.UseWheelEditor) Then

                        ' A Single wheel value gets a read-only wheel editor kept per row. Its slots come
                        ' from the first TWheelObject linked to the selected feature. When no
                        ' wheel is linked, SlotList stays unset.
                        If (pd.PropertyType Is GetType(Single)) Then
                            ' The read-only wheel view is only offered when the selection is a
                            ' TBaseFeature; for other objects, this branch assigns nothing.
                            If (TypeOf Me.Grid.SelectedObject Is V3D.TBaseFeature) Then
                                Dim ep As DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl = GetWheelRep(e.Row)
                                Dim ctl As TPGEdit_Wheel = DirectCast(ep.Control, TPGEdit_Wheel)
                                ctl.WheelEdit.EditMode = False

                                Dim m As V3D.TBaseFeature = Me.Grid.SelectedObject
                                If (m IsNot Nothing) Then
                                    Dim FirstWheel As TWheelObject = Nothing

                                    ' Only the first TWheelObject among the linked objects is
                                    ' used; any later ones are ignored.
                                    For Each itm As V3D.Objects.TDepenceObject In m.LinkedObjects
                                        If (TypeOf itm Is TWheelObject) Then
                                            FirstWheel = itm
                                            Exit For
                                        End If
                                    Next

                                    If (FirstWheel IsNot Nothing) Then
                                        ctl.WheelEdit.SlotList = FirstWheel.Slots
                                    End If
                                End If


                                ep.Control = ctl
                                ' Buffered mode keeps wheel editors out of the debounce path in
                                ' Grid_CellValueChanging, which only handles Default mode.
                                ep.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
                                e.RepositoryItem = ep
                            End If
                        End If

                        Dim SelectedCount As Integer = Grid.SelectedObjects.Count
                        ' A TWheelSlotList property gets the same per-row wheel editor, switched
                        ' to edit mode.
                        If (pd.PropertyType Is GetType(TWheelSlotList)) Then
                            Dim ep As DevExpress.XtraEditors.CustomEditor.RepositoryItemAnyControl = GetWheelRep(e.Row)
                            Dim ctl As TPGEdit_Wheel = DirectCast(ep.Control, TPGEdit_Wheel)
                            ctl.WheelEdit.EditMode = True
                            ep.Control = ctl
                            ep.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered

                            ' NumOfSlots holds -1 until the first TWheelObject is seen. For
                            ' example, wheels with 8, 8 and 6 entries stop at the third one with
                            ' IsDifferent set. A single wheel yields a one-item multi-selection.
                            If (SelectedCount > 0) Then
                                Dim NumOfSlots As Integer = -1
                                Dim IsDifferent As Boolean = False

                                Dim MultiSelection As New List(Of TWheelSlotList)
                                For Each selObj As Object In Me.Grid.SelectedObjects
                                    If (TypeOf selObj Is TWheelObject) Then
                                        Dim item As TWheelObject = DirectCast(selObj, TWheelObject)
                                        MultiSelection.Add(item.Slots)

                                        If (NumOfSlots = -1) Then
                                            NumOfSlots = item.Slots.Entries.Count
                                        Else
                                            If (NumOfSlots <> item.Slots.Entries.Count) Then
                                                IsDifferent = True
                                                Exit For
                                            End If
                                        End If
                                    End If
                                Next

                                ' Both branches set IsMultiSelection, but only equal slot counts
                                ' replace the editor's MultiSelection list. With differing counts,
                                ' the editor keeps whatever list it held before.
                                If (IsDifferent = False) Then
                                    ctl.WheelEdit.IsMultiSelection = True
                                    ctl.WheelEdit.MultiSelection.Clear()
                                    ctl.WheelEdit.MultiSelection.AddRange(MultiSelection)
                                Else
                                    ctl.WheelEdit.IsMultiSelection = True
                                End If

                            End If
                            e.RepositoryItem = ep
                        End If
                    End If
                Next

            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads a named property by reflection and returns it only when its type is Single; any other
    ''' type gives 0.
    ''' </summary>
    Private Function GetCurrentValue(ByVal obj As Object, ByVal prop As String) As Single
        Dim pd As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(obj)(prop)
        If (pd.PropertyType Is GetType(Single)) Then
            Return pd.GetValue(obj)
        End If
        Return 0
    End Function


    ''' <summary>
    ''' Opens the focused row's in-place editor when something is dropped on the grid.
    ''' </summary>
    Private Sub Grid_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Grid.DragDrop
        Grid.ShowEditor()
    End Sub

    ''' <summary>
    ''' Opens the focused row's editor as soon as a drag enters the grid and moves focus to this
    ''' control.
    ''' </summary>
    Private Sub Grid_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Grid.DragEnter
        Grid.ShowEditor()
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Gathers every TLight in the selection and opens the photometric dialog modally for all of
    ''' them; a selection without lights opens nothing.
    ''' </summary>
    Private Sub Photometric_ButtonEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Photometric_ButtonEdit.ButtonClick

        If (Grid.SelectedObjects Is Nothing) Then
            Exit Sub
        End If

        Dim list As New List(Of V3D.Objects.TLight)
        For Each obj As Object In Grid.SelectedObjects
            If (TypeOf obj Is V3D.Objects.TLight) Then
                list.Add(obj)
            End If
        Next

        If (list.Count > 0) Then

            Dim dlg As New frmPhotometricDialog
            dlg.Init(list)
            dlg.ShowDialog()
        End If


    End Sub

    ''' <summary>
    ''' Button 0 loads a texture file, button 1 clears the path to an empty string, and button 2
    ''' picks a file, edits it, and stores the edited copy. Each branch ends the handler, and the
    ''' event fires only after the cell has been written.
    ''' </summary>
    Private Sub TexturePool_ButtonEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles TexturePool_ButtonEdit.ButtonClick
        Dim Value As Object = Me.Grid.GetCellValue(Grid.FocusedRow, Grid.FocusedRecord)

        If (e.Button.Index = 0) Then
            Dim ofd As New Windows.Forms.OpenFileDialog
            ofd.Title = "Load Texture"
            ' The same SupportedTextureExt filter limits both file dialogs.
            ofd.Filter = V3D.Defines.FileSupport.SupportedTextureExt
            If (ofd.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Me.Grid.SetCellValue(Grid.FocusedRow, Grid.FocusedRecord, ofd.FileName)
                RaiseEvent OnTextureWasChanged(Me, New EventArgs)
            End If
            Exit Sub
        End If
        If (e.Button.Index = 1) Then
            Me.Grid.SetCellValue(Grid.FocusedRow, Grid.FocusedRecord, "")
            RaiseEvent OnTextureWasChanged(Me, New EventArgs)
            Exit Sub
        End If

        If (e.Button.Index = 2) Then
            Dim ofd As New Windows.Forms.OpenFileDialog
            ofd.Title = "Open with Image Editor"
            ofd.Filter = V3D.Defines.FileSupport.SupportedTextureExt
            If (ofd.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Dim img As New dlgImageEditor()
                ' Only an OK result from the image editor changes the cell; cancelling either
                ' dialog leaves the old path.
                If (img.ShowDialog(Core.MainForm, ofd.FileName) = DialogResult.OK) Then
                    Dim fi As System.IO.FileInfo = img.OutputTempFile
                    Me.Grid.SetCellValue(Grid.FocusedRow, Grid.FocusedRecord, fi.FullName)
                    GC.Collect()
                    ' Refresh reloads the FileInfo's cached file state after the editor has
                    ' written the temp file.
                    fi.Refresh()
                    RaiseEvent OnTextureWasChanged(Me, New EventArgs)
                End If
            End If
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Collects the Characteristic of each selected TFountainObject and edits them all in one modal
    ''' dialog; other selected types are skipped.
    ''' </summary>
    Private Sub NozzleCharacter_ButtonEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles NozzleCharacter_ButtonEdit.ButtonClick


        If (Grid.SelectedObjects Is Nothing) Then
            Exit Sub
        End If

        Dim list As New List(Of V3D.Objects.TNozzleCharacteristic)
        For Each obj As Object In Grid.SelectedObjects
            If (TypeOf obj Is V3D.Objects.TFountainObject) Then
                list.Add(DirectCast(obj, V3D.Objects.TFountainObject).Characteristic)
            End If
        Next

        If (list.Count > 0) Then

            Dim dlg As New dlgNozzleCharacteristics
            dlg.ShowDialog(list)
        End If

    End Sub

    ''' <summary>
    ''' Collects geometric corrections from projectors selected directly and from projectors held
    ''' inside enumerable selections wrapped in TMultiPropertyDescriptor.
    ''' </summary>
    Private Sub Geocorrection_ButtonEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Geocorrection_ButtonEdit.ButtonClick
        If (Grid.SelectedObjects Is Nothing) Then
            Exit Sub
        End If

        Dim list As New List(Of V3D.Objects.TGeoCorrection)
        For Each obj As Object In Grid.SelectedObjects
            If (TypeOf obj Is V3D.Objects.TVideoProjector) Then
                list.Add(DirectCast(obj, V3D.Objects.TVideoProjector).GeoCorrection)
            End If

            If (TypeOf obj Is System.Collections.IEnumerable) Then
                For Each obj2 As Object In DirectCast(obj, System.Collections.IEnumerable)
                    ' For wrapped descriptors, only the first object is checked. The Contains test
                    ' prevents duplicates for these, but not for projectors added directly above.
                    If (TypeOf obj2 Is TMultiPropertyDescriptor) Then
                        Dim pg As TMultiPropertyDescriptor = obj2
                        If (pg.Objects.Count > 0) Then
                            If (TypeOf pg.Objects(0) Is V3D.Objects.TVideoProjector) Then
                                Dim vp As V3D.Objects.TVideoProjector = pg.Objects(0)
                                If (list.Contains(vp.GeoCorrection) = False) Then
                                    list.Add(vp.GeoCorrection)
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Next

        If (list.Count > 0) Then

            Dim dlg As New dlgGeometricCorrection
            dlg.ShowDialog(list)
        End If
    End Sub

    ''' <summary>
    ''' Button index 1 clears the connector by writing Nothing into the focused cell.
    ''' </summary>
    Private Sub ConnectorSelection_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles ConnectorSelection.ButtonPressed
        If (e.Button.Index = 1) Then
            Me.Grid.SetCellValue(Grid.FocusedRow, Grid.FocusedRecord, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' An empty value shows "None". The -1 item is a number, not Nothing, so it shows as "-1".
    ''' </summary>
    Private Sub VideoSourceEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles VideoSourceEdit.CustomDisplayText
        If (e.Value Is Nothing) Then
            e.DisplayText = "None"
        Else
            e.DisplayText = e.Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Same rule for entries in the drop-down list: Nothing shows "None", and anything else shows
    ''' its ToString text.
    ''' </summary>
    Private Sub VideoSourceEdit_CustomItemDisplayText(sender As Object, e As CustomItemDisplayTextEventArgs) Handles VideoSourceEdit.CustomItemDisplayText
        If (e.Value Is Nothing) Then
            e.DisplayText = "None"
        Else
            e.DisplayText = e.Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Position source cells follow the same "None" rule as video sources.
    ''' </summary>
    Private Sub PositionSourceEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles PositionSourceEdit.CustomDisplayText
        If (e.Value Is Nothing) Then
            e.DisplayText = "None"
        Else
            e.DisplayText = e.Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Position source list entries use the same "None" rule.
    ''' </summary>
    Private Sub PositionSourceEdit_CustomItemDisplayText(sender As Object, e As CustomItemDisplayTextEventArgs) Handles PositionSourceEdit.CustomItemDisplayText
        If (e.Value Is Nothing) Then
            e.DisplayText = "None"
        Else
            e.DisplayText = e.Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Camera source cells use the same "None" rule.
    ''' </summary>
    Private Sub CameraSourceEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles CameraSourceEdit.CustomDisplayText
        If (e.Value Is Nothing) Then
            e.DisplayText = "None"
        Else
            e.DisplayText = e.Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Camera source list entries use the same "None" rule.
    ''' </summary>
    Private Sub CameraSourceEdit_CustomItemDisplayText(sender As Object, e As CustomItemDisplayTextEventArgs) Handles CameraSourceEdit.CustomItemDisplayText
        If (e.Value Is Nothing) Then
            e.DisplayText = "None"
        Else
            e.DisplayText = e.Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' The value is an index into CurrentFixtureModes. With two modes, 1 shows the second name,
    ''' while 2 or -1 shows "None". A Nothing value converts to 0, so it shows the first mode when
    ''' one exists.
    ''' </summary>
    Private Sub FixtureModeSelect_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles FixtureModeSelect.CustomDisplayText
        Dim idx As Integer = CType(e.Value, Integer)
        If (idx < 0) Then
            e.DisplayText = "None"
            Exit Sub
        End If

        If (idx >= Me.CurrentFixtureModes.Count) Then
            e.DisplayText = "None"
            Exit Sub
        End If

        e.DisplayText = Me.CurrentFixtureModes(idx)
    End Sub

    ''' <summary>
    ''' The same index rule is applied to the entries of the drop-down list.
    ''' </summary>
    Private Sub FixtureModeSelect_CustomItemDisplayText(sender As Object, e As CustomItemDisplayTextEventArgs) Handles FixtureModeSelect.CustomItemDisplayText
        Dim idx As Integer = CType(e.Value, Integer)
        If (idx < 0) Then
            e.DisplayText = "None"
            Exit Sub
        End If

        If (idx >= Me.CurrentFixtureModes.Count) Then
            e.DisplayText = "None"
            Exit Sub
        End If

        e.DisplayText = Me.CurrentFixtureModes(idx)
    End Sub

    ''' <summary>
    ''' Opens the show content selector for the type of the first selected object and refreshes the
    ''' grid when the dialog returns OK.
    ''' </summary>
    Private Sub ShowContentSelector_ButtonEdit_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles ShowContentSelector_ButtonEdit.ButtonPressed
        If (Me.Grid.SelectedObjects IsNot Nothing) Then
            If (Me.Grid.SelectedObjects.Count = 0) Then
                Exit Sub
            End If
            Dim ObjType As Type = Me.Grid.SelectedObjects(0).GetType
            Dim dlg As New dlgShowContentSelector

            If (dlg.ShowDialog(Core.MainForm, ObjType) = Windows.Forms.DialogResult.OK) Then
                For Each obj As Object In Me.Grid.SelectedObjects
                Next
                Grid.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The cell holds a GUID as text and shows the matching show content object's name. Nothing, an
    ''' empty string, or an ID with no match shows "No Scene". A non-empty string that is not a GUID
    ''' makes Guid.Parse throw.
    ''' </summary>
    Private Sub ShowContentSelector_ButtonEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles ShowContentSelector_ButtonEdit.CustomDisplayText
        Dim Empty As String = "No Scene"
        e.DisplayText = Empty

        If (e.Value IsNot Nothing) Then
            If (TypeOf e.Value Is String) Then
                If (e.Value <> "") Then
                    Dim ObjectID As Guid = System.Guid.Parse(e.Value)
                    Dim obj As Object = Core.Session.Project.FindShowContentObject(ObjectID)

                    If (obj IsNot Nothing) Then
                        e.DisplayText = obj.ToString
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Button index 1 resets the video source to Nothing, which the display handlers show as
    ''' "None".
    ''' </summary>
    Private Sub VideoSourceEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles VideoSourceEdit.ButtonClick
        If (e.Button.Index = 1) Then
            Me.Grid.SetCellValue(Grid.FocusedRow, Grid.FocusedRecord, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Button index 1 resets the position source to Nothing.
    ''' </summary>
    Private Sub PositionSourceEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles PositionSourceEdit.ButtonClick
        If (e.Button.Index = 1) Then
            Me.Grid.SetCellValue(Grid.FocusedRow, Grid.FocusedRecord, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Button index 1 resets the camera source to Nothing.
    ''' </summary>
    Private Sub CameraSourceEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles CameraSourceEdit.ButtonClick
        If (e.Button.Index = 1) Then
            Me.Grid.SetCellValue(Grid.FocusedRow, Grid.FocusedRecord, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Button 0 picks a child of the project's first fixture and does nothing when the project has
    ''' no fixtures. Button 1 clears the value to Nothing.
    ''' </summary>
    Private Sub SceneGraphObjectEdit_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles SceneGraphObjectEdit.ButtonPressed
        If (e.Button.Index = 0) Then
            If (Core.Session.Project.AllFixtures.Count = 0) Then
                Exit Sub
            End If

            Dim Fix As V3D.Objects.TFixture = Core.Session.Project.AllFixtures(0)

            Dim dlg As New dlgFixtureChildSelector
            If (dlg.ShowDialog(Fix) = Windows.Forms.DialogResult.OK) Then
                Me.Grid.SetCellValue(Grid.FocusedRow, Grid.FocusedRecord, dlg.SelectedObject)
                Grid.Refresh()
            End If
        End If

        If (e.Button.Index = 1) Then
            Me.Grid.SetCellValue(Grid.FocusedRow, Grid.FocusedRecord, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Shows "No Object" for Nothing, and the object's ToString text otherwise.
    ''' </summary>
    Private Sub SceneGraphObjectEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles SceneGraphObjectEdit.CustomDisplayText
        Dim Empty As String = "No Object"
        e.DisplayText = Empty

        If (e.Value IsNot Nothing) Then
            e.DisplayText = e.Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Runs after a value is committed. A change to a watched property refreshes the grid so
    ''' dependent rows can show or hide. ForceUpdateSortLists makes the project rebuild its sort
    ''' lists, and PropertyWasChanged is raised for every change.
    ''' </summary>
    Private Sub Grid_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles Grid.CellValueChanged
        Dim pd As System.ComponentModel.PropertyDescriptor = Grid.GetPropertyDescriptor(e.Row)

        ' DependingParameters comes from the last data source change, so only properties recorded
        ' there trigger the refresh.
        If (DependingParameters.Count > 0) Then
            If (DependingParameters.Contains(pd.Name)) Then
                Me.Grid.Refresh()
            End If
        End If

        For Each at In pd.Attributes
            If (TypeOf at Is Globals.ForceUpdateSortLists) Then
                Core.Session.Project.UpdateSortLists()
            End If
        Next

        RaiseEvent PropertyWasChanged(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Opens the profile editor without blocking, and only when the focused cell holds a TProfile.
    ''' </summary>
    Private Sub ProfileEditorEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles ProfileEditorEdit.ButtonClick
        If (Me.Grid.SelectedObjects Is Nothing) Then
            Exit Sub
        End If

        Dim Profile As Object = Me.Grid.GetCellValue(Grid.FocusedRow, Grid.FocusedRecord)

        If (TypeOf Profile Is V3D.TProfile) Then
            Dim dlg As New dlgPropertyProfileEditor
            dlg.Show(Core.MainForm, Profile)
        End If
    End Sub

    ''' <summary>
    ''' Reads the selection manager's selected objects, not the grid's, and collects video
    ''' projectors from each object's recursive children and from the object itself.
    ''' </summary>
    Private Sub UVMappingButton_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles UVMappingButton.ButtonClick
        If (Me.Grid.SelectedObjects IsNot Nothing) Then
            Dim UVMappable As New List(Of V3D.IUVMappable)
            For Each obj As V3D.Objects.TNullObject In Core.Session.Project.SelectionManager.SelectedObjects.Values
                If (TypeOf obj Is V3D.Objects.TNullObject) Then
                    Dim ChildList As New List(Of V3D.Objects.TNullObject)
                    DirectCast(obj, V3D.Objects.TNullObject).GetAllChildsRecursive(ChildList, False)
                    For Each no As V3D.Objects.TNullObject In ChildList
                        If (TypeOf no Is V3D.Objects.TVideoProjector) Then
                            UVMappable.Add(no)
                        End If
                    Next
                End If

                If (TypeOf obj Is V3D.Objects.TVideoProjector) Then
                    UVMappable.Add(obj)
                End If
            Next

            ' The UV mapper opens without blocking, and only when at least one projector was
            ' found.
            If (UVMappable.Count > 0) Then
                Dim FormUVMapper As New dlgUVMapper
                FormUVMapper.AddObjects(UVMappable)
                FormUVMapper.Show(Core.MainForm)
            End If

        End If
    End Sub


    ''' <summary>
    ''' Acts on the first selected object only, and only when it is a TPBRMaterial. Button 0 frees
    ''' its DMX matrix. Any other button creates the matrix if it is missing and opens it in a
    ''' separate property editor. The grid is refreshed in both cases.
    ''' </summary>
    Private Sub DMXMatrixTextureEditor_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles DMXMatrixTextureEditor.ButtonClick
        If (Me.Grid.SelectedObjects IsNot Nothing) Then
            Dim lo As Object = Me.Grid.SelectedObjects(0)

            If (e.Button.Index = 0) Then
                If (TypeOf lo Is V3D.TPBRMaterial) Then
                    V3D.Util.FreeObject(DirectCast(lo, V3D.TPBRMaterial).DMXMatrix)
                End If
            Else
                If (TypeOf lo Is V3D.TPBRMaterial) Then
                    Dim mat As V3D.TPBRMaterial = DirectCast(lo, V3D.TPBRMaterial)
                    If (mat.DMXMatrix Is Nothing) Then
                        mat.DMXMatrix = New V3D.TMatrixMapping(Core.Session.V3DEngine)
                    End If

                    Dim Dlg As New dlgObjectPropertyEditor
                    Dlg.Text = "DMX Matrix Texture"
                    Dlg.SetObject(mat.DMXMatrix)
                    Dlg.Show(Core.MainForm)
                End If
            End If

            Me.Grid.Refresh()
        End If
    End Sub

    Private Sub btnOpenParameterOrderEditor_ButtonClick(sender As Object, e As ButtonPressedEventArgs)
        If (Me.Grid.SelectedObjects IsNot Nothing) Then
            Dim lo As Object = Me.Grid.SelectedObjects(0)

        End If
    End Sub

    ''' <summary>
    ''' A list choice is posted as soon as it changes, without waiting for the cell to lose focus.
    ''' </summary>
    Private Sub ListItemSelect_EditValueChanged(sender As Object, e As EventArgs) Handles ListItemSelect.EditValueChanged
        Me.Grid.PostEditor()
    End Sub

    ''' <summary>
    ''' Calls the method named in the button's tuple tag through CallByName, which binds at run
    ''' time. With the flag set and a live session, the method runs on each selected object;
    ''' otherwise it runs only on the first object, even when there is no session.
    ''' </summary>
    Private Sub GenericButtonEditor_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles GenericButtonEditor.ButtonPressed

        If (Core.Session IsNot Nothing) Then
            If (Me.Grid.SelectedObjects.Count = 0) Then
                Exit Sub
            End If
        End If

        Dim t = DirectCast(e.Button.Tag, Tuple(Of String, Boolean))
        If (t.Item2 = True AndAlso Core.Session IsNot Nothing) Then
            For Each lo As Object In Me.Grid.SelectedObjects
                CallByName(lo, t.Item1, CallType.Method)
            Next
            Exit Sub
        End If

        CallByName(Me.Grid.SelectedObjects(0), t.Item1, CallType.Method)

    End Sub

End Class

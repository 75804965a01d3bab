' Stands in for DevExpress.XtraVerticalGrid (PropertyGridControl, its rows and events). Working
' replacement on Windows Forms: a WinForms PropertyGrid shows one row per property of the selected
' objects, grouped in category rows. Each row's editor comes from CustomRecordCellEdit: a
' RepositoryItemAnyControl's control, a combo box's items or a button editor's buttons drop down
' below the cell; other rows use the property's own editor. Edits raise CellValueChanging and
' CellValueChanged.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.CustomEditor
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraVerticalGrid.Rows

Namespace DevExpress.XtraVerticalGrid.Rows

    ''' <summary>A row of the grid: a category row holding property rows, or a property row.</summary>
    Public Class BaseRow
        Friend Caption As String
        Friend Descriptor As PropertyDescriptor
        Friend Item As RepositoryItem

        Public Property Name As String = ""
        Public Property Visible As Boolean = True
        Public ReadOnly Property ChildRows As New List(Of BaseRow)
    End Class

    ''' <summary>The editor used for every row of a property type unless CustomRecordCellEdit sets another.</summary>
    Public Class DefaultEditor
        Friend ReadOnly EditingType As Type
        Friend ReadOnly Editor As RepositoryItem

        Public Sub New(editingType As Type, editor As RepositoryItem)
            Me.EditingType = editingType
            Me.Editor = editor
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraVerticalGrid.Events

    Public Class CellValueChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As BaseRow
        Public ReadOnly Property Value As Object

        Public Sub New(row As BaseRow, value As Object)
            Me.Row = row
            Me.Value = value
        End Sub
    End Class

    Public Class CustomPropertyDescriptorsEventArgs
        Inherits EventArgs

        Public ReadOnly Property Source As Object
        Public Property Properties As PropertyDescriptorCollection

        Public Sub New(source As Object, properties As PropertyDescriptorCollection)
            Me.Source = source
            Me.Properties = properties
        End Sub
    End Class

    Public Class GetCustomRowCellEditEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As BaseRow
        Public Property RepositoryItem As RepositoryItem

        Public Sub New(row As BaseRow, item As RepositoryItem)
            Me.Row = row
            Me.RepositoryItem = item
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraVerticalGrid

    Public Class PGAppearanceCollection
        Public ReadOnly Property BandBorder As New AppearanceObject
        Public ReadOnly Property Category As New AppearanceObject
        Public ReadOnly Property CategoryExpandButton As New AppearanceObject
        Public ReadOnly Property DisabledRecordValue As New AppearanceObject
        Public ReadOnly Property DisabledRow As New AppearanceObject
        Public ReadOnly Property Empty As New AppearanceObject
        Public ReadOnly Property ExpandButton As New AppearanceObject
        Public ReadOnly Property FixedLine As New AppearanceObject
        Public ReadOnly Property FocusedCell As New AppearanceObject
        Public ReadOnly Property FocusedRecord As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property HideSelectionRow As New AppearanceObject
        Public ReadOnly Property HorzLine As New AppearanceObject
        Public ReadOnly Property ModifiedRecordValue As New AppearanceObject
        Public ReadOnly Property ModifiedRow As New AppearanceObject
        Public ReadOnly Property PressedRow As New AppearanceObject
        Public ReadOnly Property ReadOnlyRecordValue As New AppearanceObject
        Public ReadOnly Property ReadOnlyRow As New AppearanceObject
        Public ReadOnly Property RecordValue As New AppearanceObject
        Public ReadOnly Property RowHeaderPanel As New AppearanceObject
        Public ReadOnly Property SelectedCategory As New AppearanceObject
        Public ReadOnly Property SelectedCell As New AppearanceObject
        Public ReadOnly Property SelectedRecord As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
        Public ReadOnly Property VertLine As New AppearanceObject
    End Class

    Public Class PGOptionsBehavior
        Public Property AllowAnimatedScrolling As Boolean = True
        Public Property ResizeRowHeaders As Boolean = True
        Public Property ResizeRowValues As Boolean = True
    End Class

    Public Class PGOptionsView
        Public Property MinRowAutoHeight As Integer
        Public Property ShowFocusedFrame As Boolean = True
        Public Property ShowRootCategories As Boolean = True
    End Class

    ''' <summary>Shows and edits the properties of SelectedObjects, one row per property.</summary>
    Public Class PropertyGridControl
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly _grid As New PropertyGrid With {.Dock = DockStyle.Fill, .ToolbarVisible = False, .HelpVisible = False, .PropertySort = PropertySort.Categorized}
        Private _objects As Object() = New Object() {}
        Private ReadOnly _rows As New List(Of BaseRow)
        Private _pendingRow As BaseRow
        Private _pendingValue As Object
        Private _hasPending As Boolean
        Private _expandOnShow As Boolean
        Private _editingRow As BaseRow

        Public Sub New()
            Controls.Add(_grid)
        End Sub

        ''' <summary>
        ''' The Appearance, OptionsBehavior and OptionsView settings and BandsInterval are stored
        ''' here but never read, so they do not change how the inner PropertyGrid looks or behaves.
        ''' In DevExpress they style and lay out the grid.
        ''' </summary>
        Public ReadOnly Property Appearance As New PGAppearanceCollection
        Public ReadOnly Property OptionsBehavior As New PGOptionsBehavior
        Public ReadOnly Property OptionsView As New PGOptionsView
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property DefaultEditors As New List(Of DefaultEditor)
        ''' <summary>
        ''' AutoGenerateRows is never read: SelectedObjects always rebuilds one row per browsable
        ''' property. In DevExpress, setting it to False stops rows from being created
        ''' automatically.
        ''' </summary>
        Public Property AutoGenerateRows As Boolean = True
        Public Property BandsInterval As Integer

        ''' <summary>The editor open in a cell while its value is being changed.</summary>
        Public ReadOnly Property ActiveEditor As BaseEdit

        Public Event CellValueChanged(sender As Object, e As CellValueChangedEventArgs)
        Public Event CellValueChanging(sender As Object, e As CellValueChangedEventArgs)
        Public Event CustomPropertyDescriptors(sender As Object, e As CustomPropertyDescriptorsEventArgs)
        Public Event CustomRecordCellEdit(sender As Object, e As GetCustomRowCellEditEventArgs)
        Public Event DataSourceChanged(sender As Object, e As EventArgs)

        Public Property SelectedObject As Object
            Get
                Return If(_objects.Length > 0, _objects(0), Nothing)
            End Get
            Set(value As Object)
                SelectedObjects = If(value Is Nothing, Nothing, New Object() {value})
            End Set
        End Property

        ''' <summary>The objects shown; several objects show the properties they all have.</summary>
        Public Property SelectedObjects As Object()
            Get
                Return _objects
            End Get
            Set(value As Object())
                _objects = If(value, New Object() {}).Where(Function(o) o IsNot Nothing).ToArray()
                _hasPending = False
                BuildRows()
                RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
                ShowRows()
            End Set
        End Property

        ''' <summary>The category rows, each holding its property rows.</summary>
        Public ReadOnly Property Rows As List(Of BaseRow)
            Get
                Return _rows
            End Get
        End Property

        ''' <summary>The row whose editor is open, else the row selected in the grid.</summary>
        Public ReadOnly Property FocusedRow As BaseRow
            Get
                If _editingRow IsNot Nothing Then Return _editingRow
                Dim item = _grid.SelectedGridItem
                Dim rd = If(item Is Nothing, Nothing, TryCast(item.PropertyDescriptor, RowDescriptor))
                Return If(rd Is Nothing, Nothing, rd.Row)
            End Get
        End Property

        ''' <summary>The record index; the grid shows one record (the selected objects).</summary>
        Public ReadOnly Property FocusedRecord As Integer
            Get
                Return 0
            End Get
        End Property

        Public Function GetPropertyDescriptor(row As BaseRow) As PropertyDescriptor
            Return If(row Is Nothing, Nothing, row.Descriptor)
        End Function

        ''' <summary>
        ''' The record argument is ignored, and the value is read from the first selected object.
        ''' DevExpress reads the cell of the given record.
        ''' </summary>
        Public Function GetCellValue(row As BaseRow, record As Integer) As Object
            Return GetRowValue(row)
        End Function

        ''' <summary>Writes value into the row's property and raises CellValueChanged.</summary>
        Public Sub SetCellValue(row As BaseRow, record As Integer, value As Object)
            If row IsNot Nothing AndAlso row.Descriptor IsNot Nothing Then ApplyValue(row, value, False)
        End Sub

        ''' <summary>Expands every row now and again when the rows are next shown.</summary>
        Public Sub ExpandAllRows()
            _grid.ExpandAllGridItems()
            _expandOnShow = True
        End Sub

        ''' <summary>
        ''' Only moves keyboard focus to the inner grid. In DevExpress, ShowEditor opens the
        ''' in-place editor of the focused cell.
        ''' </summary>
        Public Sub ShowEditor()
            _grid.Focus()
        End Sub

        Public Sub UpdateRows()
            _grid.Refresh()
        End Sub

        ''' <summary>Writes the value being edited in a drop-down editor into its row now.</summary>
        Public Sub PostEditor()
            If Not _hasPending Then Exit Sub
            _hasPending = False
            Try
                ApplyValue(_pendingRow, _pendingValue, False)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Invalid value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        ''' <summary>Asks every row for its editor again and shows the rows that are now visible.</summary>
        Public Overrides Sub Refresh()
            Dim before = VisibleSignature()
            RaiseCellEdits()
            If VisibleSignature() <> before Then
                If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf ShowGrid)) Else ShowGrid()
            Else
                _grid.Refresh()
            End If
            MyBase.Refresh()
        End Sub

        Private Function PropertiesOf(obj As Object) As PropertyDescriptorCollection
            Dim props As New PropertyDescriptorCollection(TypeDescriptor.GetProperties(obj).Cast(Of PropertyDescriptor)().Where(Function(p) p.IsBrowsable).ToArray())
            Dim e As New CustomPropertyDescriptorsEventArgs(obj, props)
            RaiseEvent CustomPropertyDescriptors(Me, e)
            Return If(e.Properties, props)
        End Function

        Private Sub BuildRows()
            _rows.Clear()
            If _objects.Length = 0 Then Exit Sub
            Dim props = PropertiesOf(_objects(0)).Cast(Of PropertyDescriptor)().ToList()
            If _objects.Length > 1 Then
                Dim others = _objects.Skip(1).Select(Function(o) PropertiesOf(o)).ToList()
                Dim merged As New List(Of PropertyDescriptor)
                For Each pd In props
                    Dim parts As New List(Of PropertyDescriptor) From {pd}
                    For Each coll In others
                        Dim match = coll.Find(pd.Name, False)
                        If match Is Nothing OrElse match.PropertyType IsNot pd.PropertyType Then Exit For
                        parts.Add(match)
                    Next
                    If parts.Count = _objects.Length Then merged.Add(New MergedDescriptor(parts, _objects))
                Next
                props = merged
            End If
            For Each pd In props
                Dim category = If(String.IsNullOrEmpty(pd.Category), "Misc", pd.Category)
                Dim categoryRow = _rows.FirstOrDefault(Function(r) r.Caption = category)
                If categoryRow Is Nothing Then
                    categoryRow = New BaseRow With {.Caption = category, .Name = "category" & category}
                    _rows.Add(categoryRow)
                End If
                categoryRow.ChildRows.Add(New BaseRow With {.Caption = pd.DisplayName, .Name = "row" & pd.Name, .Descriptor = pd})
            Next
        End Sub

        Private Sub RaiseCellEdits()
            For Each row In _rows.SelectMany(Function(r) r.ChildRows).ToList()
                Dim byType = DefaultEditors.FirstOrDefault(Function(d) d.EditingType Is row.Descriptor.PropertyType)
                Dim e As New GetCustomRowCellEditEventArgs(row, If(byType Is Nothing, Nothing, byType.Editor))
                RaiseEvent CustomRecordCellEdit(Me, e)
                row.Item = e.RepositoryItem
            Next
        End Sub

        Private Function VisibleSignature() As String
            Return String.Join("|", _rows.SelectMany(Function(r) r.ChildRows.Select(Function(c) c.Name & (r.Visible AndAlso c.Visible).ToString())))
        End Function

        Private Sub ShowRows()
            RaiseCellEdits()
            ShowGrid()
        End Sub

        Private Sub ShowGrid()
            _grid.SelectedObject = If(_objects.Length = 0, Nothing, New GridSource(Me))
            If _expandOnShow Then _grid.ExpandAllGridItems()
            _expandOnShow = False
        End Sub

        Friend Function VisibleDescriptors() As PropertyDescriptorCollection
            Dim list As New List(Of PropertyDescriptor)
            For Each category In _rows.Where(Function(r) r.Visible)
                For Each row In category.ChildRows.Where(Function(r) r.Visible)
                    list.Add(New RowDescriptor(Me, row, category.Caption))
                Next
            Next
            Return New PropertyDescriptorCollection(list.ToArray())
        End Function

        Friend Function GetRowValue(row As BaseRow) As Object
            If row Is Nothing OrElse row.Descriptor Is Nothing OrElse _objects.Length = 0 Then Return Nothing
            Try
                Return row.Descriptor.GetValue(_objects(0))
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>Converts value to the property's type, writes it and raises the events. An edit from the
        ''' grid (raiseChanging) that leaves the value as it is raises nothing.</summary>
        Friend Sub ApplyValue(row As BaseRow, value As Object, raiseChanging As Boolean)
            Dim pd = row.Descriptor
            If pd.IsReadOnly OrElse _objects.Length = 0 Then Exit Sub
            If value IsNot Nothing AndAlso Not pd.PropertyType.IsInstanceOfType(value) Then
                If pd.Converter IsNot Nothing AndAlso pd.Converter.CanConvertFrom(value.GetType()) Then
                    value = pd.Converter.ConvertFrom(value)
                ElseIf TypeOf value Is IConvertible AndAlso GetType(IConvertible).IsAssignableFrom(pd.PropertyType) AndAlso Not pd.PropertyType.IsEnum Then
                    value = Convert.ChangeType(value, pd.PropertyType)
                End If
            End If
            If raiseChanging Then
                If Object.Equals(GetRowValue(row), value) Then Exit Sub
                Dim textEdit = _ActiveEditor Is Nothing
                If textEdit Then _ActiveEditor = New BaseEdit("TextEdit", row.Item)
                RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(row, value))
                If textEdit Then _ActiveEditor = Nothing
            End If
            pd.SetValue(_objects(0), value)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(row, value))
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf _grid.Refresh)) Else _grid.Refresh()
        End Sub

        ''' <summary>An editor control reported a new value: it is kept for PostEditor and CellValueChanging is raised.</summary>
        Private Sub ValueChanging(row As BaseRow, item As RepositoryItem, value As Object)
            _pendingRow = row
            _pendingValue = value
            _hasPending = True
            _ActiveEditor = New BaseEdit(If(TypeOf item Is RepositoryItemAnyControl, "AnyControlEdit", "ComboBoxEdit"), item)
            RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(row, value))
            item.RaiseEditValueChanged()
        End Sub

        ''' <summary>Whether the row is edited through its repository item rather than the property's own editor.</summary>
        Friend Shared Function UsesItemEditor(row As BaseRow) As Boolean
            Return TypeOf row.Item Is RepositoryItemAnyControl OrElse (TypeOf row.Item Is RepositoryItemButtonEdit AndAlso Not TypeOf row.Item Is RepositoryItemColorEdit)
        End Function

        ''' <summary>Opens the row's repository item below the cell. Changes are written here, and the row's current value is returned.</summary>
        Friend Function EditRow(row As BaseRow, svc As IWindowsFormsEditorService, value As Object) As Object
            _editingRow = row
            Try
                If TypeOf row.Item Is RepositoryItemAnyControl Then
                    EditWithControl(row, CType(row.Item, RepositoryItemAnyControl), svc, value)
                ElseIf TypeOf row.Item Is RepositoryItemComboBox Then
                    EditWithList(row, CType(row.Item, RepositoryItemComboBox), svc, value)
                Else
                    Dim item = CType(row.Item, RepositoryItemButtonEdit)
                    Dim pressed = If(item.Buttons.Count > 1, ChooseButton(item, svc, Nothing), item.Buttons.FirstOrDefault())
                    If pressed IsNot Nothing Then item.PressButton(pressed)
                End If
                PostEditor()
            Finally
                _ActiveEditor = Nothing
                _editingRow = Nothing
            End Try
            Return GetRowValue(row)
        End Function

        Private Sub EditWithControl(row As BaseRow, item As RepositoryItemAnyControl, svc As IWindowsFormsEditorService, value As Object)
            Dim edit = item.Control
            Dim ctl = TryCast(edit, Control)
            If ctl Is Nothing Then Exit Sub
            edit.EditValue = value
            Using g = CreateGraphics()
                Dim size = edit.CalcSize(g)
                ctl.Size = New Size(Math.Max(size.Width, _grid.Width \ 2), Math.Max(size.Height, 20))
            End Using
            Dim changed As EventHandler = Sub(s, e) ValueChanging(row, item, edit.EditValue)
            AddHandler edit.EditValueChanged, changed
            edit.SetupAsEditControl()
            svc.DropDownControl(ctl)
            RemoveHandler edit.EditValueChanged, changed
        End Sub

        Private Sub EditWithList(row As BaseRow, item As RepositoryItemComboBox, svc As IWindowsFormsEditorService, value As Object)
            Dim list As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False, .BorderStyle = BorderStyle.None}
            Dim values = item.Items.ToList()
            For Each v In values
                list.Items.Add(item.GetItemText(v))
            Next
            list.SelectedIndex = values.FindIndex(Function(v) Object.Equals(v, value))
            Dim chosen As Integer = -1
            AddHandler list.Click, Sub()
                                       chosen = list.SelectedIndex
                                       svc.CloseDropDown()
                                   End Sub
            Dim pressed = ChooseButton(item, svc, list)
            If pressed IsNot Nothing Then
                item.PressButton(pressed)
            ElseIf chosen >= 0 Then
                ValueChanging(row, item, values(chosen))
            End If
        End Sub

        ''' <summary>Drops down a panel with one button per editor button (combo buttons left out) above content; returns the button clicked.</summary>
        Private Function ChooseButton(item As RepositoryItemButtonEdit, svc As IWindowsFormsEditorService, content As Control) As EditorButton
            Dim panel As New Panel With {.Width = Math.Max(120, _grid.Width \ 2), .BackColor = SystemColors.Window}
            Dim strip As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
            Dim pressed As EditorButton = Nothing
            For Each b In item.Buttons.Where(Function(x) x.Kind <> ButtonPredefines.Combo)
                Dim button = b
                Dim c As New Button With {.Text = b.Text, .AutoSize = True}
                AddHandler c.Click, Sub()
                                        pressed = button
                                        svc.CloseDropDown()
                                    End Sub
                strip.Controls.Add(c)
            Next
            If content IsNot Nothing Then panel.Controls.Add(content)
            If strip.Controls.Count > 0 Then panel.Controls.Add(strip)
            Dim listHeight = If(content Is Nothing, 0, Math.Min(200, Math.Max(20, CType(content, ListBox).Items.Count * CType(content, ListBox).ItemHeight + 4)))
            panel.Height = listHeight + If(strip.Controls.Count > 0, strip.PreferredSize.Height, 0)
            svc.DropDownControl(panel)
            Return pressed
        End Function

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub. In DevExpress they bracket designer
        ''' initialization, so updates are held back until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>What the inner PropertyGrid is shown: one property per visible row.</summary>
    Friend Class GridSource
        Inherits CustomTypeDescriptor

        Private ReadOnly _owner As PropertyGridControl

        Public Sub New(owner As PropertyGridControl)
            _owner = owner
        End Sub

        Public Overrides Function GetProperties() As PropertyDescriptorCollection
            Return _owner.VisibleDescriptors()
        End Function

        Public Overrides Function GetProperties(attributes As Attribute()) As PropertyDescriptorCollection
            Return _owner.VisibleDescriptors()
        End Function

        Public Overrides Function GetPropertyOwner(pd As PropertyDescriptor) As Object
            Return Me
        End Function
    End Class

    ''' <summary>A row as the inner PropertyGrid sees it: values and edits go through the PropertyGridControl.</summary>
    Friend Class RowDescriptor
        Inherits PropertyDescriptor

        Private ReadOnly _owner As PropertyGridControl
        Private ReadOnly _category As String
        Friend ReadOnly Row As BaseRow

        Public Sub New(owner As PropertyGridControl, row As BaseRow, category As String)
            MyBase.New(row.Descriptor.Name, row.Descriptor.Attributes.Cast(Of Attribute)().ToArray())
            _owner = owner
            Me.Row = row
            _category = category
        End Sub

        Public Overrides ReadOnly Property DisplayName As String
            Get
                Return Row.Caption
            End Get
        End Property

        Public Overrides ReadOnly Property Category As String
            Get
                Return _category
            End Get
        End Property

        Public Overrides ReadOnly Property Description As String
            Get
                Return Row.Descriptor.Description
            End Get
        End Property

        Public Overrides ReadOnly Property ComponentType As Type
            Get
                Return GetType(GridSource)
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType As Type
            Get
                Return Row.Descriptor.PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return Row.Descriptor.IsReadOnly AndAlso Not PropertyGridControl.UsesItemEditor(Row)
            End Get
        End Property

        Public Overrides ReadOnly Property Converter As TypeConverter
            Get
                Dim own = Row.Descriptor.Converter
                If Row.Item Is Nothing Then Return own
                If Row.Item.HasCustomDisplayText OrElse TypeOf Row.Item Is RepositoryItemCheckEdit OrElse TypeOf Row.Item Is RepositoryItemButtonEdit Then Return New DisplayConverter(Row, own)
                Return own
            End Get
        End Property

        Public Overrides Function GetEditor(editorBaseType As Type) As Object
            If editorBaseType Is GetType(UITypeEditor) AndAlso PropertyGridControl.UsesItemEditor(Row) Then Return New RowEditor(_owner, Row)
            Return Row.Descriptor.GetEditor(editorBaseType)
        End Function

        Public Overrides Function GetValue(component As Object) As Object
            Return _owner.GetRowValue(Row)
        End Function

        Public Overrides Sub SetValue(component As Object, value As Object)
            _owner.ApplyValue(Row, value, True)
        End Sub

        Public Overrides Function CanResetValue(component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(component As Object) As Boolean
            Return False
        End Function
    End Class

    ''' <summary>Shows the repository item's display text; text entry is off where the item hides its text editor.</summary>
    Friend Class DisplayConverter
        Inherits TypeConverter

        Private ReadOnly _row As BaseRow
        Private ReadOnly _own As TypeConverter

        Public Sub New(row As BaseRow, own As TypeConverter)
            _row = row
            _own = own
        End Sub

        Private ReadOnly Property TextEditable As Boolean
            Get
                Dim b = TryCast(_row.Item, RepositoryItemButtonEdit)
                Return b Is Nothing OrElse (b.TextEditStyle = TextEditStyles.Standard AndAlso Not b.ReadOnly)
            End Get
        End Property

        Public Overrides Function CanConvertTo(context As ITypeDescriptorContext, destinationType As Type) As Boolean
            Return destinationType Is GetType(String) OrElse _own.CanConvertTo(context, destinationType)
        End Function

        Public Overrides Function ConvertTo(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object
            If destinationType IsNot GetType(String) Then Return _own.ConvertTo(context, culture, value, destinationType)
            Dim text As String
            Try
                text = _own.ConvertToString(context, culture, value)
            Catch ex As Exception
                text = If(value Is Nothing, "", value.ToString())
            End Try
            Return _row.Item.GetDisplayText(value, If(text, ""))
        End Function

        Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
            Return TextEditable AndAlso _own.CanConvertFrom(context, sourceType)
        End Function

        Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
            Dim check = TryCast(_row.Item, RepositoryItemCheckEdit)
            If check IsNot Nothing AndAlso TypeOf value Is String Then
                If Object.Equals(value, If(check.DisplayValueChecked, "").ToString()) Then Return True
                If Object.Equals(value, If(check.DisplayValueUnchecked, "").ToString()) Then Return False
            End If
            Return _own.ConvertFrom(context, culture, value)
        End Function

        Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
            Return _own.GetStandardValuesSupported(context)
        End Function

        Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
            Return _own.GetStandardValuesExclusive(context)
        End Function

        Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection
            Return _own.GetStandardValues(context)
        End Function

        Public Overrides Function GetPropertiesSupported(context As ITypeDescriptorContext) As Boolean
            Return _own.GetPropertiesSupported(context)
        End Function

        Public Overrides Function GetProperties(context As ITypeDescriptorContext, value As Object, attributes As Attribute()) As PropertyDescriptorCollection
            Return _own.GetProperties(context, value, attributes)
        End Function
    End Class

    ''' <summary>Opens a row's repository item: a drop-down for controls, lists and several buttons, a button otherwise.</summary>
    Friend Class RowEditor
        Inherits UITypeEditor

        Private ReadOnly _owner As PropertyGridControl
        Private ReadOnly _row As BaseRow

        Public Sub New(owner As PropertyGridControl, row As BaseRow)
            _owner = owner
            _row = row
        End Sub

        Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
            Dim buttons = TryCast(_row.Item, RepositoryItemButtonEdit)
            If buttons IsNot Nothing AndAlso Not TypeOf buttons Is RepositoryItemComboBox AndAlso buttons.Buttons.Count <= 1 Then Return UITypeEditorEditStyle.Modal
            Return UITypeEditorEditStyle.DropDown
        End Function

        Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
            Dim svc = TryCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
            If svc Is Nothing Then Return value
            Return _owner.EditRow(_row, svc, value)
        End Function
    End Class

    ''' <summary>A property shared by several selected objects: read from the first, written to all.</summary>
    Friend Class MergedDescriptor
        Inherits PropertyDescriptor

        Private ReadOnly _parts As List(Of PropertyDescriptor)
        Private ReadOnly _objects As Object()

        Public Sub New(parts As List(Of PropertyDescriptor), objects As Object())
            MyBase.New(parts(0))
            _parts = parts
            _objects = objects
        End Sub

        Public Overrides ReadOnly Property ComponentType As Type
            Get
                Return _parts(0).ComponentType
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return _parts.Any(Function(p) p.IsReadOnly)
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType As Type
            Get
                Return _parts(0).PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property Converter As TypeConverter
            Get
                Return _parts(0).Converter
            End Get
        End Property

        Public Overrides Function GetEditor(editorBaseType As Type) As Object
            Return _parts(0).GetEditor(editorBaseType)
        End Function

        Public Overrides Function GetValue(component As Object) As Object
            Return _parts(0).GetValue(_objects(0))
        End Function

        Public Overrides Sub SetValue(component As Object, value As Object)
            For i As Integer = 0 To _parts.Count - 1
                _parts(i).SetValue(_objects(i), value)
            Next
        End Sub

        Public Overrides Function CanResetValue(component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(component As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(component As Object) As Boolean
            Return False
        End Function
    End Class

End Namespace

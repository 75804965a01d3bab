' Stands in for DevExpress.XtraGrid and DevExpress.XtraPrinting's CSV options. Working replacement
' on Windows Forms: GridControl is a DataGridView bound to the data source through a BindingSource;
' GridView holds the columns, options and events, and exports CSV and text.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Xml.Linq
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraGrid

    Public Enum ColumnFilterMode
        Value
        DisplayText
    End Enum

    Public Class GridControlNavigator
        Public Property Margin As Padding
    End Class

    ''' <summary>Shows the rows of DataSource (a list or a table) with the columns of its MainView.</summary>
    Public Class GridControl
        Inherits DataGridView

        Private ReadOnly _binding As New BindingSource
        Private _view As GridView
        Private _source As Object
        Private _focusedRow As Integer = -1
        Friend Updating As Boolean

        Public Sub New()
            AutoGenerateColumns = False
            ' No new-item row: DevExpress shows one only when the view's NewItemRowPosition asks for it,
            ' and no caller does (AllowAddRows alone lets the callers' own buttons add rows).
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            MultiSelect = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MyBase.DataSource = _binding
        End Sub

        Public ReadOnly Property EmbeddedNavigator As New GridControlNavigator
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property ViewCollection As New List(Of BaseView)

        Public Property MainView As GridView
            Get
                Return _view
            End Get
            Set(value As GridView)
                _view = value
                If value IsNot Nothing Then value.Grid = Me
                SyncColumns()
            End Set
        End Property

        Public ReadOnly Property FocusedView As BaseView
            Get
                Return _view
            End Get
        End Property

        Public Shadows Property DataSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                _source = value
                Updating = True
                _binding.DataSource = value
                Updating = False
                SyncColumns()
            End Set
        End Property

        ''' <summary>Creates the columns now (one per field when the view has none).</summary>
        Public Sub ForceInitialize()
            SyncColumns()
        End Sub

        ''' <summary>Reads the data source again after it was changed in place.</summary>
        Public Sub RefreshDataSource()
            ' An open editor is closed, not committed again: the rows' reset would write its text
            ' back over the value the data source now holds (one corrected in CellValueChanged).
            If IsCurrentCellInEditMode Then CancelEdit()
            Updating = True
            _binding.ResetBindings(False)
            Updating = False
            Invalidate()
        End Sub

        Friend ReadOnly Property Binding As BindingSource
            Get
                Return _binding
            End Get
        End Property

        ''' <summary>Rebuilds the grid's columns from the view's columns and applies the view's options.</summary>
        Friend Sub SyncColumns()
            If _view Is Nothing OrElse _view.Restoring Then Exit Sub
            Dim props = ListBindingHelper.GetListItemProperties(_binding)
            If _view.Columns.Count = 0 AndAlso _source IsNot Nothing Then _view.PopulateColumns(props)
            Updating = True
            AllowUserToDeleteRows = _view.OptionsBehavior.AllowDeleteRows = DefaultBoolean.True
            MultiSelect = _view.OptionsSelection.MultiSelect
            SelectionMode = If(_view.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
            AutoSizeColumnsMode = If(_view.OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            Columns.Clear()
            Dim ordered = _view.Columns.OrderBy(Function(c) If(c.VisibleIndex < 0, Integer.MaxValue, c.VisibleIndex)).ToList()
            For Each col In ordered
                Dim pd As PropertyDescriptor = props.Find(col.FieldName, False)
                Dim dc As DataGridViewColumn
                If pd IsNot Nothing AndAlso pd.PropertyType Is GetType(Boolean) Then dc = New DataGridViewCheckBoxColumn Else dc = New DataGridViewTextBoxColumn
                dc.Name = col.Name
                dc.DataPropertyName = col.FieldName
                dc.HeaderText = col.Caption
                dc.Visible = col.Visible
                ' Clicking a header never sorts in this stub, so OptionsCustomization.AllowSort
                ' and OptionsColumn.AllowSort have no effect; a DevExpress grid sorts by a column
                ' when its header is clicked unless sorting is turned off.
                dc.SortMode = DataGridViewColumnSortMode.NotSortable
                dc.ReadOnly = col.OptionsColumn.ReadOnly OrElse Not col.OptionsColumn.AllowEdit OrElse (pd IsNot Nothing AndAlso pd.IsReadOnly)
                dc.MinimumWidth = 20
                If _view.OptionsView.ColumnAutoWidth AndAlso Not col.OptionsColumn.FixedWidth Then
                    dc.FillWeight = Math.Max(1, col.Width)
                Else
                    dc.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    dc.Width = Math.Max(20, col.Width)
                End If
                If col.DisplayFormat.FormatType <> FormatType.None Then dc.DefaultCellStyle.Format = col.DisplayFormat.FormatString
                Select Case col.AppearanceCell.TextOptions.HAlignment
                    Case HorzAlignment.Center : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case HorzAlignment.Far : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select
                Columns.Add(dc)
                col.DataColumn = dc
            Next
            Updating = False
        End Sub

        Friend Function ViewColumnOf(columnIndex As Integer) As GridColumn
            If columnIndex < 0 OrElse _view Is Nothing Then Return Nothing
            Dim dc = Columns(columnIndex)
            Return _view.Columns.FirstOrDefault(Function(c) c.DataColumn Is dc)
        End Function

        Protected Overrides Sub OnCellMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseClick(e)
            If _view Is Nothing Then Exit Sub
            If e.RowIndex >= 0 AndAlso e.RowIndex < _view.DataRowCount Then
                _view.RaiseRowClick(New RowClickEventArgs(New MouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta), e.RowIndex))
            ElseIf e.RowIndex = -1 AndAlso e.ColumnIndex >= 0 AndAlso e.Button = MouseButtons.Right Then
                _view.ShowColumnMenu(ViewColumnOf(e.ColumnIndex), Control.MousePosition)
            End If
        End Sub

        Protected Overrides Sub OnSelectionChanged(e As EventArgs)
            MyBase.OnSelectionChanged(e)
            If Not Updating AndAlso _view IsNot Nothing Then _view.RaiseSelectionChanged()
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            Dim row As Integer = If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex)
            If row <> _focusedRow Then
                Dim previous = _focusedRow
                _focusedRow = row
                If _view IsNot Nothing Then _view.RaiseFocusedRowChanged(previous, row)
            End If
        End Sub

        Protected Overrides Sub OnCurrentCellDirtyStateChanged(e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If Not IsCurrentCellDirty OrElse _view Is Nothing Then Exit Sub
            Dim cell = CurrentCell
            _view.RaiseCellValueChanging(ViewColumnOf(cell.ColumnIndex), cell.RowIndex, cell.EditedFormattedValue)
            If TypeOf cell Is DataGridViewCheckBoxCell Then CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Protected Overrides Sub OnCellValueChanged(e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If Updating OrElse _view Is Nothing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            _view.RaiseCellValueChanged(ViewColumnOf(e.ColumnIndex), e.RowIndex, Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
        End Sub

        ''' <summary>Bad input is refused without the default error dialog.</summary>
        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            MyBase.OnDataError(False, e)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowShowHide As Boolean = True
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property FixedWidth As Boolean
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowAutoFilter As Boolean = True
        Public Property AllowFilter As Boolean = True
    End Class

    ''' <summary>A column of a GridView: the field it shows and how.</summary>
    Public Class GridColumn
        Inherits Component

        Private _caption As String
        Private _fieldName As String = ""
        Private _visibleIndex As Integer = -1
        Private _width As Integer = 75
        Friend View As GridView
        Friend DataColumn As DataGridViewColumn

        Public Property Name As String = ""
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter

        Public Property Caption As String
            Get
                Return If(String.IsNullOrEmpty(_caption), _fieldName, _caption)
            End Get
            Set(value As String)
                _caption = value
                Changed()
            End Set
        End Property

        Public Property FieldName As String
            Get
                Return _fieldName
            End Get
            Set(value As String)
                _fieldName = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visibleIndex >= 0
            End Get
            Set(value As Boolean)
                If value = Visible Then Exit Property
                If Not value Then
                    _visibleIndex = -1
                ElseIf View IsNot Nothing Then
                    _visibleIndex = View.Columns.Select(Function(c) c._visibleIndex).DefaultIfEmpty(-1).Max() + 1
                Else
                    _visibleIndex = 0
                End If
                Changed()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                _visibleIndex = Math.Max(-1, value)
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Changed()
            End Set
        End Property

        Private Sub Changed()
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)

        Private ReadOnly _view As GridView

        Friend Sub New(view As GridView)
            _view = view
        End Sub

        ''' <summary>The column showing fieldName, or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return Me.FirstOrDefault(Function(c) c.FieldName = fieldName)
            End Get
        End Property

        Public Sub AddRange(columns As GridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            item.View = _view
            MyBase.InsertItem(index, item)
            _view.LayoutChanged()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Menu

    Public Class GridViewMenu
        Public ReadOnly Property Items As New List(Of DXMenuItem)
    End Class

    ''' <summary>The context menu of a column header.</summary>
    Public Class GridViewColumnMenu
        Inherits GridViewMenu

        Public ReadOnly Property Column As GridColumn

        Friend Sub New(column As GridColumn)
            Me.Column = column
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ScrollVisibility
        Auto
        Always
        Never
    End Enum

    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = ""

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CellValueChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Value As Object

        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer

        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum GridMultiSelectMode
        RowSelect
        CellSelect
    End Enum

    Public Class GridOptionsBehavior
        Public Property AllowAddRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowDeleteRows As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowSort As Boolean = True
    End Class

    ''' <summary>
    ''' None of these filter options is read here, and the grid offers no filtering; DevExpress
    ''' column headers show filter buttons by default.
    ''' </summary>
    Public Class GridOptionsFilter
        Public Property AllowFilterEditor As Boolean = True
        Public Property AllowFilterIncrementalSearch As Boolean = True
        Public Property AllowMRUFilterList As Boolean = True
        Public Property AllowMultiSelectInCheckedFilterPopup As Boolean = True
    End Class

    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property ShowAutoFilterRowItem As Boolean = True
        Public Property ShowConditionalFormattingItem As Boolean
    End Class

    Public Class GridOptionsPrint
        Public Property PrintHeader As Boolean = True
    End Class

    Public Class GridOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property MultiSelectMode As GridMultiSelectMode
    End Class

    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ShowFooter As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowVerticalLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowViewCaption As Boolean
    End Class

    Public Class RowClickEventArgs
        Inherits MouseEventArgs

        Public ReadOnly Property RowHandle As Integer

        Public Sub New(e As MouseEventArgs, rowHandle As Integer)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle
        End Sub
    End Class

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs

        Public ReadOnly Property Menu As GridViewMenu

        Public Sub New(menu As GridViewMenu)
            Me.Menu = menu
        End Sub
    End Class

    ''' <summary>The columns, options and events of the rows a GridControl shows. Row handles are row indexes.</summary>
    Public Class GridView
        Inherits BaseView

        Friend Grid As GridControl
        Friend Restoring As Boolean

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsFilter As New GridOptionsFilter
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public Property ViewCaption As String = ""
        Public Property DetailHeight As Integer
        Public Property FixedLineWidth As Integer
        Public Property HorzScrollVisibility As ScrollVisibility

        Public Event CellValueChanged(sender As Object, e As CellValueChangedEventArgs)
        Public Event CellValueChanging(sender As Object, e As CellValueChangedEventArgs)
        Public Event FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs)
        Public Event PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs)
        Public Event RowClick(sender As Object, e As RowClickEventArgs)
        Public Event SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs)

        Public Property GridControl As GridControl
            Get
                Return Grid
            End Get
            Set(value As GridControl)
                If value IsNot Nothing AndAlso value.MainView IsNot Me Then value.MainView = Me Else Grid = value
            End Set
        End Property

        Friend Sub LayoutChanged()
            If Grid IsNot Nothing Then Grid.SyncColumns()
        End Sub

        Friend Sub PopulateColumns(props As PropertyDescriptorCollection)
            Restoring = True
            Dim index As Integer = 0
            For Each pd As PropertyDescriptor In props
                If Not pd.IsBrowsable Then Continue For
                Columns.Add(New GridColumn With {.FieldName = pd.Name, .Caption = pd.DisplayName, .Name = "col" & pd.Name, .VisibleIndex = index})
                index += 1
            Next
            Restoring = False
        End Sub

        ''' <summary>Number of data rows (the new-item row is not counted).</summary>
        Public ReadOnly Property DataRowCount As Integer
            Get
                If Grid Is Nothing Then Return 0
                Return Grid.Rows.Count - If(Grid.NewRowIndex >= 0, 1, 0)
            End Get
        End Property

        Public ReadOnly Property RowCount As Integer
            Get
                Return DataRowCount
            End Get
        End Property

        ''' <summary>The record shown in row rowHandle, or Nothing.</summary>
        Public Function GetRow(rowHandle As Integer) As Object
            ' Row handles here are plain row indexes, so any negative handle gives Nothing;
            ' DevExpress also uses negative handles for group rows and for the new-item row.
            If rowHandle < 0 OrElse rowHandle >= DataRowCount Then Return Nothing
            Return Grid.Rows(rowHandle).DataBoundItem
        End Function

        Public Function GetSelectedRows() As Integer()
            If Grid Is Nothing Then Return New Integer() {}
            Dim rows As New HashSet(Of Integer)
            For Each r As DataGridViewRow In Grid.SelectedRows
                rows.Add(r.Index)
            Next
            For Each c As DataGridViewCell In Grid.SelectedCells
                rows.Add(c.RowIndex)
            Next
            Dim count = DataRowCount
            Return rows.Where(Function(i) i >= 0 AndAlso i < count).OrderBy(Function(i) i).ToArray()
        End Function

        Public Sub ClearSelection()
            If Grid IsNot Nothing Then Grid.ClearSelection()
        End Sub

        Public Sub SelectRow(rowHandle As Integer)
            If rowHandle < 0 OrElse rowHandle >= DataRowCount Then Exit Sub
            Dim row = Grid.Rows(rowHandle)
            If Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
                row.Selected = True
            Else
                For Each c As DataGridViewCell In row.Cells
                    If c.Visible Then c.Selected = True
                Next
            End If
        End Sub

        ''' <summary>The row of the current cell, or -1.</summary>
        Public Property FocusedRowHandle As Integer
            Get
                If Grid Is Nothing OrElse Grid.CurrentCell Is Nothing Then Return -1
                Return Grid.CurrentCell.RowIndex
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= DataRowCount Then Exit Property
                Dim cell = Grid.Rows(value).Cells.Cast(Of DataGridViewCell)().FirstOrDefault(Function(c) c.Visible)
                If cell IsNot Nothing Then Grid.CurrentCell = cell
            End Set
        End Property

        ''' <summary>Removes the row's record from the data source.</summary>
        Public Sub DeleteRow(rowHandle As Integer)
            If rowHandle >= 0 AndAlso rowHandle < DataRowCount Then Grid.Binding.RemoveAt(rowHandle)
        End Sub

        Public Sub RefreshData()
            If Grid IsNot Nothing Then Grid.RefreshDataSource()
        End Sub

        ''' <summary>Shows the current values of the focused row's record.</summary>
        Public Sub UpdateCurrentRow()
            Dim row = FocusedRowHandle
            If row >= 0 Then Grid.Binding.ResetItem(row)
        End Sub

        Friend Sub RaiseRowClick(e As RowClickEventArgs)
            RaiseEvent RowClick(Me, e)
        End Sub

        Friend Sub RaiseSelectionChanged()
            RaiseEvent SelectionChanged(Me, New DevExpress.Data.SelectionChangedEventArgs)
        End Sub

        Friend Sub RaiseFocusedRowChanged(previous As Integer, focused As Integer)
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(previous, focused))
        End Sub

        Friend Sub RaiseCellValueChanging(column As GridColumn, rowHandle As Integer, value As Object)
            RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(rowHandle, column, value))
        End Sub

        Friend Sub RaiseCellValueChanged(column As GridColumn, rowHandle As Integer, value As Object)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
        End Sub

        ''' <summary>Raises PopupMenuShowing for a column header and shows the items the handlers added.</summary>
        Friend Sub ShowColumnMenu(column As GridColumn, screenPoint As Point)
            If Not OptionsMenu.EnableColumnMenu Then Exit Sub
            Dim menu As New GridViewColumnMenu(column)
            RaiseEvent PopupMenuShowing(Me, New PopupMenuShowingEventArgs(menu))
            ' Only the items that the handlers added are shown, and if there are none no menu
            ' opens; a DevExpress column menu already holds built-in items such as sorting and the
            ' column chooser, and handlers add to those.
            If menu.Items.Count = 0 Then Exit Sub
            Dim strip As New ContextMenuStrip
            For Each item In menu.Items
                strip.Items.Add(item.Caption, Nothing, item.Click)
            Next
            strip.Show(screenPoint)
        End Sub

        ''' <summary>Writes the visible columns, in display order, one row a line.</summary>
        Private Sub WriteTable(path As String, separator As String, culture As CultureInfo, formatted As Boolean)
            Dim cols = Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
            Dim quote = Function(s As String) If(s.IndexOfAny((separator & """" & vbCr & vbLf).ToCharArray()) >= 0, """" & s.Replace("""", """""") & """", s)
            Using w As New StreamWriter(path)
                If OptionsPrint.PrintHeader Then w.WriteLine(String.Join(separator, cols.Select(Function(c) quote(c.Caption))))
                For row As Integer = 0 To DataRowCount - 1
                    Dim record = GetRow(row)
                    Dim cells As New List(Of String)
                    For Each c In cols
                        Dim pd = If(record Is Nothing, Nothing, TypeDescriptor.GetProperties(record).Find(c.FieldName, False))
                        Dim value = If(pd Is Nothing, Nothing, pd.GetValue(record))
                        Dim fmt = If(formatted AndAlso c.DisplayFormat.FormatString <> "", c.DisplayFormat.FormatString, Nothing)
                        Dim text As String
                        If TypeOf value Is IFormattable Then text = CType(value, IFormattable).ToString(fmt, culture) Else text = If(value Is Nothing, "", value.ToString())
                        cells.Add(quote(text))
                    Next
                    w.WriteLine(String.Join(separator, cells))
                Next
            End Using
        End Sub

        Public Sub ExportToCsv(path As String, options As CsvExportOptions)
            WriteTable(path, If(String.IsNullOrEmpty(options.Separator), ",", options.Separator), If(options.DocumentCulture, CultureInfo.CurrentCulture), options.TextExportMode = TextExportMode.Text)
        End Sub

        Public Sub ExportToText(path As String)
            WriteTable(path, vbTab, CultureInfo.CurrentCulture, True)
        End Sub

        Public Sub ExportToPdf(path As String)
            ' Always throws here, as ExportToDocx does; the DevExpress GridView exports to PDF and
            ' DOCX files through its printing library.
            Throw New NotSupportedException("PDF export is not available in this build; export to CSV or text instead.")
        End Sub

        Public Sub ExportToDocx(path As String)
            Throw New NotSupportedException("Word export is not available in this build; export to CSV or text instead.")
        End Sub

        ''' <summary>Saves each column's field, caption, position and width.</summary>
        Public Sub SaveLayoutToXml(path As String, options As OptionsLayoutBase)
            ' Options is ignored, and only these four attributes per column go into a plain XML
            ' element; a DevExpress layout file also holds more of the view's state, such as
            ' sorting, grouping and filters, in its own format.
            Dim doc As New XElement("GridLayout",
                Columns.Select(Function(c) New XElement("Column",
                    New XAttribute("FieldName", c.FieldName), New XAttribute("Caption", c.Caption),
                    New XAttribute("VisibleIndex", c.VisibleIndex), New XAttribute("Width", c.Width))))
            doc.Save(path)
        End Sub

        Public Sub RestoreLayoutFromXml(path As String, options As OptionsLayoutBase)
            Dim doc = XElement.Load(path)
            Restoring = True
            ' Columns that the file does not name keep their current settings, and names that
            ' match no column are skipped.
            For Each e In doc.Elements("Column")
                Dim col = Columns(CStr(e.Attribute("FieldName")))
                If col Is Nothing Then Continue For
                col.Caption = CStr(e.Attribute("Caption"))
                col.VisibleIndex = CInt(e.Attribute("VisibleIndex"))
                col.Width = CInt(e.Attribute("Width"))
            Next
            Restoring = False
            LayoutChanged()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraPrinting

    Public Enum TextExportMode
        Value
        Text
    End Enum

    Public Class CsvExportOptions
        Public Property Separator As String = ","
        Public Property DocumentCulture As CultureInfo
        Public Property TextExportMode As TextExportMode = TextExportMode.Text
    End Class

    Public Class CsvExportOptionsEx
        Inherits CsvExportOptions
    End Class

End Namespace

' Stands in for DevExpress.XtraTreeList. Working replacement on Windows Forms: TreeList is a
' TreeView that builds its nodes from a bound list (key field, parent field, root value), keeps a
' multi-node selection, draws the node cells (raising CustomDrawNodeCell), edits the first column's
' text in place, and lets nodes be dragged onto other nodes, which writes the new parent key into
' the record.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes

Namespace DevExpress.XtraTreeList.Nodes

    ''' <summary>A node of a TreeList, showing one record of the data source.</summary>
    Public Class TreeListNode
        Inherits TreeNode

        Friend Record As Object
        Friend Key As Object

        Public Shadows ReadOnly Property Nodes As TreeListNodes
            Get
                Return New TreeListNodes(MyBase.Nodes)
            End Get
        End Property

        Public ReadOnly Property ParentNode As TreeListNode
            Get
                Return TryCast(Parent, TreeListNode)
            End Get
        End Property

        Public ReadOnly Property TreeList As TreeList
            Get
                Return TryCast(TreeView, TreeList)
            End Get
        End Property

        ''' <summary>Whether the node is in the tree's selection.</summary>
        Public Property Selected As Boolean
            Get
                Return TreeList IsNot Nothing AndAlso TreeList.Selection.Contains(Me)
            End Get
            Set(value As Boolean)
                If TreeList IsNot Nothing Then TreeList.SetSelected(Me, value)
            End Set
        End Property
    End Class

    Public Class TreeListNodes
        Implements IEnumerable(Of TreeListNode)

        Private ReadOnly _nodes As TreeNodeCollection

        Friend Sub New(nodes As TreeNodeCollection)
            _nodes = nodes
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _nodes.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As TreeListNode
            Get
                Return CType(_nodes(index), TreeListNode)
            End Get
        End Property

        ''' <summary>Takes the node out of the tree.</summary>
        Public Sub Remove(node As TreeListNode)
            node.Remove()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of TreeListNode) Implements IEnumerable(Of TreeListNode).GetEnumerator
            Return _nodes.OfType(Of TreeListNode)().ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Columns

    ''' <summary>A column of a TreeList: the record field it shows.</summary>
    Public Class TreeListColumn
        Inherits Component

        Friend Owner As TreeListColumnCollection

        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property FilterMode As DevExpress.XtraGrid.ColumnFilterMode
        Public Property MinWidth As Integer
        Public Property Name As String = ""
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 100

        ''' <summary>Position in the tree's column list.</summary>
        Public ReadOnly Property ColumnIndex As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.IndexOf(Me))
            End Get
        End Property
    End Class

    Public Class TreeListColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of TreeListColumn)

        Public Sub AddRange(columns As TreeListColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As TreeListColumn)
            item.Owner = Me
            MyBase.InsertItem(index, item)
        End Sub

        ''' <summary>The visible columns in display order.</summary>
        Friend Function Shown() As List(Of TreeListColumn)
            Return Me.Where(Function(c) c.Visible OrElse c.VisibleIndex >= 0).OrderBy(Function(c) c.VisibleIndex).ToList()
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraTreeList

    Public Enum DragNodesMode
        None
        [Single]
        Multiple
    End Enum

    Public Enum TreeListAnimationType
        [Default]
        NeverAnimate
        AnimateAllContent
        AllAnimations
    End Enum

    Public Enum TreeListEditorShowMode
        [Default]
        MouseDownFocused
        DoubleClick
    End Enum

    Public Enum ShowButtonModeEnum
        [Default]
        ShowOnlyInEditor
    End Enum

    Public Class TreeListAppearanceCollection
        ''' <summary>
        ''' Only SelectedRow is read, by OnDrawNode, in this stub. Colours set on FocusedRow or
        ''' HideSelectionRow change nothing here. DevExpress uses them to paint the focused row, and
        ''' the selection while the tree lacks focus.
        ''' </summary>
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property HideSelectionRow As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
    End Class

    ''' <summary>
    ''' None of these settings is read in this stub, so they have no say in when or how editing
    ''' starts. In DevExpress, EditorShowMode and ImmediateEditor decide when a cell's editor opens.
    ''' </summary>
    Public Class TreeListOptionsBehavior
        Public Property EditorShowMode As TreeListEditorShowMode
        Public Property ImmediateEditor As Boolean = True
        Public Property PopulateServiceColumns As Boolean
    End Class

    Public Class TreeListOptionsDragAndDrop
        Public Property DragNodesMode As DragNodesMode
    End Class

    Public Class TreeListOptionsMenu
        Public Property EnableNodeMenu As Boolean = True
    End Class

    ''' <summary>
    ''' Only MultiSelect is read here, by OnMouseDown. KeepSelectedOnClick and
    ''' EnableAppearanceFocusedCell have no effect in this stub, unlike DevExpress, where they
    ''' change click selection and focused-cell painting.
    ''' </summary>
    Public Class TreeListOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property KeepSelectedOnClick As Boolean = True
        Public Property MultiSelect As Boolean
    End Class

    ''' <summary>
    ''' None of these is read in this stub, so grid lines and the row indicator are never drawn and
    ''' nodes never animate, whatever the values. DevExpress draws the lines and indicator when
    ''' these are left at their defaults.
    ''' </summary>
    Public Class TreeListOptionsView
        Public Property AnimationType As TreeListAnimationType
        Public Property ShowHorzLines As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowVertLines As Boolean = True
    End Class

    Public Class NodeEventArgs
        Inherits EventArgs

        Public ReadOnly Property Node As TreeListNode

        Public Sub New(node As TreeListNode)
            Me.Node = node
        End Sub
    End Class

    Public Class AfterDragNodeEventArgs
        Inherits NodeEventArgs

        Public Sub New(node As TreeListNode)
            MyBase.New(node)
        End Sub
    End Class

    Public Class AfterDropNodeEventArgs
        Inherits NodeEventArgs

        Public ReadOnly Property DestinationNode As TreeListNode
        Public ReadOnly Property IsSuccess As Boolean

        Public Sub New(node As TreeListNode, destinationNode As TreeListNode, isSuccess As Boolean)
            MyBase.New(node)
            Me.DestinationNode = destinationNode
            Me.IsSuccess = isSuccess
        End Sub
    End Class

    Public Class BeforeDragNodeEventArgs
        Inherits NodeEventArgs

        Public Property CanDrag As Boolean = True

        Public Sub New(node As TreeListNode)
            MyBase.New(node)
        End Sub
    End Class

    Public Class BeforeDropNodeEventArgs
        Inherits EventArgs

        Public ReadOnly Property SourceNode As TreeListNode
        Public ReadOnly Property DestinationNode As TreeListNode
        Public Property Cancel As Boolean

        Public Sub New(sourceNode As TreeListNode, destinationNode As TreeListNode)
            Me.SourceNode = sourceNode
            Me.DestinationNode = destinationNode
        End Sub
    End Class

    ''' <summary>
    ''' These drag-object arguments, here and in DragObjectDropEventArgs, carry no data in this
    ''' stub. DevExpress's versions report the dragged object and the drop position.
    ''' </summary>
    Public Class DragObjectOverEventArgs
        Inherits EventArgs
    End Class

    Public Class DragObjectDropEventArgs
        Inherits EventArgs
    End Class

    Public Class CustomDrawNodeCellEventArgs
        Inherits EventArgs

        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Node As TreeListNode
        Public ReadOnly Property Column As TreeListColumn
        Public Property Handled As Boolean

        Public Sub New(graphics As Graphics, bounds As Rectangle, node As TreeListNode, column As TreeListColumn)
            Me.Graphics = graphics
            Me.Bounds = bounds
            Me.Node = node
            Me.Column = column
        End Sub
    End Class

    Public Class FocusedNodeChangedEventArgs
        Inherits NodeEventArgs

        Public ReadOnly Property OldNode As TreeListNode

        Public Sub New(oldNode As TreeListNode, node As TreeListNode)
            MyBase.New(node)
            Me.OldNode = oldNode
        End Sub
    End Class

    Public Class GetSelectImageEventArgs
        Inherits NodeEventArgs

        Public Property NodeImageIndex As Integer = -1

        Public Sub New(node As TreeListNode)
            MyBase.New(node)
        End Sub
    End Class

    ''' <summary>
    ''' The hit info here reports only the node under the point. DevExpress's TreeListHitInfo also
    ''' tells the hit type and the column.
    ''' </summary>
    Public Class TreeListHitInfo
        Public ReadOnly Property Node As TreeListNode

        Public Sub New(node As TreeListNode)
            Me.Node = node
        End Sub
    End Class

    ''' <summary>The selected nodes of a TreeList, in the order they were selected.</summary>
    Public Class TreeListMultiSelection
        Implements IEnumerable(Of TreeListNode)

        Private ReadOnly _owner As TreeList
        Friend ReadOnly List As New List(Of TreeListNode)

        Friend Sub New(owner As TreeList)
            _owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As TreeListNode
            Get
                Return List(index)
            End Get
        End Property

        Public Function Contains(node As TreeListNode) As Boolean
            Return List.Contains(node)
        End Function

        Public Sub Clear()
            _owner.SetSelection(New TreeListNode() {})
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of TreeListNode) Implements IEnumerable(Of TreeListNode).GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>A tree of the records of DataSource, linked by KeyFieldName and ParentFieldName.</summary>
    Public Class TreeList
        Inherits TreeView
        Implements ISupportInitialize

        Private _source As Object
        Private ReadOnly _byKey As New Dictionary(Of Object, TreeListNode)
        Private _dragNodes As List(Of TreeListNode)
        Private _quiet As Boolean
        Private _lastFocused As TreeListNode

        Public Sub New()
            Selection = New TreeListMultiSelection(Me)
            HideSelection = False
            DrawMode = TreeViewDrawMode.OwnerDrawText
            AllowDrop = True
            LabelEdit = True
        End Sub

        Public ReadOnly Property Selection As TreeListMultiSelection
        Public ReadOnly Property Columns As New TreeListColumnCollection
        Public ReadOnly Property Appearance As New TreeListAppearanceCollection
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior
        Public ReadOnly Property OptionsDragAndDrop As New TreeListOptionsDragAndDrop
        Public ReadOnly Property OptionsMenu As New TreeListOptionsMenu
        Public ReadOnly Property OptionsSelection As New TreeListOptionsSelection
        Public ReadOnly Property OptionsView As New TreeListOptionsView
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public Property CustomizationFormBounds As Rectangle
        Public Property KeyFieldName As String = ""
        Public Property ParentFieldName As String = ""
        Public Property RootValue As Object
        Public Property ShowButtonMode As ShowButtonModeEnum

        Public Event AfterDragNode(sender As Object, e As AfterDragNodeEventArgs)
        Public Event AfterDropNode(sender As Object, e As AfterDropNodeEventArgs)
        Public Event BeforeDragNode(sender As Object, e As BeforeDragNodeEventArgs)
        Public Event BeforeDropNode(sender As Object, e As BeforeDropNodeEventArgs)
        Public Event CustomDrawNodeCell(sender As Object, e As CustomDrawNodeCellEventArgs)
        Public Event DragCancelNode(sender As Object, e As EventArgs)
        Public Event DragObjectDrop(sender As Object, e As DragObjectDropEventArgs)
        Public Event DragObjectOver(sender As Object, e As DragObjectOverEventArgs)
        Public Event FocusedNodeChanged(sender As Object, e As FocusedNodeChangedEventArgs)
        Public Event GetSelectImage(sender As Object, e As GetSelectImageEventArgs)
        Public Event SelectionChanged(sender As Object, e As EventArgs)

        ''' <summary>The images of the nodes: an ImageCollection or an ImageList.</summary>
        Public Property SelectImageList As Object
            Get
                ' Reading the property back gives the ImageList in use, so an assigned
                ' ImageCollection comes back as its List. DevExpress returns the object that was
                ' assigned.
                Return ImageList
            End Get
            Set(value As Object)
                If TypeOf value Is ImageCollection Then
                    ImageList = CType(value, ImageCollection).List
                Else
                    ImageList = TryCast(value, ImageList)
                End If
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                _source = value
                RefreshDataSource()
            End Set
        End Property

        Public Shadows ReadOnly Property Nodes As TreeListNodes
            Get
                Return New TreeListNodes(MyBase.Nodes)
            End Get
        End Property

        Public Property FocusedNode As TreeListNode
            Get
                Return TryCast(SelectedNode, TreeListNode)
            End Get
            Set(value As TreeListNode)
                SelectedNode = value
            End Set
        End Property

        Private Function FieldValue(record As Object, field As String) As Object
            If record Is Nothing OrElse String.IsNullOrEmpty(field) Then Return Nothing
            Dim pd = TypeDescriptor.GetProperties(record).Find(field, True)
            Return If(pd Is Nothing, Nothing, pd.GetValue(record))
        End Function

        Private Function CellText(node As TreeListNode, column As TreeListColumn) As String
            Dim value = FieldValue(node.Record, column.FieldName)
            Return If(value Is Nothing, "", value.ToString())
        End Function

        ''' <summary>Builds the nodes again from the data source, keeping expanded, focused and selected records.</summary>
        Public Sub RefreshDataSource()
            Dim expanded As New HashSet(Of Object)(GetNodeList().Where(Function(n) n.IsExpanded AndAlso n.Key IsNot Nothing).Select(Function(n) n.Key))
            Dim focusedRecord = GetDataRecordByNode(FocusedNode)
            Dim selectedRecords = Selection.List.Select(Function(n) n.Record).ToList()
            _quiet = True
            BeginUpdate()
            MyBase.Nodes.Clear()
            _byKey.Clear()
            Selection.List.Clear()
            Dim all As New List(Of TreeListNode)
            ' A source that is not IEnumerable, such as a DataTable (an IListSource), leaves the
            ' tree empty in this stub. DevExpress also binds IListSource sources.
            If TypeOf _source Is IEnumerable Then
                Dim first = Columns.Shown().FirstOrDefault()
                For Each record In CType(_source, IEnumerable).Cast(Of Object)().ToList()
                    Dim node As New TreeListNode With {.Record = record, .Key = FieldValue(record, KeyFieldName)}
                    node.Text = If(first Is Nothing, record.ToString(), CellText(node, first))
                    If node.Key IsNot Nothing AndAlso Not _byKey.ContainsKey(node.Key) Then _byKey.Add(node.Key, node)
                    all.Add(node)
                Next
                For Each node In all
                    Dim parent = ParentOf(node)
                    If parent Is Nothing Then MyBase.Nodes.Add(node) Else DirectCast(parent, TreeNode).Nodes.Add(node)
                Next
                For Each node In all
                    Dim e As New GetSelectImageEventArgs(node)
                    RaiseEvent GetSelectImage(Me, e)
                    node.ImageIndex = e.NodeImageIndex
                    node.SelectedImageIndex = e.NodeImageIndex
                    If node.Key IsNot Nothing AndAlso expanded.Contains(node.Key) Then node.Expand()
                    If selectedRecords.Contains(node.Record) Then Selection.List.Add(node)
                    If node.Record Is focusedRecord AndAlso focusedRecord IsNot Nothing Then SelectedNode = node
                Next
            End If
            EndUpdate()
            _lastFocused = FocusedNode
            _quiet = False
        End Sub

        ''' <summary>The node of the record's parent key, or Nothing for a root record (also when the key is not found or would make a loop).</summary>
        Private Function ParentOf(node As TreeListNode) As TreeListNode
            Dim parentKey = FieldValue(node.Record, ParentFieldName)
            If parentKey Is Nothing OrElse TypeOf parentKey Is DBNull OrElse parentKey.Equals(RootValue) Then Return Nothing
            Dim parent As TreeListNode = Nothing
            If Not _byKey.TryGetValue(parentKey, parent) OrElse parent Is node Then Return Nothing
            Dim walk = parent
            For i As Integer = 0 To _byKey.Count
                Dim up = FieldValue(walk.Record, ParentFieldName)
                If up Is Nothing OrElse Not _byKey.TryGetValue(up, walk) Then Return parent
                If walk Is node Then Return Nothing
            Next
            Return parent
        End Function

        Public Function GetDataRecordByNode(node As TreeListNode) As Object
            Return If(node Is Nothing, Nothing, node.Record)
        End Function

        Public Function FindNodeByKeyID(keyID As Object) As TreeListNode
            Dim node As TreeListNode = Nothing
            If keyID IsNot Nothing Then _byKey.TryGetValue(keyID, node)
            Return node
        End Function

        ''' <summary>Every node, parents before their children.</summary>
        Public Function GetNodeList() As List(Of TreeListNode)
            Dim result As New List(Of TreeListNode)
            Dim walk As Action(Of TreeNodeCollection) = Nothing
            walk = Sub(nodes As TreeNodeCollection)
                       For Each n As TreeListNode In nodes
                           result.Add(n)
                           walk(DirectCast(n, TreeNode).Nodes)
                       Next
                   End Sub
            walk(MyBase.Nodes)
            Return result
        End Function

        ''' <summary>The node on the row at point (client coordinates), or Nothing.</summary>
        Public Shadows Function GetNodeAt(point As Point) As TreeListNode
            Dim n As TreeNode = TopNode
            While n IsNot Nothing AndAlso n.Bounds.Top <= ClientSize.Height
                If point.Y >= n.Bounds.Top AndAlso point.Y < n.Bounds.Bottom Then Return TryCast(n, TreeListNode)
                n = n.NextVisibleNode
            End While
            Return Nothing
        End Function

        Public Function CalcHitInfo(point As Point) As TreeListHitInfo
            Return New TreeListHitInfo(GetNodeAt(point))
        End Function

        Public Sub MakeNodeVisible(node As TreeListNode)
            node.EnsureVisible()
        End Sub

        ''' <summary>Moves node to position index among its siblings.</summary>
        Public Sub SetNodeIndex(node As TreeListNode, index As Integer)
            Dim siblings = If(node.Parent Is Nothing, MyBase.Nodes, node.Parent.Nodes)
            If siblings.IndexOf(node) = index OrElse index < 0 Then Exit Sub
            Dim wasFocused = SelectedNode Is node
            _quiet = True
            node.Remove()
            siblings.Insert(Math.Min(index, siblings.Count), node)
            If wasFocused Then SelectedNode = node
            _quiet = False
        End Sub

        Public Sub SelectNode(node As TreeListNode)
            SetSelected(node, True)
        End Sub

        Public Sub ClearSelection()
            Selection.Clear()
        End Sub

        Friend Sub SetSelected(node As TreeListNode, value As Boolean)
            If value = Selection.List.Contains(node) Then Exit Sub
            If value Then Selection.List.Add(node) Else Selection.List.Remove(node)
            SelectionWasChanged()
        End Sub

        Friend Sub SetSelection(nodes As IEnumerable(Of TreeListNode))
            Dim list = nodes.ToList()
            If list.SequenceEqual(Selection.List) Then Exit Sub
            Selection.List.Clear()
            Selection.List.AddRange(list)
            SelectionWasChanged()
        End Sub

        Private Sub SelectionWasChanged()
            Invalidate()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim node = GetNodeAt(e.Location)
            If node Is Nothing OrElse e.X < node.Bounds.Left - If(ImageList Is Nothing, 0, ImageList.ImageSize.Width + 3) Then Exit Sub
            If e.Button = MouseButtons.Right AndAlso Selection.Contains(node) Then Exit Sub
            Dim multi = OptionsSelection.MultiSelect
            If multi AndAlso (ModifierKeys And Keys.Control) = Keys.Control Then
                SetSelected(node, Not Selection.Contains(node))
            ElseIf multi AndAlso (ModifierKeys And Keys.Shift) = Keys.Shift AndAlso FocusedNode IsNot Nothing Then
                Dim visible As New List(Of TreeListNode)
                Dim n As TreeNode = Nodes.FirstOrDefault()
                While n IsNot Nothing
                    visible.Add(CType(n, TreeListNode))
                    n = n.NextVisibleNode
                End While
                Dim a = visible.IndexOf(FocusedNode), b = visible.IndexOf(node)
                SetSelection(visible.Skip(Math.Min(a, b)).Take(Math.Abs(a - b) + 1))
            Else
                SetSelection(New TreeListNode() {node})
            End If
            SelectedNode = node
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            If _quiet Then Exit Sub
            If e.Action = TreeViewAction.ByKeyboard AndAlso FocusedNode IsNot Nothing Then SetSelection(New TreeListNode() {FocusedNode})
            If FocusedNode IsNot _lastFocused Then
                Dim old = _lastFocused
                _lastFocused = FocusedNode
                RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(old, FocusedNode))
            End If
        End Sub

        ''' <summary>Draws each shown column's cell of the node, selected nodes highlighted.</summary>
        Protected Overrides Sub OnDrawNode(e As DrawTreeNodeEventArgs)
            Dim node = TryCast(e.Node, TreeListNode)
            If node Is Nothing OrElse e.Bounds.Width <= 0 OrElse e.Bounds.Height <= 0 Then
                e.DrawDefault = True
                Exit Sub
            End If
            Dim selected = Selection.Contains(node)
            Dim look = Appearance.SelectedRow
            Dim back = If(selected, If(look.BackColor.IsEmpty, SystemColors.Highlight, look.BackColor), BackColor)
            Dim fore = If(selected, If(look.ForeColor.IsEmpty, SystemColors.HighlightText, look.ForeColor), ForeColor)
            Dim shown = Columns.Shown()
            If shown.Count = 0 Then shown.Add(New TreeListColumn)
            Dim x As Integer = e.Bounds.Left
            For i As Integer = 0 To shown.Count - 1
                Dim width As Integer = If(i = 0, e.Bounds.Width, shown(i).Width)
                Dim cell As New Rectangle(x, e.Bounds.Top, width, e.Bounds.Height)
                Using b As New SolidBrush(back)
                    e.Graphics.FillRectangle(b, cell)
                End Using
                Dim args As New CustomDrawNodeCellEventArgs(e.Graphics, cell, node, shown(i))
                RaiseEvent CustomDrawNodeCell(Me, args)
                If Not args.Handled Then
                    Dim text = If(node.Record Is Nothing OrElse shown(i).FieldName = "", node.Text, CellText(node, shown(i)))
                    TextRenderer.DrawText(e.Graphics, text, Font, cell, fore, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
                    ' A record renamed since the nodes were built gets its new text, so the row is measured again.
                    If i = 0 AndAlso text <> node.Text Then BeginInvoke(New MethodInvoker(Sub() node.Text = text))
                End If
                x = Math.Max(cell.Right + 4, shown.Take(i + 1).Sum(Function(c) c.Width))
            Next
            If (e.State And TreeNodeStates.Focused) <> 0 Then ControlPaint.DrawFocusRectangle(e.Graphics, e.Bounds)
        End Sub

        ''' <summary>The writable property a node's text edits (the first shown column's field), or Nothing.</summary>
        Private Function EditedProperty(node As TreeListNode) As PropertyDescriptor
            Dim first = Columns.Shown().FirstOrDefault()
            If node Is Nothing OrElse node.Record Is Nothing OrElse first Is Nothing Then Return Nothing
            Dim pd = TypeDescriptor.GetProperties(node.Record).Find(first.FieldName, True)
            Return If(pd Is Nothing OrElse pd.IsReadOnly, Nothing, pd)
        End Function

        ''' <summary>
        ''' Only the first shown column can be edited here, as plain text converted by the field's
        ''' TypeConverter, and only when that field is writable. DevExpress edits any editable
        ''' column's cell through its repository editor.
        ''' </summary>
        Protected Overrides Sub OnBeforeLabelEdit(e As NodeLabelEditEventArgs)
            If EditedProperty(TryCast(e.Node, TreeListNode)) Is Nothing Then e.CancelEdit = True
            MyBase.OnBeforeLabelEdit(e)
        End Sub

        ''' <summary>Writes the edited text into the record's field.</summary>
        Protected Overrides Sub OnAfterLabelEdit(e As NodeLabelEditEventArgs)
            MyBase.OnAfterLabelEdit(e)
            Dim pd = EditedProperty(TryCast(e.Node, TreeListNode))
            If e.CancelEdit OrElse e.Label Is Nothing OrElse pd Is Nothing Then Exit Sub
            Try
                pd.SetValue(CType(e.Node, TreeListNode).Record, pd.Converter.ConvertFromString(e.Label))
            Catch ex As Exception
                e.CancelEdit = True
            End Try
        End Sub

        Protected Overrides Sub OnItemDrag(e As ItemDragEventArgs)
            Dim node = TryCast(e.Item, TreeListNode)
            If node Is Nothing OrElse OptionsDragAndDrop.DragNodesMode = DragNodesMode.None Then
                MyBase.OnItemDrag(e)
                Exit Sub
            End If
            Dim before As New BeforeDragNodeEventArgs(node)
            RaiseEvent BeforeDragNode(Me, before)
            If Not before.CanDrag Then Exit Sub
            If OptionsDragAndDrop.DragNodesMode = DragNodesMode.Multiple AndAlso Selection.Contains(node) Then
                _dragNodes = Selection.List.ToList()
            Else
                _dragNodes = New List(Of TreeListNode) From {node}
            End If
            Dim result = DoDragDrop(node, DragDropEffects.Move Or DragDropEffects.Copy Or DragDropEffects.Link)
            _dragNodes = Nothing
            If result = DragDropEffects.None Then RaiseEvent DragCancelNode(Me, EventArgs.Empty)
            RaiseEvent AfterDragNode(Me, New AfterDragNodeEventArgs(node))
        End Sub

        ''' <summary>Whether node may be dropped onto target (Nothing means the root).</summary>
        Private Function CanDrop(node As TreeListNode, target As TreeListNode) As Boolean
            Dim t As TreeNode = target
            While t IsNot Nothing
                If t Is node Then Return False
                t = t.Parent
            End While
            Return True
        End Function

        Private Function DropTarget(e As DragEventArgs) As TreeListNode
            Return GetNodeAt(PointToClient(New Point(e.X, e.Y)))
        End Function

        Protected Overrides Sub OnDragEnter(e As DragEventArgs)
            If _dragNodes IsNot Nothing Then e.Effect = DragDropEffects.Move
            MyBase.OnDragEnter(e)
        End Sub

        Protected Overrides Sub OnDragOver(e As DragEventArgs)
            If _dragNodes IsNot Nothing Then
                Dim target = DropTarget(e)
                e.Effect = If(_dragNodes.Any(Function(n) CanDrop(n, target)), DragDropEffects.Move, DragDropEffects.None)
                RaiseEvent DragObjectOver(Me, New DragObjectOverEventArgs)
            End If
            MyBase.OnDragOver(e)
        End Sub

        ''' <summary>Moves the dragged nodes under the target node, writing its key into each record's parent field.</summary>
        Protected Overrides Sub OnDragDrop(e As DragEventArgs)
            If _dragNodes IsNot Nothing Then
                Dim target = DropTarget(e)
                For Each node In _dragNodes
                    If Not CanDrop(node, target) Then Continue For
                    Dim before As New BeforeDropNodeEventArgs(node, target)
                    RaiseEvent BeforeDropNode(Me, before)
                    If before.Cancel Then Continue For
                    Dim pd = If(node.Record Is Nothing, Nothing, TypeDescriptor.GetProperties(node.Record).Find(ParentFieldName, True))
                    If pd IsNot Nothing AndAlso Not pd.IsReadOnly Then pd.SetValue(node.Record, If(target Is Nothing, RootValue, target.Key))
                    _quiet = True
                    ' Moved and expanded inside an update: Mono's expand of a shown tree scrolls its
                    ' window and then waits for the X server's answer, which now and then never comes.
                    BeginUpdate()
                    node.Remove()
                    If target Is Nothing Then MyBase.Nodes.Add(node) Else DirectCast(target, TreeNode).Nodes.Add(node)
                    _quiet = False
                    If target IsNot Nothing Then target.Expand()
                    EndUpdate()
                    RaiseEvent AfterDropNode(Me, New AfterDropNodeEventArgs(node, target, True))
                Next
                RaiseEvent DragObjectDrop(Me, New DragObjectDropEventArgs)
            End If
            MyBase.OnDragDrop(e)
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, so settings made between them take effect
        ''' at once. In DevExpress, EndInit completes the initialization that BeginInit defers.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

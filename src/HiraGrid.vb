' Wraps a tree list and a button matrix in one control and re-raises their events with this
' control as the sender. When the tree's focused node changes, its bound data record is read as a
' TBaseRepositoryObject and passed on through FolderChanged. GetSelectedItem reads that same
' focused record on demand. Button drag starts are passed on only while AllowButtonDrag is true,
' and it starts false.
Imports DControls
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports V3D

Public Class HiraGrid

#Region " Events "

    Public Event FolderChanged(sender As Object, Folder As TBaseRepositoryObject)
    ''' <summary>
    ''' Shadows hides any same-named base member, so handlers attached through a HiraGrid reference
    ''' receive these events.
    ''' </summary>
    Public Shadows Event OnMatrixButtonMouseDown(sender As Object, e As MouseEventArgs, CellIndex As Integer)
    Public Shadows Event OnMatrixButtonMouseUp(sender As Object, e As MouseEventArgs, CellIndex As Integer)
    Public Shadows Event BeginDrag(sender As Object, ButtonToDrag As ButtonGroupItem)
    Public Event OnTreeListMouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)

#End Region

#Region " Private Vars "

    ''' <summary>
    ''' Starts false, so drags are suppressed until a caller enables them.
    ''' </summary>
    Private bAllowButtonDrag As Boolean = False

#End Region

#Region " Ctor / Dtor "

    Public Sub New()

        InitializeComponent()


    End Sub

#End Region

#Region " Public Properties "

    Public Property AllowButtonDrag() As Boolean
        Get
            Return bAllowButtonDrag
        End Get
        Set(ByVal value As Boolean)
            bAllowButtonDrag = value
        End Set
    End Property

#End Region

#Region " Private Methods "

    Private Sub OnFocusedNodeChanged(ByVal sender As Object, ByVal e As FocusedNodeChangedEventArgs) Handles TreeList.FocusedNodeChanged

        ' Bestimme den fokusierten Knoten
        Dim _Node As DevExpress.XtraTreeList.Nodes.TreeListNode = TreeList.FocusedNode

        ' FocusedNode is Nothing when no node has focus, for example in an empty tree, and then
        ' FolderChanged is not raised.
        If _Node IsNot Nothing Then

            ' Hole den zugehörigen Datensatz
            Dim _Folder As TBaseRepositoryObject = TreeList.GetDataRecordByNode(_Node)

            RaiseEvent FolderChanged(Me, _Folder)


        End If

    End Sub

    Private Sub TreeList_MouseUp(sender As Object, e As MouseEventArgs) Handles TreeList.MouseUp
        RaiseEvent OnTreeListMouseUp(Me, e)
    End Sub

#End Region

#Region " Public Methods "

    Public Function GetSelectedItem() As TBaseRepositoryObject

        ' Bestimme den fokusierten Knoten
        Dim _Node As DevExpress.XtraTreeList.Nodes.TreeListNode = TreeList.FocusedNode

        If _Node IsNot Nothing Then

            ' Hole den zugehörigen Datensatz
            Dim _Folder As TBaseRepositoryObject = TreeList.GetDataRecordByNode(_Node)
            Return _Folder

        End If

        ' Returned when no node has focus, so callers must check for Nothing.
        Return Nothing

    End Function

#End Region

#Region " Matrix Button Event Handlers "

    Private Sub OnButtonMouseDown(sender As Object, e As MouseEventArgs, CellIndex As Integer) Handles ButtonMatrix1.OnButtonMouseDown
        RaiseEvent OnMatrixButtonMouseDown(Me, e, CellIndex)
    End Sub

    Private Sub OnButtonMouseUp(sender As Object, e As MouseEventArgs, CellIndex As Integer) Handles ButtonMatrix1.OnButtonMouseUp
        RaiseEvent OnMatrixButtonMouseUp(Me, e, CellIndex)
    End Sub

    Private Sub ButtonMatrix_BeginDrag(ByVal sender As Object, ByVal ButtonToDrag As ButtonGroupItem) Handles ButtonMatrix1.BeginDrag

        ' When dragging is not allowed, the drag from ButtonMatrix1 is dropped without notice.
        If Me.AllowButtonDrag = True Then
            RaiseEvent BeginDrag(Me, ButtonToDrag)
        End If

    End Sub

#End Region

End Class

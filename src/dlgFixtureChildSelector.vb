''' <summary>
''' Shows the objects below a fixture as a tree and hands back the one the user picks as
''' SelectedObject; the caller stores it as the property's value.
''' </summary>
Public Class dlgFixtureChildSelector

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Private Picked As Object

    ''' <summary>
    ''' The object picked with OK, or Nothing. It is kept apart from the tree, which may drop its
    ''' selection when the window closes.
    ''' </summary>
    Public ReadOnly Property SelectedObject As Object
        Get
            Return Picked
        End Get
    End Property

    Public Overloads Function ShowDialog(Fixture As V3D.Objects.TFixture) As DialogResult
        AddChilds(TreeView1.Nodes, Fixture)
        TreeView1.ExpandAll()
        Return ShowDialog()
    End Function

    Private Sub AddChilds(Nodes As TreeNodeCollection, Parent As V3D.Objects.TNullObject)
        For Each child As V3D.Objects.TNullObject In Parent.Childs
            Dim node As TreeNode = Nodes.Add(child.Name)
            node.Tag = child
            AddChilds(node.Nodes, child)
        Next
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' With nothing selected OK does nothing, so the dialog stays open.
        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        Picked = TreeView1.SelectedNode.Tag
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        btnOK_Click(sender, e)
    End Sub
End Class

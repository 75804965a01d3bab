' Shows the connectors of one fixture and lets the user add, delete, rename and drag them. Input
' and output connectors appear in two separate list views. When the global selection changes, the
' first fixture of the current project is stored in _fixture. Each add or delete changes
' _fixture.Connectors and then calls RefreshBuffer, which rebuilds both lists from that
' collection. Each list item keeps its connector in Tag, so deletes and label edits work on the
' model object directly.
Imports System.Windows.Forms
Imports V3D
Imports V3D.Objects

Public Class screen_BuildConnectors
    ''' <summary>
    ''' The fixture whose Connectors collection every handler reads or changes; it stays Nothing
    ''' until a selection change finds at least one fixture.
    ''' </summary>
    Private _fixture As TFixture
    Private _init As Boolean = False
    ''' <summary>
    ''' Shared by both list views; the order of images added in New gives the icon indexes that
    ''' RefreshBuffer picks per connector type.
    ''' </summary>
    Private imagelist As ImageList
    <LocalizedField()> Const DeleteInputConnectors = "Delete selected input connectors?"
    <LocalizedField()> Const DeleteOutputConnectors = "Delete selected output connectors?"

    Sub New()
        InitializeComponent()
        Translator.TranslateForm(Me)

        ' The images are added as flash, Fountain, Light, giving indexes 0, 1 and 2, which
        ' RefreshBuffer uses for power, water and light connectors.
        imagelist = New ImageList
        imagelist.ColorDepth = ColorDepth.Depth32Bit
        imagelist.ImageSize = New Size(24, 24)
        imagelist.Images.Add(My.Resources.flash)
        imagelist.Images.Add(My.Resources.Fountain)
        imagelist.Images.Add(My.Resources.Light)
        lvInput.StateImageList = imagelist
        lvInput.SmallImageList = imagelist
        lvInput.LargeImageList = imagelist
        lvOutput.StateImageList = imagelist
        lvOutput.SmallImageList = imagelist
        lvOutput.LargeImageList = imagelist

        ' Ties this screen to the global selection event, so the lists reload whenever the
        ' selection changes anywhere.
        AddHandler TEvent.AfterSelectionChange, AddressOf TEvent_AfterSelectionChange
    End Sub

    ''' <summary>
    ''' Always takes the project's first fixture, not the selected object; with no fixtures, the
    ''' previous _fixture is kept and the lists are redrawn from it.
    ''' </summary>
    Private Sub TEvent_AfterSelectionChange(sender As Object)
        If Core.Session.Project.AllFixtures.Count > 0 Then
            _fixture = Core.Session.Project.AllFixtures(0)
        End If
        RefreshBuffer()
    End Sub

    ''' <summary>
    ''' Clears and refills both lists from _fixture.Connectors; if _fixture is Nothing, the lists
    ''' keep their current contents.
    ''' </summary>
    Private Sub RefreshBuffer()
        If Not _fixture Is Nothing Then
            lvInput.Items.Clear()
            lvOutput.Items.Clear()
            For Each conn In _fixture.Connectors
                ' Stays 0 when the connector matches none of the three types below, so such
                ' connectors show the power icon.
                Dim Imageindex As Integer = 0

                If TypeOf (conn) Is TPowerConnector Then
                    Imageindex = 0
                ElseIf TypeOf (conn) Is TWaterConnector Then
                    Imageindex = 1
                ElseIf TypeOf (conn) Is TLightConnector Then
                    Imageindex = 2
                End If

                ' Any connector type other than InputConnector goes to the output list.
                If conn.ConnectorType = ConnectorType.InputConnector Then
                    ' The Tag holds the connector itself, so the delete and rename handlers reach
                    ' the model without searching for it.
                    lvInput.Items.Add(conn.ToString, Imageindex).Tag = conn
                Else
                    lvOutput.Items.Add(conn.ToString, Imageindex).Tag = conn
                End If
            Next
        End If
    End Sub

    Private Sub btnInputElectrical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputElectrical.Click
        If _fixture Is Nothing Then Exit Sub
        Dim Conn As New TPowerConnector
        Conn.ConnectorType = ConnectorType.InputConnector
        Conn.MyFixture = _fixture
        ' The suffix comes from the count taken before Add; for example, if GetInputCount returns
        ' 2, the new name ends in " 3".
        Conn.Name += " " + CStr(_fixture.GetInputCount() + 1)
        _fixture.Connectors.Add(Conn)
        RefreshBuffer()
    End Sub

    Private Sub btnInputWater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputWater.Click
        If _fixture Is Nothing Then Exit Sub
        Dim Conn As New TWaterConnector
        Conn.ConnectorType = ConnectorType.InputConnector
        Conn.MyFixture = _fixture
        Conn.Name += " " + CStr(_fixture.GetInputCount() + 1)
        _fixture.Connectors.Add(Conn)
        RefreshBuffer()
    End Sub

    Private Sub btnInputLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputLight.Click
        If _fixture Is Nothing Then Exit Sub
        Dim Conn As New TLightConnector
        Conn.ConnectorType = ConnectorType.InputConnector
        Conn.MyFixture = _fixture
        Conn.Name += " " + CStr(_fixture.GetInputCount() + 1)
        _fixture.Connectors.Add(Conn)
        RefreshBuffer()
    End Sub

    Private Sub btnDelInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelInput.Click
        ' Removes nothing unless the user answers Yes. The removal works on the fixture's
        ' collection, not on the list, so SelectedItems stays unchanged until RefreshBuffer
        ' rebuilds the list.
        If ShowMsgBox(DeleteInputConnectors, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Nothing) = Windows.Forms.DialogResult.Yes Then
            For Each Item As ListViewItem In lvInput.SelectedItems
                _fixture.Connectors.Remove(CType(Item.Tag, TBaseConnector))
            Next
            RefreshBuffer()
        End If
    End Sub

    Private Sub btnOutputElectrical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutputElectrical.Click
        If _fixture Is Nothing Then Exit Sub
        Dim Conn As New TPowerConnector
        Conn.ConnectorType = ConnectorType.OutputConnector
        Conn.MyFixture = _fixture
        ' Output names are numbered from GetOutputCount, so they count separately from input
        ' names.
        Conn.Name += " " + CStr(_fixture.GetOutputCount() + 1)
        _fixture.Connectors.Add(Conn)
        RefreshBuffer()
    End Sub

    Private Sub btnOutputWater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutputWater.Click
        If _fixture Is Nothing Then Exit Sub
        Dim Conn As New TWaterConnector
        Conn.ConnectorType = ConnectorType.OutputConnector
        Conn.MyFixture = _fixture
        Conn.Name += " " + CStr(_fixture.GetOutputCount() + 1)
        _fixture.Connectors.Add(Conn)
        RefreshBuffer()
    End Sub

    Private Sub btnOutputLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutputLight.Click
        If _fixture Is Nothing Then Exit Sub
        Dim Conn As New TLightConnector
        Conn.ConnectorType = ConnectorType.OutputConnector
        Conn.MyFixture = _fixture
        Conn.Name += " " + CStr(_fixture.GetOutputCount() + 1)
        _fixture.Connectors.Add(Conn)
        RefreshBuffer()
    End Sub

    Private Sub btnDelOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelOutput.Click
        ' Same confirm-then-remove flow as input deletion, but it acts on the output list's
        ' selection.
        If ShowMsgBox(DeleteOutputConnectors, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Nothing) = Windows.Forms.DialogResult.Yes Then
            For Each Item As ListViewItem In lvOutput.SelectedItems
                _fixture.Connectors.Remove(CType(Item.Tag, TBaseConnector))
            Next
            RefreshBuffer()
        End If
    End Sub

    Private Sub lvInput_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvInput.ItemChecked

    End Sub

    Private Sub lvInput_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvInput.ItemDrag
        ' The drag carries the ListViewItem itself with the Link effect, so a drop target can
        ' reach the connector through its Tag.
        lvInput.DoDragDrop(CType(e.Item, ListViewItem), DragDropEffects.Link)
    End Sub

    Private Sub lvOutput_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvOutput.ItemDrag
        lvOutput.DoDragDrop(CType(e.Item, ListViewItem), DragDropEffects.Link)
    End Sub

    Private Sub lvInput_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvInput.AfterLabelEdit
        ' The label is Nothing when the user cancels the edit; in that case the connector's name
        ' is left unchanged.
        If e.Label IsNot Nothing Then
            CType(lvInput.Items.Item(e.Item).Tag, TBaseConnector).Name = e.Label
        End If
    End Sub

    Private Sub lvOutput_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvOutput.AfterLabelEdit
        If e.Label IsNot Nothing Then
            ' Does the same as the input rename: a confirmed label becomes the tagged connector's
            ' Name.
            CType(lvOutput.Items.Item(e.Item).Tag, TBaseConnector).Name = e.Label
        End If
    End Sub
End Class

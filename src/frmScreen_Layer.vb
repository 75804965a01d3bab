''' <summary>
''' The project's layers (Session.Project.AllLayers). Choosing a layer shows it in the settings
''' window, where its properties are edited; New Layer adds one to the project.
''' </summary>
Public Class frmScreen_Layer

    <V3D.LocalizedField>
    Private Const txtNewLayerName As String = "Name of the new Layer"

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        AddHandler V3D.TEvent.AfterLoadProject, AddressOf AfterLoadProject
        AddHandler V3D.TEvent.RefreshLayerWindow, AddressOf RefreshLayerWindow
        AddHandler V3D.TEvent.AfterChangeObjectList, AddressOf RefreshLayerWindow

        FillLayers()
    End Sub

    Private Sub AfterLoadProject(ByVal project As V3D.TBaseProject)
        FillLayers()
    End Sub

    Private Sub RefreshLayerWindow(ByVal sender As Object)
        FillLayers()
    End Sub

    Private Sub frmScreen_Layer_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
    End Sub

    ''' <summary>
    ''' Rows are rebuilt in AllLayers order; each row's Tag holds its layer.
    ''' </summary>
    Private Sub FillLayers()
        lvLayers.BeginUpdate()
        lvLayers.Items.Clear()
        If Core.Session IsNot Nothing AndAlso Core.Session.Project IsNot Nothing Then
            For Each Layer As TLayer In Core.Session.Project.AllLayers
                lvLayers.Items.Add(New ListViewItem(Layer.Name) With {.Tag = Layer})
            Next
        End If
        lvLayers.EndUpdate()
    End Sub

    Private Sub lvLayers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvLayers.SelectedIndexChanged
        If lvLayers.SelectedItems.Count = 0 Then Return
        V3D.TEvent.Raise_DisplayExternalObjectInSettings(Me, New Object() {lvLayers.SelectedItems(0).Tag}, True)
    End Sub

    Private Sub btnNewLayer_Click(sender As Object, e As EventArgs) Handles btnNewLayer.Click
        Dim LayerName As String = V3D.MyMessageBox.ShowInputBox(txtNewLayerName, "", "Layer " & (lvLayers.Items.Count + 1), False)
        ' Cancel or an empty name adds nothing.
        If LayerName = String.Empty Then Return

        Dim NewLayer As New TLayer
        NewLayer.Name = LayerName
        Core.Session.Project.AddObject(NewLayer)
        FillLayers()
    End Sub

    ''' <summary>
    ''' The engine's events are shared, so a disposed window (the layout reset makes new ones)
    ''' must stop listening.
    ''' </summary>
    Private Sub frmScreen_Layer_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler V3D.TEvent.AfterLoadProject, AddressOf AfterLoadProject
        RemoveHandler V3D.TEvent.RefreshLayerWindow, AddressOf RefreshLayerWindow
        RemoveHandler V3D.TEvent.AfterChangeObjectList, AddressOf RefreshLayerWindow
    End Sub

End Class

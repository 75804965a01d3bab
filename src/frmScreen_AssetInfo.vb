''' <summary>
''' The asset information of the builders: the package info of the asset being built
''' (Session.CurrentAssetPackageInfo: name, manufacturer, type, library id), edited in a property
''' grid.
''' </summary>
Public Class frmScreen_AssetInfo

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        AddHandler V3D.TEvent.AfterLoadProject, AddressOf AfterLoadProject
        AddHandler V3D.TEvent.AssetBuilderFixtureChanged, AddressOf RefreshInfo
    End Sub

    Private Sub AfterLoadProject(ByVal project As V3D.TBaseProject)
        RefreshInfo(project)
    End Sub

    Private Sub frmScreen_AssetInfo_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
        If Me.Visible Then RefreshInfo(Me)
    End Sub

    ''' <summary>
    ''' The session keeps one package info object, but an opened asset replaces it, so it is read
    ''' again on each refresh.
    ''' </summary>
    Private Sub RefreshInfo(ByVal sender As Object)
        If Core.Session Is Nothing Then
            pgInfo.SelectedObject = Nothing
        Else
            pgInfo.SelectedObject = Core.Session.CurrentAssetPackageInfo
        End If
    End Sub

    ''' <summary>
    ''' The engine's events are shared, so a disposed window (the layout reset makes new ones)
    ''' must stop listening.
    ''' </summary>
    Private Sub frmScreen_AssetInfo_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler V3D.TEvent.AfterLoadProject, AddressOf AfterLoadProject
        RemoveHandler V3D.TEvent.AssetBuilderFixtureChanged, AddressOf RefreshInfo
    End Sub

End Class

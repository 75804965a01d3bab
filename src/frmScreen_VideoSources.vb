''' <summary>
''' The video sources window: hosts the content of frmVideoSources (list, add, remove and settings
''' of the project's video sources) as a docked window.
''' </summary>
Public Class frmScreen_VideoSources

    Private ReadOnly VideoSources As New frmVideoSources

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        ' Shown borderless inside this window; its Load fills the list the first time it shows.
        VideoSources.TopLevel = False
        VideoSources.FormBorderStyle = FormBorderStyle.None
        VideoSources.Dock = DockStyle.Fill
        pnlVideoSources.Controls.Add(VideoSources)
        VideoSources.Show()

        AddHandler V3D.TEvent.AfterLoadProject, AddressOf AfterLoadProject
    End Sub

    Private Sub AfterLoadProject(ByVal project As V3D.TBaseProject)
        VideoSources.FillSources()
    End Sub

    Private Sub frmScreen_VideoSources_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
    End Sub

    ''' <summary>
    ''' The engine's events are shared, so a disposed window (the layout reset makes new ones)
    ''' must stop listening.
    ''' </summary>
    Private Sub frmScreen_VideoSources_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler V3D.TEvent.AfterLoadProject, AddressOf AfterLoadProject
    End Sub

End Class

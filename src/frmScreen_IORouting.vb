''' <summary>
''' The DMX output routing: one cell per local universe, labelled with its number and the network
''' universe it is sent to, lit while any of its channels has output. Hosts UniverseActivityView.
''' </summary>
Public Class frmScreen_IORouting

    Private Const UniverseCount As Integer = 256
    Private Const ChannelsPerUniverse As Integer = 512

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        ' The project holds no routing table, so each universe goes out on the network universe
        ' of the same index (universe 1 on network universe 0, Art-Net counting).
        For i As Integer = 0 To UniverseCount - 1
            UniverseView.NetDMXUniverseID(i) = i
        Next
    End Sub

    Private Sub frmScreen_IORouting_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
        ' The output is read only while the window can be seen.
        tmrActivity.Enabled = Me.Visible
    End Sub

    Private Sub tmrActivity_Tick(sender As Object, e As EventArgs) Handles tmrActivity.Tick
        If Core.Session Is Nothing OrElse Core.Session.Project Is Nothing Then Return

        ' Channels are global and one-based: universe 2 (index 1) holds channels 513 to 1024, read
        ' from the output at their index from 0.
        For u As Integer = 0 To UniverseCount - 1
            Dim active As Boolean = False
            For c As Integer = 1 To ChannelsPerUniverse
                If V3D.DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(u * ChannelsPerUniverse + c - 1) > 0 Then
                    active = True
                    Exit For
                End If
            Next
            UniverseView.SetLEDState(u, active)
        Next
        UniverseView.Invalidate()
    End Sub

End Class

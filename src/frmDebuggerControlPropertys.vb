' Debug form that loads one diagnostic object at a time into the property grid PG1, chosen by
' which button is clicked. Each handler reads from the current session's project, the selected
' hardware device or the global network settings, then assigns the result as the grid's
' SelectedObject. The form is translated once in the constructor, after its controls exist.
Imports V3D
Imports Rentelin.Shared

Public Class frmDebuggerControlPropertys

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Only the two device types tested here have a matching live connection module; for any
        ' other device, or none, the grid keeps what it showed before.
        If Core.Session.Project.HardwareManager.CurrentDevice IsNot Nothing Then

            If TypeOf Core.Session.Project.HardwareManager.CurrentDevice Is TShowPlayer_vNano Then
                Dim TempModule = Core.Session.Project.HardwareManager.CurrentDevice.GetModule(GetType(TLiveConnectionVNano))
                If TempModule IsNot Nothing Then
                    PG1.SelectedObject = Nothing
                    PG1.SelectedObject = CType(TempModule, TLiveConnectionVNano).GetSyncroNetDebugInfo
                End If

            ElseIf TypeOf Core.Session.Project.HardwareManager.CurrentDevice Is TShowPlayer_vServer4 Then
                Dim TempModule = Core.Session.Project.HardwareManager.CurrentDevice.GetModule(GetType(TLiveConnectionVServer))
                If TempModule IsNot Nothing Then
                    PG1.SelectedObject = Nothing
                    PG1.SelectedObject = CType(TempModule, TLiveConnectionVServer).GetSyncroNetDebugInfo
                End If
            End If

        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        PG1.SelectedObject = Nothing
        ' CType throws if the session project is not a TBaseProject; the same holds for Button1
        ' and Button6.
        PG1.SelectedObject = CType(Core.Session.Project, TBaseProject).FadeMath.DebuggerInfo
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        PG1.SelectedObject = Nothing
        PG1.SelectedObject = CType(Core.Session.Project, TBaseProject).ChannelInfo.DebuggerInfo
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        PG1.SelectedObject = Nothing
        PG1.SelectedObject = CType(Core.Session.Project, TBaseProject).ProjectInfo
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Leaves the grid empty.
        PG1.SelectedObject = Nothing

    End Sub

    ''' <summary>
    ''' The network adapter that the DMX input of the protocol listens on, as the network
    ''' settings hold it.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click, Button5.Click
        ' One handler serves both buttons: Button4 selects the ArtNet entry and Button5 the sACN
        ' entry.
        Dim protocol As String = If(sender Is Button4, "ArtNet", "sACN")
        PG1.SelectedObject = Nothing
        ' The grid is already cleared, so a missing protocol key leaves it empty instead of
        ' showing the previous object.
        If Globals.GlobalSettings.setting_Network.Protocols.ContainsKey(protocol) Then
            PG1.SelectedObject = Globals.GlobalSettings.setting_Network.Protocols(protocol)
        End If
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' A new TConnectionDebug is built on every click.
        PG1.SelectedObject = New TConnectionDebug
    End Sub
End Class

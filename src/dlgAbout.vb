Imports V3D
Imports Globals

Public Class dlgAbout

    Private Sub lbLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbLicense.Click

    End Sub

    Private Sub lbCopyrightNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbCopyrightNotes.Click
        Dim dlgCp As New dlgCopyright
        dlgCp.ShowDialog(Me)
        dlgCp.Dispose()

    End Sub

    Private Sub dlgAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbCopyright.Text = "Copyright© " & CStr(Now.Year) & " by Rentelin GmbH. All rights reserverd. "

        ' The build date is the executable's last write time as a short date, and it stays blank
        ' if the file is not found.
        Dim f As New System.IO.FileInfo(Application.ExecutablePath)
        Dim lastDateVersion As String = ""
        If f.Exists Then
            lastDateVersion = f.LastWriteTime.ToShortDateString
        End If

        lbVersion.Text = "Version: " & My.Application.Info.Version.ToString & "  Build: " & lastDateVersion

    End Sub

End Class

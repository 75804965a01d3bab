' Gathers a name and e-mail in a dialog. Register is enabled only while the privacy box is
' checked. On click the inputs are checked, copied into aName and aEmail, and the dialog closes
' with OK, so callers read those fields after an OK result; Cancel closes with Abort.
Imports Rentelin.Shared

Public Class dlgActivate
    Public aName As String = ""
    Public aEmail As String = ""

    <V3D.LocalizedField>
    Private Const msgInvalidEmail As String = "Please enter a valid E-mail address."
    <V3D.LocalizedField>
    Private Const msgInvalidName As String = "Please enter your Full Name or Company"

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("https://www.vendor.example/privacy-policy/")
    End Sub

    Private Sub cbPrivacy_CheckedChanged(sender As Object, e As EventArgs) Handles cbPrivacy.CheckedChanged

        ' Unchecking disables Register again.
        btnRegister.Enabled = cbPrivacy.Checked
    End Sub

    Private Sub btnRegister_Click(sender As Object, e As EventArgs) Handles btnRegister.Click

        If CheckEmail(edMail.Text) = False Then
            MsgBox_(msgInvalidEmail)
            Exit Sub
        End If
        ' Names of three characters or fewer are rejected; "ACME" passes.
        If edName.Text.Length <= 3 Then
            MsgBox_(msgInvalidName)
            Exit Sub
        End If

        aName = edName.Text
        aEmail = edMail.Text
        DialogResult = DialogResult.OK
    End Sub

    Private Function CheckEmail(ByVal address As String) As Boolean
        Try
            ' The MailAddress constructor throws on text it cannot parse, including empty input,
            ' so any exception counts as invalid.
            Dim newMailAddress = New System.Net.Mail.MailAddress(address)
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Abort
    End Sub
End Class

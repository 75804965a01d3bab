' Registers a new account and links the serial number from Globals.D2Dng to it with a single JSON
' POST. The register button starts disabled and follows the privacy-policy checkbox. A click
' checks the fields, and the first failure shows a message and stops. The fields are then
' serialized, posted, and the JSON reply either shows the server's message or closes the dialog.
Imports System.Net
Imports System.IO
Imports Newtonsoft.Json
Public Class dlgConnectAccount
    Private Sub dlgConnectAccount_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Registration cannot start until the policy checkbox raises CheckedChanged.
        OK_Button_Register.Enabled = False

    End Sub

    Private Sub OK_Button_Register_Click(sender As Object, e As EventArgs) Handles OK_Button_Register.Click
        ' Checks run in order: username, email, password, password match, then policy. Only the
        ' first failure is reported.
        If txtUser_Reg.Text = "" Then
            MessageBox.Show("No username", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If txtMail_Reg.Text = "" Then
            MessageBox.Show("No email", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If txtPass1_Reg.Text = "" Then
            MessageBox.Show("No password", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If txtPass1_Reg.Text <> txtPass2_Reg.Text Then
            MessageBox.Show("The passwords do not match", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If cBoxPPReg.Checked = False Then
            MessageBox.Show("You need to accept the Privacy Policy to create an account", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        'Creating a JSON object
        Dim request = DirectCast(WebRequest.Create("https://account.rentelin.com/api/registerAndAddDongle"), HttpWebRequest)
        request.ContentType = "application/json"
        request.Method = "POST"

        Try

            ' The body must be written and the writer disposed before GetResponse, because that
            ' call sends the request.
            Using streamWriter = New StreamWriter(request.GetRequestStream())
                Dim json As String = JsonConvert.SerializeObject(New With {
            .SN = Globals.D2Dng.SN,
            .username = txtUser_Reg.Text,
            .password = txtPass1_Reg.Text,
            .mailaddr = txtMail_Reg.Text,
            .newsletter = cBoxNewsletterReg.Checked
        })
                streamWriter.Write(json)

            End Using
            ' HttpWebRequest throws a WebException on error HTTP statuses, so those go to the
            ' Catch and not the "fail" branch.
            Dim httpResponse = DirectCast(request.GetResponse(), HttpWebResponse)
            Using streamReader = New StreamReader(httpResponse.GetResponseStream())
                Dim res As TConnectAccountResponseStruct = JsonConvert.DeserializeObject(Of TConnectAccountResponseStruct)(streamReader.ReadToEnd)
                ' Only the exact string "fail" counts as failure. Any other value, including
                ' Nothing, shows success and closes the dialog.
                If res.success = "fail" Then
                    MessageBox.Show("Creating and adding the dongle to your account failed with this error:" & vbNewLine & res.message, "Please try again", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("Dongle added successfully to your new account." & vbNewLine & "Please follow the step in the received e-mail", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()

                End If



            End Using
        Catch
            ' One message covers network errors, HTTP error statuses and JSON parse failures
            ' alike.
            MessageBox.Show("Something went wrong. Please try again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub Cancel_Button_Register_Click(sender As Object, e As EventArgs) Handles Cancel_Button_Register.Click
        Me.Close()
    End Sub

    Private Sub cBoxPPReg_CheckedChanged(sender As Object, e As EventArgs) Handles cBoxPPReg.CheckedChanged
        ' The button stays enabled exactly while the policy box is checked.
        OK_Button_Register.Enabled = cBoxPPReg.Checked
    End Sub
End Class

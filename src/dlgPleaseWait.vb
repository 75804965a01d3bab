''' <summary>
''' Relays a click on the Cancel button to subscribers through the CancelHasClick event.
''' </summary>
Public Class dlgPleaseWait

    Public Event CancelHasClick(sender As Object, e As EventArgs)

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' The dialog itself, not the button, is passed as sender.
        RaiseEvent CancelHasClick(Me, e)
    End Sub

End Class

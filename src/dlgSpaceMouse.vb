' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Tells whether a 3Dconnexion SpaceMouse was found and is in use for moving the 3D view.
''' </summary>
Public Class dlgSpaceMouse

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        If Core.SpaceMouse IsNot Nothing AndAlso Core.SpaceMouse.Active Then
            Label1.Text = "A 3Dconnexion SpaceMouse is connected and moves the 3D view."
        Else
            Label1.Text = "No 3Dconnexion SpaceMouse was found. Connect one and start the program again."
        End If
    End Sub

    ' Shown modeless, so Close closes it itself.
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

End Class

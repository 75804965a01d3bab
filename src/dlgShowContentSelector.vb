''' <summary>
''' A modal dialog that stores a content type passed to its ShowDialog overload and exposes a public
''' SelectedGUID field.
''' </summary>
Public Class dlgShowContentSelector

    Private ShowContentType As Type

    Public SelectedGUID As Guid

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Translate
        V3D.Translator.TranslateForm(Me)
    End Sub


    Public Overloads Function ShowDialog(owner As Form, ShowContentType As Type) As DialogResult
        Me.ShowContentType = ShowContentType

        Return MyBase.ShowDialog(owner)
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Setting DialogResult closes the modal form with OK.
        DialogResult = DialogResult.OK
    End Sub
End Class

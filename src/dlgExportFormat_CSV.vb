' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Asks how a table is written as CSV: with the system's decimal separator (RadioButton1) or with
''' a decimal point (RadioButton2), and the field separator (TextBox1).
''' </summary>
Public Class dlgExportFormat_CSV

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' An empty field separator would run the fields together; the default is used instead.
        If TextBox1.Text = "" Then TextBox1.Text = ";"
    End Sub

End Class

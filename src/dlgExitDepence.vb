' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Asked before the project is closed: Yes saves first, No closes without saving, Cancel keeps
''' the project open. The buttons set the DialogResult.
''' </summary>
Public Class dlgExitDepence

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

End Class

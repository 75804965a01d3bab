' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Shows the show content files a project refers to but that are missing (the caller fills
''' ListBox1). OK (Continue) loads the project without them; Cancel (Abort) stops the load.
''' </summary>
Public Class dlgMissingShowContentFiles

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

End Class

' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Asks for a selection pattern over the rows of a table: from row ilStartBy (counted from 1),
''' select ilSelectCount rows, then skip ilNotSelectCount rows, and so on.
''' </summary>
Public Class frmSelXfromY

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

End Class

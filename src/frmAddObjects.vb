' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Asks how many copies of an object to add and how far apart: numObjects copies, offset by
''' InputLabel_0..2 (X, Y, Z). With RadioButton2 checked the offsets are the total length the
''' copies spread over instead of the step from one copy to the next.
''' </summary>
Public Class frmAddObjects

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

End Class

''' <summary>
''' Form whose constructor builds its controls, then passes itself to V3D.Translator.TranslateForm.
''' </summary>
Public Class frmScreen_Paletten


    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent, so the form's controls already exist here.
        V3D.Translator.TranslateForm(Me)
    End Sub

End Class

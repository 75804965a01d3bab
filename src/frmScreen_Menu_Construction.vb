Public Class frmScreen_Menu_Construction

#Region "Events"
    Private Sub frmScreen_Menu_Construction_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
    End Sub
#End Region


    Public Sub New()
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Must follow InitializeComponent, since the controls and texts to translate are created
        ' there.
        V3D.Translator.TranslateForm(Me)
        ' Add any initialization after the InitializeComponent() call.
    End Sub

End Class

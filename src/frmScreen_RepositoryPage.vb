''' <summary>
''' The repository window: hosts the palette view (ctrPalettenView), where the palettes moved to
''' from the old palette window.
''' </summary>
Public Class frmScreen_RepositoryPage

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Private Sub frmScreen_RepositoryPage_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
    End Sub

End Class

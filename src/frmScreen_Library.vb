''' <summary>
''' The object library: hosts screen_ObjectLibrary, the list of fixture object types that are
''' dragged from here into the scene.
''' </summary>
Public Class frmScreen_Library

    Private ReadOnly ObjectLibrary As New screen_ObjectLibrary

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        ' The library is a window of its own; shown borderless inside this one, it keeps its list
        ' and its drag and drop.
        ObjectLibrary.TopLevel = False
        ObjectLibrary.FormBorderStyle = FormBorderStyle.None
        ObjectLibrary.Dock = DockStyle.Fill
        pnlLibrary.Controls.Add(ObjectLibrary)
        ObjectLibrary.Show()
    End Sub

    Private Sub frmScreen_Library_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
    End Sub

End Class

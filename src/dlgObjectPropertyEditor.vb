''' <summary>
''' A window, shown without blocking, that edits the properties of one object (e.g. a material's
''' DMX matrix texture) in a property grid. Changes go straight into the object; nothing is handed
''' back.
''' </summary>
Public Class dlgObjectPropertyEditor

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Public Sub SetObject(EditObject As Object)
        PropertyGrid1.SelectedObject = EditObject
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class

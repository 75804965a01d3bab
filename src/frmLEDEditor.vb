''' <summary>
''' Edits the LED settings of one light, shown without blocking: the light's properties in a
''' property grid. Changes go straight into the light; nothing is handed back.
''' </summary>
Public Class frmLEDEditor

    Public Sub New(Light As V3D.Objects.TLight)
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        Me.Text &= " - " & Light.Name
        PropertyGrid1.SelectedObject = Light
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class

''' <summary>
''' Dialog for choosing items by ticking them in a checklist. It returns OK only when at least one
''' item is ticked.
''' </summary>
Public Class frmTool_GetFromCheckListBox
    Sub New()
        ' Dieser Aufruf ist erforderlich.
        Call InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        V3D.Translator.TranslateForm(Me)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        ' With nothing ticked the click is ignored, so OK never returns an empty selection.
        If CheckListBox1.CheckedItems.Count > 0 Then
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class

Public Class frmTool_GetFromCombo


  Public Sub New()
    InitializeComponent()
    V3D.Translator.TranslateForm(Me)
  End Sub

  Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
    ' With nothing selected OK does nothing, so the dialog stays open.
    If Me.ComboBox1.SelectedItem IsNot Nothing Then
      Me.DialogResult = Windows.Forms.DialogResult.OK
      Me.Close()

    End If
  End Sub


End Class

Public Class frmTool_GetFromCombo


  Public Sub New()
    InitializeComponent()
    V3D.Translator.TranslateForm(Me)
  End Sub

  ''' <summary>
  ''' Title is the window title and Prompt, when given, the caption above the list. SelectedItem,
  ''' when it is one of Items, is preselected; otherwise nothing is.
  ''' </summary>
  Public Overloads Function ShowDialog(Owner As IWin32Window, Title As String, Items As String(), Optional Prompt As String = "", Optional SelectedItem As String = "") As DialogResult
    Me.Text = Title
    If Prompt <> "" Then GroupBox1.Text = Prompt
    ComboBox1.Items.AddRange(Items)
    If SelectedItem <> "" AndAlso ComboBox1.Items.Contains(SelectedItem) Then ComboBox1.SelectedItem = SelectedItem
    Return ShowDialog(Owner)
  End Function

  Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
    ' With nothing selected OK does nothing, so the dialog stays open.
    If Me.ComboBox1.SelectedItem IsNot Nothing Then
      Me.DialogResult = Windows.Forms.DialogResult.OK
      Me.Close()

    End If
  End Sub


End Class

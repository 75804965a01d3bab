' A dialog for picking one entry from a list box; it closes with OK only while an entry is
' selected.
Imports System.ComponentModel
Public Class frmTool_GetFromList

  Sub New()

    ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
    InitializeComponent()
    V3D.Translator.TranslateForm(Me)

    ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    ListBox1.BackColor = Globals.Colors.ListBoxBackColor
    ListBox1.ForeColor = Globals.Colors.ListBoxForeColor
    ListBox1.Font = Globals.Fonts.MidFont
  End Sub

  Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
    If Me.ListBox1.SelectedItem IsNot Nothing Then
      Me.DialogResult = Windows.Forms.DialogResult.OK
      Me.Close()
    End If
  End Sub

  Private Sub ListBox1_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseDoubleClick
    ' Double-click reuses the OK handler, so the same selection check applies.
    btnOK_Click(Nothing, Nothing)
  End Sub
End Class

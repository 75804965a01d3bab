' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Picks the team member (choreographer) who works on the project. On OK the chosen member is
''' the project's current choreographer; the caller then raises the user change.
''' </summary>
Public Class frmTeamLogin

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        ListBox1.DisplayMember = "Name"
        For Each member As TChoreographer In Core.Session.Project.AllChoreographer
            ListBox1.Items.Add(member)
        Next
        ListBox1.SelectedItem = Core.Session.Project.CurrentChoreographer
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' With no member selected OK does nothing, so the dialog stays open.
        If ListBox1.SelectedItem Is Nothing Then Exit Sub
        Core.Session.Project.CurrentChoreographer = DirectCast(ListBox1.SelectedItem, TChoreographer)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        btnOK.PerformClick()
    End Sub

End Class

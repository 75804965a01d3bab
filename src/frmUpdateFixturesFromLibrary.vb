' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Lists the project's fixtures; Update renews the checked ones from their asset library
''' definitions through the project, then reports the changed patch.
''' </summary>
Public Class frmUpdateFixturesFromLibrary

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        CheckedListBox1.DisplayMember = "Name"
        For Each fixture As V3D.Objects.TFixture In Core.Session.Project.AllFixtures
            CheckedListBox1.Items.Add(fixture, True)
        Next
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        Dim fixtures As New List(Of V3D.Objects.TFixture)
        For Each fixture As V3D.Objects.TFixture In CheckedListBox1.CheckedItems
            fixtures.Add(fixture)
        Next
        If fixtures.Count = 0 Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        Core.Session.Project.UpdateFixturesFromLibrary(fixtures)
        Cursor.Current = Cursors.Default

        TEvent.Raise_DoPatchWasChanged(Me)
        DialogResult = DialogResult.OK
    End Sub

End Class

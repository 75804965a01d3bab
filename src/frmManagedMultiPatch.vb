' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Shows the project's current patch: every fixture with its DMX universe and start address and
''' whether it is patched. Update takes the patch over from the fixtures as they are now.
''' </summary>
Public Class frmManagedMultiPatch

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        FillList()
    End Sub

    Private Sub FillList()
        ListView1.BeginUpdate()
        ListView1.Items.Clear()
        For Each item As TPatchInfoFixtureItem In Core.Session.Project.MultiPatch.CurrentPatch.Items
            Dim name As String = If(item.Fixture Is Nothing, item.FixtureGUID.ToString, item.Fixture.Name)
            Dim row As New ListViewItem(name)
            ' Universes are shown counting from 1; the patch counts them from 0 (as TDMXAddress does).
            row.SubItems.Add(If(item.IsPatched, CStr(item.dmxLine + 1), ""))
            row.SubItems.Add(If(item.IsPatched, CStr(item.dmxChan), ""))
            row.SubItems.Add(If(item.IsPatched, "Yes", "No"))
            ListView1.Items.Add(row)
        Next
        ListView1.EndUpdate()
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        Core.Session.Project.FixturePatchManager.UpdateCurrentMultiPatch()
        FillList()
    End Sub

End Class

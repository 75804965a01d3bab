' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Adds, renames and deletes the project's team members (choreographers). Members that may not
''' be deleted (the public workspace) stay; deleting the current member logs in the public user.
''' </summary>
Public Class frmTeamManager

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        ListBox1.DisplayMember = "Name"
        FillList()
    End Sub

    Private Sub FillList()
        ListBox1.Items.Clear()
        For Each member As TChoreographer In Core.Session.Project.AllChoreographer
            ListBox1.Items.Add(member)
        Next
    End Sub

    Private ReadOnly Property SelectedMember As TChoreographer
        Get
            Return TryCast(ListBox1.SelectedItem, TChoreographer)
        End Get
    End Property

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If SelectedMember IsNot Nothing Then txtName.Text = SelectedMember.Name
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If txtName.Text.Trim = "" Then Exit Sub
        Dim member As New TChoreographer
        member.Name = txtName.Text.Trim
        Core.Session.Project.AllChoreographer.Add(member)
        FillList()
        ListBox1.SelectedItem = member
    End Sub

    Private Sub btnRename_Click(sender As Object, e As EventArgs) Handles btnRename.Click
        Dim member = SelectedMember
        If member Is Nothing OrElse txtName.Text.Trim = "" Then Exit Sub
        member.Name = txtName.Text.Trim
        FillList()
        ListBox1.SelectedItem = member
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim member = SelectedMember
        If member Is Nothing Then Exit Sub
        If Not member.AllowDelete OrElse member.IsPublicUser Then
            MsgBox("This team member can't be deleted.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MsgBox("Delete " & member.Name & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub

        Core.Session.Project.AllChoreographer.Remove(member)
        ' The member's show file in the open project would bring it back when the project is saved and opened again.
        IO.File.Delete(IO.Path.Combine(Globals.Folders.Path_CurrentProject.FullName, "Showfiles", member.GUID.ToString + ".cfo"))
        If Core.Session.Project.CurrentChoreographer Is member Then
            Core.Session.Project.CurrentChoreographer = Core.GUIActionControl.GetPublicUser()
            TEvent.Raise_AfterUserChange(Me)
        End If
        FillList()
    End Sub

End Class

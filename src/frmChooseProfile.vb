' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Picks one of the project's profiles (its TProfile show content objects). New adds a profile to
''' the project, Edit opens the profile editor. On OK, SelectedProfile is the chosen one.
''' </summary>
Public Class frmChooseProfile

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        ListBox1.DisplayMember = "Name"
        For Each obj As Object In Core.Session.Project.AllShowContentObjects
            If TypeOf obj Is TProfile Then ListBox1.Items.Add(obj)
        Next
    End Sub

    ''' <summary>
    ''' Set before showing to preselect a profile; after OK the profile the user chose.
    ''' </summary>
    Public Property SelectedProfile As TProfile
        Get
            Return TryCast(ListBox1.SelectedItem, TProfile)
        End Get
        Set(value As TProfile)
            If value IsNot Nothing AndAlso ListBox1.Items.Contains(value) Then
                ListBox1.SelectedItem = value
            Else
                ListBox1.SelectedIndex = -1
            End If
        End Set
    End Property

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Dim profile As New TProfile
        profile.Name = "Profile " & (ListBox1.Items.Count + 1)
        Core.Session.Project.AllShowContentObjects.Add(profile)
        ListBox1.Items.Add(profile)
        ListBox1.SelectedItem = profile
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        If SelectedProfile Is Nothing Then Exit Sub
        Dim dlg As New dlgPropertyProfileEditor
        dlg.ShowDialog(Me, SelectedProfile)
        ' The name may have changed; the list shows it again.
        ListBox1.Items(ListBox1.SelectedIndex) = ListBox1.SelectedItem
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' With no profile selected OK does nothing, so the dialog stays open.
        If SelectedProfile Is Nothing Then Exit Sub
        DialogResult = DialogResult.OK
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        btnOK.PerformClick()
    End Sub

End Class

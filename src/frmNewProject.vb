' The program's own dialog, missing from the sources: a working replacement.
Imports System.IO

''' <summary>
''' Asks for the new project's name and the folder to put it in. On OK the project folder
''' (location\name) exists and ProjectFolder holds its full path; the caller names the project
''' file after that folder.
''' </summary>
Public Class frmNewProject

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        Try
            txtLocation.Text = Globals.Folders.Path_AllProjects.FullName
        Catch
            txtLocation.Text = ""
        End Try
    End Sub

    Private _ProjectFolder As String = ""

    ''' <summary>
    ''' The full path of the project folder, set when the dialog closes with OK.
    ''' </summary>
    Public ReadOnly Property ProjectFolder As String
        Get
            Return _ProjectFolder
        End Get
    End Property

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Dim dlg As New FolderBrowserDialog
        If Directory.Exists(txtLocation.Text) Then dlg.SelectedPath = txtLocation.Text
        If dlg.ShowDialog(Me) = DialogResult.OK Then txtLocation.Text = dlg.SelectedPath
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim name As String = txtName.Text.Trim
        If name = "" OrElse name.IndexOfAny(Path.GetInvalidFileNameChars) >= 0 Then
            MsgBox("Please enter a valid project name.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If txtLocation.Text.Trim = "" Then
            MsgBox("Please choose the folder for the project.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim folder As New DirectoryInfo(Path.Combine(txtLocation.Text.Trim, name))
        ' An existing project of this name is never overwritten.
        If File.Exists(Path.Combine(folder.FullName, folder.Name + ".depence")) Then
            MsgBox("A project of this name exists already in this folder.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Try
            If Not folder.Exists Then folder.Create()
        Catch ex As Exception
            MsgBox("The project folder can't be created: " & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        _ProjectFolder = folder.FullName
        DialogResult = DialogResult.OK
    End Sub

End Class

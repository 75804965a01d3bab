' The program's own window, missing from the sources: a working replacement.

''' <summary>
''' The start page docked in the main window while no project is open: it creates a new project
''' or opens one through the program's own actions, or opens one of the projects used last
''' (newest first). It hides itself once a project is loaded;
''' the main window closes it when it shows a new one.
''' </summary>
Public Class frmProjectBrowser

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
        lstRecentProjects.Items.AddRange(Globals.ProjectBrowserInfo.LastProjects.ToArray())

        AddHandler TEvent.AfterLoadProject, AddressOf AfterLoadProject
    End Sub

    ''' <summary>
    ''' Asks for the window without a caption. The DockPanel Suite used here draws a document
    ''' with its tab only and has no such switch, so the value is only kept.
    ''' </summary>
    Public Property HideCaption As Boolean = False

    Private Sub AfterLoadProject(sender As Object)
        If IsDisposed Then Exit Sub
        If InvokeRequired Then
            BeginInvoke(New MethodInvoker(AddressOf Hide))
        Else
            Hide()
        End If
    End Sub

    Private Sub frmProjectBrowser_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler TEvent.AfterLoadProject, AddressOf AfterLoadProject
    End Sub

    Private Sub btnNewProject_Click(sender As Object, e As EventArgs) Handles btnNewProject.Click
        Core.GUIActionControl.NewProject()
    End Sub

    Private Sub btnOpenProject_Click(sender As Object, e As EventArgs) Handles btnOpenProject.Click
        Core.GUIActionControl.OpenProjectFromDialog()
    End Sub

    ''' <summary>
    ''' Opens the picked project as File > Open does with the file the user chose.
    ''' </summary>
    Private Sub lstRecentProjects_DoubleClick(sender As Object, e As EventArgs) Handles lstRecentProjects.DoubleClick
        Dim projectFile = TryCast(lstRecentProjects.SelectedItem, IO.FileInfo)
        If projectFile Is Nothing Then Exit Sub
        Globals.GlobalSettings.setting_Globals.Flag_SavedOnPreSaveFolder = False
        Globals.ProjectBrowserInfo.AddLastUsedProject(projectFile)
        Core.GUIActionControl.OpenRecentProject(projectFile)
    End Sub

End Class

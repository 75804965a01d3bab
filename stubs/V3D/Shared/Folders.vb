' Working replacement for the engine's folder list (Globals.Folders): creates the program's folders
' under the user's application-data folder and hands them back; keeps the open project's folder.
Imports System.IO

Namespace Globals

    Public Module Folders

        Private mProjectFinal As DirectoryInfo

        ' The project folder saved from before a save moved it (Nothing: nothing to copy).
        Public Property TempOldProjectPath As DirectoryInfo

        Private ReadOnly Property BasePath As String
            Get
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Depence2")
            End Get
        End Property

        ' The folder under the base folder, created if it is missing.
        Private Function Folder(ParamArray parts As String()) As DirectoryInfo
            Dim d As New DirectoryInfo(Path.Combine(BasePath, Path.Combine(parts)))
            If Not d.Exists Then d.Create()
            d.Refresh()
            Return d
        End Function

        ' Creates all the program's folders; False if that fails.
        Public Function InitFolders() As Boolean
            Try
                For Each d In {Path_ApplicationSettings, Path_LogFiles, Path_AllProjects, Path_AllLibrarys,
                               Path_FactoryLibrary, Path_FactoryLibrary_Files, Path_Carallon, Path_Certificates,
                               Path_CurrentOpenAssets, Path_CurrentProject, Path_CurrentProjectPreSaveFolder,
                               Path_DefaultWorkspace, Path_UserWorkspace, Path_EngineResources, Path_FeatureImages,
                               Path_LanguageFile, Path_ProjectBackup, Path_Temp_V3D, Path_TerrainPattern}
                Next
                Return True
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Return False
            End Try
        End Function

        ' Sets the folder the open project is saved in.
        Public Sub SetCurrentProjectPath(folderPath As String)
            mProjectFinal = New DirectoryInfo(folderPath)
        End Sub

        ' Copies a folder with all its files and subfolders, overwriting files of the same name; the
        ' subfolders are those it had before the copy, so a destination inside it is not copied into itself.
        Public Sub CopyFolder(source As DirectoryInfo, destination As DirectoryInfo)
            Dim folders = source.GetDirectories
            If Not destination.Exists Then destination.Create()
            For Each f In source.GetFiles
                f.CopyTo(Path.Combine(destination.FullName, f.Name), True)
            Next
            For Each d In folders
                CopyFolder(d, New DirectoryInfo(Path.Combine(destination.FullName, d.Name)))
            Next
        End Sub

        ' The folder the open project is saved in (not created here).
        Public ReadOnly Property Path_CurrentProjectFinal As DirectoryInfo
            Get
                If mProjectFinal Is Nothing Then Return Path_AllProjects
                Return New DirectoryInfo(mProjectFinal.FullName)
            End Get
        End Property

        Public ReadOnly Property File_Depence_Project As FileInfo
            Get
                Return New FileInfo(Path.Combine(Path_CurrentProjectFinal.FullName, "project.depence"))
            End Get
        End Property

        ' The open project is unpacked into this working folder.
        Public ReadOnly Property Path_CurrentProject As DirectoryInfo
            Get
                Return Folder("Temp", "CurrentProject")
            End Get
        End Property

        Public ReadOnly Property Path_CurrentProject3DContent As DirectoryInfo
            Get
                Return Folder("Temp", "CurrentProject", "3DContent")
            End Get
        End Property

        Public ReadOnly Property File_Depence_ProjectXML As FileInfo
            Get
                Return New FileInfo(Path.Combine(Path_CurrentProject.FullName, "project.xml"))
            End Get
        End Property

        Public ReadOnly Property Path_CurrentProjectPreSaveFolder As DirectoryInfo
            Get
                Return Folder("Temp", "PreSave")
            End Get
        End Property

        Public ReadOnly Property Path_CurrentOpenAssets As DirectoryInfo
            Get
                Return Folder("Temp", "OpenAssets")
            End Get
        End Property

        Public ReadOnly Property Path_Temp_V3D As DirectoryInfo
            Get
                Return Folder("Temp", "V3D")
            End Get
        End Property

        Public ReadOnly Property Path_ApplicationSettings As DirectoryInfo
            Get
                Return Folder("Settings")
            End Get
        End Property

        Public ReadOnly Property Path_LogFiles As DirectoryInfo
            Get
                Return Folder("Logs")
            End Get
        End Property

        Public ReadOnly Property Path_AllProjects As DirectoryInfo
            Get
                Return Folder("Projects")
            End Get
        End Property

        Public ReadOnly Property Path_ProjectBackup As DirectoryInfo
            Get
                Return Folder("Backup")
            End Get
        End Property

        Public ReadOnly Property Path_AllLibrarys As DirectoryInfo
            Get
                Return Folder("Library")
            End Get
        End Property

        Public ReadOnly Property Path_FactoryLibrary As DirectoryInfo
            Get
                Return Folder("Library", "Factory")
            End Get
        End Property

        Public ReadOnly Property Path_FactoryLibrary_Files As DirectoryInfo
            Get
                Return Folder("Library", "Factory", "Files")
            End Get
        End Property

        Public ReadOnly Property Path_Carallon As DirectoryInfo
            Get
                Return Folder("Carallon")
            End Get
        End Property

        Public ReadOnly Property Path_Certificates As DirectoryInfo
            Get
                Return Folder("Certificates")
            End Get
        End Property

        ''' <summary>The default workspace layouts ship with the program, beside it.</summary>
        Public ReadOnly Property Path_DefaultWorkspace As DirectoryInfo
            Get
                Return New DirectoryInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Workspaces"))
            End Get
        End Property

        Public ReadOnly Property Path_UserWorkspace As DirectoryInfo
            Get
                Return Folder("Workspaces", "User")
            End Get
        End Property

        ''' <summary>The engine's resources (test scenes' maps and models) ship with the program, beside it.</summary>
        Public ReadOnly Property Path_EngineResources As DirectoryInfo
            Get
                Return New DirectoryInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EngineResources"))
            End Get
        End Property

        Public ReadOnly Property Path_FeatureImages As DirectoryInfo
            Get
                Return Folder("FeatureImages")
            End Get
        End Property

        Public ReadOnly Property Path_LanguageFile As DirectoryInfo
            Get
                Return Folder("Language")
            End Get
        End Property

        Public ReadOnly Property Path_TerrainPattern As DirectoryInfo
            Get
                Return Folder("TerrainPatterns")
            End Get
        End Property

    End Module

End Namespace

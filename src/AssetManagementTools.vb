Imports V3D.Core
Imports System.Net
Imports System.IO
Imports Rentelin.Shared

Public Class AssetManagementTools
    ' The transfers show no progress dialog (showUI False): Mono's My.Computer.Network throws building it.
    Public Const Timeout As Integer = 60000
    <V3D.LocalizedField>
    Private Const AlreadyOpenedMessage As String = "You have already opened this Asset!"
    ''' <summary>
    ''' Copies a server file to a new server name by downloading it into the system temp folder
    ''' under DestFilename and uploading that copy. It returns False, after showing the error text,
    ''' when any transfer throws, and returns False without a message when the download leaves no
    ''' file. The temp copy is deleted only after the upload succeeds.
    ''' </summary>
    Public Shared Function DublicateAsset(dataBase As DBEngine, SourceFilename As String, DestFilename As String) As Boolean
        Dim text As String = "ftp://assetuser@ftp.example/library_files/" & SourceFilename
        Dim FTPAccess As TFTPAccess = DataBaseAction.GetFTPAccess(dataBase)

        Dim DestFile As New FileInfo(System.IO.Path.Combine(System.IO.Path.GetTempPath(), DestFilename))
        Try
            ' The final True lets the download overwrite a temp file of the same name left from an
            ' earlier run.
            My.Computer.Network.DownloadFile(text, DestFile.FullName, FTPAccess.Username, FTPAccess.Password, False, Timeout, True)

            If Not DestFile.Exists Then Return False

            Dim DestNewURL As String = "ftp://assetuser@ftp.example/library_files/" & DestFilename

            My.Computer.Network.UploadFile(DestFile.FullName, DestNewURL, FTPAccess.Username, FTPAccess.Password, False, Timeout)
            ' When the upload throws, control jumps to the Catch before this line, so the temp
            ' copy stays in the temp folder.
            DestFile.Delete()


        Catch ex As System.Exception
            Core.ShowError(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Downloads the asset's server file into the open-assets folder, named AssetName plus the
    ''' extension of the stored Filename. For example, Filename "abc.pkg" with AssetName "Chair"
    ''' gives "Chair.pkg". DestFile is assigned before any check, so the caller receives the target
    ''' path even when False is returned.
    ''' </summary>
    Public Shared Function DownloadAsset(dataBase As DBEngine, Asset As TDatabaseAsset, ByRef DestFile As System.IO.FileInfo) As Boolean
        Dim text As String = "ftp://assetuser@ftp.example/library_files/" & Asset.Filename
        Dim FTPAccess As TFTPAccess = DataBaseAction.GetFTPAccess(dataBase)


        ' Only the Extension of this FileInfo is used, to carry the server file's extension over
        ' to the local name.
        Dim FileDateOld = New FileInfo(Asset.Filename)
        DestFile = New FileInfo(System.IO.Path.Combine(Globals.Folders.Path_CurrentOpenAssets.FullName, Asset.AssetName & FileDateOld.Extension))
        ' An existing local copy is treated as the asset already being open, so the download is
        ' refused and that file is not overwritten.
        If DestFile.Exists Then
            Core.ShowError(AlreadyOpenedMessage, MsgBoxStyle.OkOnly, Nothing)
            Return False
        End If

        Try
            My.Computer.Network.DownloadFile(text, DestFile.FullName, FTPAccess.Username, FTPAccess.Password, False, Timeout, True)
        Catch ex As System.Exception
            Core.ShowError(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            Return False
        End Try

        ' Refresh is needed because the Exists check above cached the state from before the
        ' download, and would otherwise still report False.
        DestFile.Refresh()

        If DestFile.Exists Then Return True

        Return False

    End Function

    ''' <summary>
    ''' Sends an FTP DELE for the named file and returns True only when the server answers without
    ''' throwing. Any failure, such as a missing file or rejected credentials, returns False with no
    ''' message shown.
    ''' </summary>
    Public Shared Function DeleteAssetFile(dataBase As DBEngine, Filename As String) As Boolean
        Dim FTPAccess As TFTPAccess = DataBaseAction.GetFTPAccess(dataBase)

        Dim text As String = "ftp://assetuser@ftp.example/library_files/" & Filename
        Dim ftpUri As New Uri(text)
        Dim userName As String = FTPAccess.Username
        Dim password As String = FTPAccess.Password

        Try
            If ftpUri.Scheme <> Uri.UriSchemeFtp Then
                Return False
            End If

            Dim request As FtpWebRequest = DirectCast(WebRequest.Create(ftpUri), FtpWebRequest)
            request.Credentials = New NetworkCredential(userName, password)
            request.Method = "DELE"

            Dim response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)
            ' Only the success of the command matters, so the response is closed at once.
            response.Close()

            Return True
        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Lists the library folder with NLST and returns one entry per line. It returns an empty list
    ''' when the URI is not FTP and Nothing after an FTP error, so callers must handle both cases.
    ''' </summary>
    Public Shared Function GetAllExistingFiles(dataBase As DBEngine) As List(Of String)

        Dim FTPAccess As TFTPAccess = DataBaseAction.GetFTPAccess(dataBase)

        Dim text As String = "ftp://assetuser@ftp.example/library_files/"
        Dim ftpUri As New Uri(text)
        Dim userName As String = FTPAccess.Username
        Dim password As String = FTPAccess.Password

        Dim ExistingFiles As New List(Of String)

        Try
            If ftpUri.Scheme <> Uri.UriSchemeFtp Then
                Return ExistingFiles
            End If

            Dim request As FtpWebRequest = DirectCast(WebRequest.Create(ftpUri), FtpWebRequest)
            request.Credentials = New NetworkCredential(userName, password)
            request.Method = "NLST"

            Dim Output As String
            Using response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)
                Dim store As Stream = response.GetResponseStream()

                Using reader As StreamReader = New StreamReader(store)
                    Output = reader.ReadToEnd()
                End Using
            End Using

            ' NLST output is separated by CRLF, and RemoveEmptyEntries drops the empty piece after
            ' the trailing line break.
            ExistingFiles.AddRange(Output.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries))

            Return ExistingFiles

        Catch ex As Exception

            Core.ShowError("FTP Error: " & ex.Message, MsgBoxStyle.OkOnly, Nothing)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Uploads the local file as LibraryGUID plus the file's own extension, then stores that name
    ''' and size in the database record and clears LockedFrom, which releases the lock. For example,
    ''' GUID "x" with file "Chair.pkg" gives server file "x.pkg". If the upload fails, the record is
    ''' left unchanged.
    ''' </summary>
    Public Shared Function UploadAssetAndUnlock(dataBase As DBEngine, AssetFile As FileInfo, LibraryGUID As String, Optional DeleteOriginal As Boolean = True) As Boolean
        Dim FTPAccess As TFTPAccess = DataBaseAction.GetFTPAccess(dataBase)
        Dim ServerFileName As String = LibraryGUID & AssetFile.Extension
        Dim text As String = "ftp://assetuser@ftp.example/library_files/" & ServerFileName

        Try
            My.Computer.Network.UploadFile(AssetFile.FullName, text, FTPAccess.Username, FTPAccess.Password, False, Timeout)
        Catch ex As Exception
            Core.ShowError(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            Return False
        End Try

        ' The record is only updated after a successful upload, so it never names a server file
        ' that failed to arrive.
        Dim DBEntry As TDatabaseAsset = DataBaseAction.LoadAsset(dataBase, LibraryGUID)
        DBEntry.Filename = ServerFileName
        DBEntry.LockedFrom = ""
        DBEntry.Filesize = AssetFile.Length
        DataBaseAction.SaveAsset(dataBase, DBEntry)

        ' ImportAssetFromFile passes False here, so the user's source file survives the import.
        If DeleteOriginal Then
            AssetFile.Delete()
        End If

        Return True

    End Function

    ''' <summary>
    ''' Makes the same database update as UploadAssetAndUnlock, including unlocking the record. The
    ''' difference is that the file is copied into the system temp folder under the server name
    ''' instead of being sent to FTP.
    ''' </summary>
    Public Shared Function CopyToTemp(dataBase As DBEngine, AssetFile As FileInfo, LibraryGUID As String, Optional DeleteOriginal As Boolean = True) As Boolean
        Dim FTPAccess = DataBaseAction.GetFTPAccess(dataBase)
        Dim ServerFileName As String = LibraryGUID & AssetFile.Extension


        Try
            ' OnlyErrorDialogs shows the system dialog only for errors, and DoNothing means
            ' cancelling that dialog raises no exception.
            My.Computer.FileSystem.CopyFile(AssetFile.FullName, System.IO.Path.Combine(System.IO.Path.GetTempPath(), ServerFileName), FileIO.UIOption.OnlyErrorDialogs, FileIO.UICancelOption.DoNothing)
        Catch ex As Exception
            Core.ShowError(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            Return False
        End Try

        Dim DBEntry As TDatabaseAsset = DataBaseAction.LoadAsset(dataBase, LibraryGUID)
        DBEntry.Filename = ServerFileName
        DBEntry.LockedFrom = ""
        DBEntry.Filesize = AssetFile.Length
        DataBaseAction.SaveAsset(dataBase, DBEntry)

        Return True

    End Function


    ''' <summary>
    ''' Reads the package header of a local file to get its LibraryGUID, then loads the database
    ''' record with that GUID.
    ''' </summary>
    Public Shared Function GetDatabaseEntryFromFile(dataBase As DBEngine, AFilename As String) As TDatabaseAsset
        Dim PackageFile = V3D.TPackageFile.ReadPackageInfoFromFile(AFilename, False)
        Return DataBaseAction.LoadAsset(dataBase, PackageFile.LibraryGUID)

    End Function

    ''' <summary>
    ''' Maps the asset type GUID to a package type. An unrecognised GUID leaves PackageType as a new
    ''' PackageInfo holds it, whereas GetPackageInfoFromAssetTypeGUID falls back to Module.
    ''' </summary>
    Public Shared Function GetPackageInfoFromDatabaseEntry(Asset As TDatabaseAsset) As V3D.PackageInfo
        Dim PackageInfo = New V3D.PackageInfo
        ' These four GUIDs must match the ones in GetPackageInfoFromAssetTypeGUID and
        ' ImportAssetFromFile, or the mappings will disagree.
        Select Case Asset.AssetTypeGUID
            Case "54269a6c-aea5-4a8e-bcb3-63a12965a4c8"
                PackageInfo.PackageType = V3D.PackageType.Module
            Case "6eb92baf-1f78-41c3-be94-d7b40b12b55a"
                PackageInfo.PackageType = V3D.PackageType.Thumbnail
            Case "4f73beeb-b358-4426-be27-3751524dca4c"
                PackageInfo.PackageType = V3D.PackageType.Block
            Case "a3771bf5-57e1-4b0d-914d-67315f1bba9a"
                PackageInfo.PackageType = V3D.PackageType.MaterialLibrary
        End Select

        PackageInfo.LibraryGUID = Asset.LibraryGUID

        Return PackageInfo
    End Function

    ''' <summary>
    ''' Uses the same mapping as GetPackageInfoFromDatabaseEntry but returns Module for any
    ''' unrecognised GUID.
    ''' </summary>
    Public Shared Function GetPackageInfoFromAssetTypeGUID(GUID As String) As V3D.PackageType

        Select Case GUID
            Case "54269a6c-aea5-4a8e-bcb3-63a12965a4c8"
                Return V3D.PackageType.Module
            Case "6eb92baf-1f78-41c3-be94-d7b40b12b55a"
                Return V3D.PackageType.Thumbnail
            Case "4f73beeb-b358-4426-be27-3751524dca4c"
                Return V3D.PackageType.Block
            Case "a3771bf5-57e1-4b0d-914d-67315f1bba9a"
                Return V3D.PackageType.MaterialLibrary
            Case Else
                Return V3D.PackageType.Module
        End Select

    End Function

    ''' <summary>
    ''' Creates a database record for a package file, optionally files it under a category named
    ''' after the manufacturer, uploads the file and logs a creation history event. The record is
    ''' saved before the upload because UploadAssetAndUnlock loads it by GUID, and it is deleted
    ''' again if the upload fails.
    ''' </summary>
    Public Shared Sub ImportAssetFromFile(dataBase As DBEngine, File As FileInfo, ParentCategoryGUID As String, BuildSubFolders As Boolean, Optional SkipMessages As Boolean = False)
        Dim FileInfo = V3D.TPackageFile.ReadPackageInfoFromFile(File.FullName, True)

        ' Without a LibraryGUID there is no key for the record or for the server file name, so the
        ' import stops after only a logged warning.
        If FileInfo.LibraryGUID = String.Empty Then
            Core.LogWarning("This Asset does not have a valid LibraryGUID!")
            Exit Sub
        End If

        Dim NewAsset = New TDatabaseAsset(FileInfo.LibraryGUID)

        ' For a package type not listed here, AssetTypeGUID is not assigned.
        Select Case FileInfo.PackageType
            Case V3D.PackageType.Module
                NewAsset.AssetTypeGUID = "54269a6c-aea5-4a8e-bcb3-63a12965a4c8"
            Case V3D.PackageType.Thumbnail
                NewAsset.AssetTypeGUID = "6eb92baf-1f78-41c3-be94-d7b40b12b55a"
            Case V3D.PackageType.Block
                NewAsset.AssetTypeGUID = "4f73beeb-b358-4426-be27-3751524dca4c"
            Case V3D.PackageType.MaterialLibrary
                NewAsset.AssetTypeGUID = "a3771bf5-57e1-4b0d-914d-67315f1bba9a"
        End Select

        Dim ActiveCategory = ParentCategoryGUID

        If BuildSubFolders Then
            ' When no category with the manufacturer name is found under the parent, a new
            ' category with a fresh GUID is created there and used. Otherwise ActiveCategory keeps
            ' whatever the lookup leaves in it.
            If Not DataBaseAction.GetCategoryByName(dataBase, FileInfo.AssetManufacturer, ActiveCategory, ParentCategoryGUID) Then
                ActiveCategory = Guid.NewGuid.ToString
                DataBaseAction.CreateCategory(dataBase, ActiveCategory, ParentCategoryGUID, FileInfo.AssetManufacturer)
            End If
        End If

        Dim localTAssetName As String = FileInfo.AssetName
        ' MD 2へのインポート中に発生するエラー回避対応(「'」があるとエラーになる)
        localTAssetName = Replace(localTAssetName, "'", "")
        NewAsset.AssetName = localTAssetName
        ' ここまで MD 2へのインポート中に発生するエラー回避対応

        NewAsset.CategoryGUID = ActiveCategory
        NewAsset.EditStateGUID = "cbdb614e-9313-4d41-a80c-7baef7e8645e"
        NewAsset.VisibleFor = Rentelin.Cloud.AssetLibrary.AssetVisibleFor.Public
        NewAsset.CarallonIdent = FileInfo.CarallonId

        DataBaseAction.SaveAsset(dataBase, NewAsset)
        ' False keeps the imported source file on disk.
        If UploadAssetAndUnlock(dataBase, File, NewAsset.LibraryGUID, False) Then

            Dim event_ = New THistoryEvent
            event_.Description = "Initially Uploaded"
            event_.EventType = HistoryEventType.pCreation
            event_.EventDate = Now
            event_.UserItent = Core.AssetBuilderUser.GUID
            event_.LibraryGUID = NewAsset.LibraryGUID
            DataBaseAction.AddHistoryEntry(dataBase, NewAsset.LibraryGUID, event_)

            ' SkipMessages suppresses only this success message; the error message below is always
            ' shown.
            If Not SkipMessages Then
                Core.ShowMessage("Your Asset was successfully uploaded.", "Upload Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Else
            ' Removes the record saved above, so a failed upload leaves no entry pointing at a
            ' missing server file.
            DataBaseAction.DeleteAsset(dataBase, NewAsset.LibraryGUID)
            Core.ShowMessage("An error occurs while uploading.", "Upload Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub
End Class

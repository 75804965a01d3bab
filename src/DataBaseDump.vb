Imports V3D.Core
Imports System.IO
Imports Rentelin.Shared

''' <summary>
''' Builds a SQLite release file holding the exportable assets, the categories they sit in and a
''' version row, and publishes release data. OnlineCategories is shared state filled by
''' CreateSQLDump and read by AddSubFolder.
''' </summary>
Public Class DatabaseDump

    ''' <summary>
    ''' Maps each category GUID to its parent GUID, which is empty for a root. It must be filled
    ''' before AddSubFolder runs.
    ''' </summary>
    Public Shared OnlineCategories As Dictionary(Of String, String)

    ''' <summary>
    ''' Adds a category and each of its ancestors to Categories, OR-ing the asset's visibility into
    ''' each entry so that every category records all visibilities found beneath it. For example,
    ''' assets with VisibleFor 1 and 2 in one branch leave 3 on every shared ancestor. The recursion
    ''' stops at an empty parent or at a GUID that is not in OnlineCategories.
    ''' </summary>
    Private Shared Sub AddSubFolder(dataBase As DBEngine, CategoryGUID As String, Categories As Dictionary(Of String, Integer), Visibility As Integer)

        If Categories.ContainsKey(CategoryGUID) Then
            Categories(CategoryGUID) = Categories(CategoryGUID) Or Visibility
        Else
            Categories(CategoryGUID) = Visibility
        End If

        If OnlineCategories.ContainsKey(CategoryGUID) Then
            Dim ParentGUID = OnlineCategories(CategoryGUID)
            If ParentGUID <> "" Then
                AddSubFolder(dataBase, ParentGUID, Categories, Visibility)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes any old file, buffers category parents, then reads the assets with their newest
    ''' history date and category level. It inserts the kept assets, then the categories they reach,
    ''' then the version row. Finally closes the connection even when a step throws, and the
    ''' exception still propagates; otherwise True is returned.
    ''' </summary>
    Public Shared Function CreateSQLDump(dataBase As DBEngine, Where As String, AFilename As String, ReleaseDate As DateTime, Version As String) As Boolean
        TCommand.CurrentProgress = "Create SQL Dump..."

        Dim DestDump = New FileInfo(AFilename)
        ' The old file must go, because CREATE TABLE fails on a database that already has these
        ' tables.
        If DestDump.Exists Then
            DestDump.Delete()
            DestDump.Refresh()
        End If

        Dim Categories As DataTable
        Dim AssetTable As DataTable
        Dim TransferCategories As Dictionary(Of String, Integer)
        Dim Dump As SQLite.SQLiteConnection
        Dim SQLiteCommand As String
        Dim Command As SQLite.SQLiteCommand


        TCommand.CurrentProgress = "Buffer Categories..."
        OnlineCategories = New Dictionary(Of String, String)
        Categories = dataBase.ReadTable("SELECT * FROM tblCategory")


        ' Dictionary.Add throws on a duplicate GUID, which aborts the dump before the file is
        ' created.
        For Each row In Categories.Rows
            Dim CategoryGUID = row("GUID").ToString
            Dim ParentGUID = row("ParentGUID").ToString
            OnlineCategories.Add(CategoryGUID, ParentGUID)
        Next

        ' The first subquery picks the newest history event for each asset, and the second picks
        ' the level of the asset's category, with a case-sensitive GUID match. Where is appended
        ' as raw SQL text, so it must be empty or a complete WHERE clause.
        Dim ReadAllCommand = "SELECT m.*, (SELECT event.Date FROM tblAssetHistory As event WHERE event.LibraryGUID= m.LibraryGUID ORDER BY Date DESC LIMIT 1) As LastEventDate,  
			(SELECT cat.Level FROM tblCategory as cat WHERE cat.GUID=m.CategoryGUID COLLATE 'latin1_general_cs') as ModuleLevel From tblAssetLibrary As m " & Where
        AssetTable = dataBase.ReadTable(ReadAllCommand)

        TransferCategories = New Dictionary(Of String, Integer)

        Dump = New SQLite.SQLiteConnection()
        Try

        Dump.ConnectionString = "Data Source=" & AFilename
        Dump.Open()
        SQLiteCommand = ""
        Dim CreateTblAssetLocal = New SQLite.SQLiteCommand(Dump)
        CreateTblAssetLocal.CommandText = "CREATE TABLE tblAssetLocal (LibraryGUID VARCHAR(45), Category VARCHAR(45), AssetName VARCHAR(255), AssetTypeName VARCHAR(255), Tags VARCHAR(255), Filename VARCHAR(255), LastChanged DATETIME, VisibleFor INT, ModuleLevel INT)"
        CreateTblAssetLocal.ExecuteNonQuery()
        CreateTblAssetLocal.Dispose()

        Dim InsertAssetLocal = New SQLite.SQLiteCommand(Dump)
        TCommand.CurrentProgress = "Fill Asset-Table..."

        Dim CurrentRowIndex = 0
        For Each row In AssetTable.Rows

            ' Progress runs from 0 to 100 across the rows, and Math.Max keeps the divisor at least
            ' 1. For example, 5 rows give 0, 25, 50, 75 and 100.
            TCommand.CurrentProgressPercent = CurrentRowIndex / Math.Max(AssetTable.Rows.Count - 1, 1) * 100
            CurrentRowIndex += 1

            Dim LibraryGUID As String = row("LibraryGUID").ToString
            Dim CategoryGUID As String = row("CategoryGUID").ToString
            Dim AssetName As String = row("AssetName").ToString
            Dim AssetTypeName As String = "NONE"
            Dim Tags As String = row("Tags").ToString
            Dim Filename As String = row("Filename").ToString
            Dim VisibleFor As Integer = row("VisibleFor")
            Dim LockedFrom As String = row("LockedFrom")
            Dim LastEventDate As String = row("LastEventDate").ToString
            Dim ModuleLevel As String = row("ModuleLevel").ToString

            ' Rows with this edit state, rows still locked by a user and rows without a server
            ' file are left out of the dump.
            If row("EditState").ToString = "455c9063-780b-41d5-8e2b-b6472ae85beb" Then Continue For
            If LockedFrom <> "" Then Continue For
            If Filename = "" Then Continue For

            ' An asset without any history event is reported to the user and skipped.
            If LastEventDate = "" Then
                LastEventDate = dataBase.ToDBDate(Now)
                Core.ShowMessage("Asset: " & AssetName & " does not have an History Event!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Continue For
            End If

            Dim ModuleLevelValue = 0

            ' A missing or non-numeric level leaves ModuleLevelValue at 0.
            Integer.TryParse(ModuleLevel, ModuleLevelValue)

            SQLiteCommand = "INSERT INTO tblAssetLocal (LibraryGUID, Category, AssetName, AssetTypeName, Tags, Filename, LastChanged, VisibleFor, ModuleLevel) values (@LibraryGUID, @Category, @AssetName, @AssetTypeName, @Tags, @Filename, @LastChanged, @VisibleFor, @ModuleLevel)"
            Command = New SQLite.SQLiteCommand(SQLiteCommand, Dump)
            Command.Parameters.AddWithValue("@LibraryGUID", LibraryGUID)
            Command.Parameters.AddWithValue("@Category", CategoryGUID)
            Command.Parameters.AddWithValue("@AssetName", AssetName)
            Command.Parameters.AddWithValue("@AssetTypeName", AssetTypeName)
            Command.Parameters.AddWithValue("@Tags", Tags)
            Command.Parameters.AddWithValue("@Filename", Filename)
            Command.Parameters.AddWithValue("@LastChanged", dataBase.ToDBDate(CDate(LastEventDate)))
            Command.Parameters.AddWithValue("@VisibleFor", CStr(VisibleFor))
            Command.Parameters.AddWithValue("@ModuleLevel", CStr(ModuleLevelValue))
            Command.ExecuteNonQuery()
            Command.Dispose()

            ' Only exported assets register their categories here, so TransferCategories decides
            ' which category rows are written below.
            AddSubFolder(dataBase, CategoryGUID, TransferCategories, VisibleFor)
        Next


        TCommand.CurrentProgress = "Fill Categories..."
        TCommand.CurrentProgressPercent = -1

        SQLiteCommand = "CREATE TABLE tblCategoriesLocal (GUID VARCHAR(45), ParentGUID VARCHAR(45), Category VARCHAR(255), ContainsType INT, Level INT)"
        Command = New SQLite.SQLiteCommand(SQLiteCommand, Dump)
        Command.ExecuteNonQuery()
        Command.Dispose()

        ' The category table is read again here to get names and levels. Only GUIDs collected in
        ' TransferCategories are written, and their OR-ed visibility is stored as ContainsType.
        Dim Categorie_Online As DataTable = dataBase.ReadTable("SELECT * FROM tblCategory")
        For Each Zeile In Categorie_Online.Rows
            If TransferCategories.ContainsKey(Zeile("GUID").ToString) Then
                Dim Guid As String = Zeile("GUID").ToString
                Dim ParentGUID As String = Zeile("ParentGUID").ToString
                Dim Category As String = Zeile("Category").ToString
                Dim ContainsType As Integer = TransferCategories(Guid)
                Dim CategoryLevel As Integer = Zeile("Level")

                SQLiteCommand = "INSERT INTO tblCategoriesLocal (GUID, ParentGUID, Category, ContainsType, Level) values (@GUID, @ParentGUID, @Category, @ContainsType, @Level)"
                Command = New SQLite.SQLiteCommand(SQLiteCommand, Dump)
                Command.Parameters.AddWithValue("@GUID", Guid)
                Command.Parameters.AddWithValue("@ParentGUID", ParentGUID)
                Command.Parameters.AddWithValue("@Category", Category)
                Command.Parameters.AddWithValue("@ContainsType", CStr(ContainsType))
                Command.Parameters.AddWithValue("@Level", CStr(CategoryLevel))
                Command.ExecuteNonQuery()
                Command.Dispose()

            End If


        Next

        TCommand.CurrentProgress = "Fill Version infos..."

        SQLiteCommand = "CREATE TABLE tblVersion (Version VARCHAR(255), ReleaseDate DATETIME)"
        Command = New SQLite.SQLiteCommand(SQLiteCommand, Dump)
        Command.ExecuteNonQuery()
        Command.Dispose()

        SQLiteCommand = "INSERT INTO tblVersion (Version, ReleaseDate) values (@Version, @ReleaseDate)"
        Command = New SQLite.SQLiteCommand(SQLiteCommand, Dump)
        Command.Parameters.AddWithValue("@Version", Version)
        Command.Parameters.AddWithValue("@ReleaseDate", dataBase.ToDBDate(ReleaseDate))
        Command.ExecuteNonQuery()
        Command.Dispose()


        Finally
        ' Beyond closing and disposing, forcing a collection and waiting for finalisers lets any
        ' pending SQLite finalisers run before the caller touches the file.
        Dump.Close()
        Dump.Dispose()
        Dump = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Overwrites the tblUpdate row with ID 0 with the version, the formatted release date and the
    ''' download link, and returns WriteCommand's result.
    ''' </summary>
    Public Shared Function WritePublicReleaseDate(dataBase As DBEngine, Version As String, ReleaseDate As DateTime, DownloadLink As String) As Boolean
        TCommand.CurrentProgress = "Update Release Date..."

        Dim command = "UPDATE tblUpdate SET Version='" & Version & "', ReleaseDate='" & dataBase.ToDBDate(ReleaseDate) & "', DownloadLink='" & DownloadLink & "' WHERE ID='0'"
        Return dataBase.WriteCommand(command)

    End Function

    ''' <summary>
    ''' Uploads the dump under its own file name to the release folder on the FTP server and returns
    ''' a boxed True or False, showing the error text on failure. The 500 passed here is a
    ''' connection timeout in milliseconds, much shorter than AssetManagementTools.Timeout.
    ''' </summary>
    Public Shared Function UploadDumpToServer(dataBase As DBEngine, AFilename As FileInfo) As Object
        TCommand.CurrentProgress = "Upload dump to Server..."

        Dim Uri As String = "ftp://assetuser@ftp.example/library_releases/" & AFilename.Name
        Dim FTPAccess As TFTPAccess = DataBaseAction.GetFTPAccess(dataBase)

        Try
            ' No progress dialog (showUI False): Mono's My.Computer.Network throws building it.
            My.Computer.Network.UploadFile(AFilename.FullName, Uri, FTPAccess.Username, FTPAccess.Password, False, 500)
        Catch ex As Exception
            Core.ShowError(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            Return False
        End Try

        Return True
    End Function

End Class

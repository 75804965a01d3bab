Imports System.IO
Imports Depence_2
Imports Rentelin.Shared
Imports Xunit

' The asset builders' library: categories, assets, users and work time in the MariaDB database
' that .ci/run starts (schema in src/Database), asset files on its local FTP server.
Public Class AssetLibraryTests

    ''' <summary>
    ''' This is the same database as the builder tests; each test writes through DataBaseAction and
    ''' reads the result back.
    ''' </summary>
    Private ReadOnly db As New DBEngine With {.ConnectionString = "Server=localhost;Port=3306;User ID=assetlib;Password=assetlib;Database=assetlib"}
    ''' <summary>
    ''' The GUID that the constructor stores as the edit state named 'New'; assets saved with it
    ''' refer to that row.
    ''' </summary>
    Private Const EditStateNew As String = "cbdb614e-9313-4d41-a80c-7baef7e8645e"

    ''' <summary>
    ''' Each test resets tblEditStates and tblAccess to one row each; other tables keep earlier
    ''' rows, so the tests use new GUIDs and count only rows under them.
    ''' </summary>
    Public Sub New()
        BehindTheCheck.Start()
        db.WriteCommand("DELETE FROM tblEditStates")
        db.WriteCommand("INSERT INTO tblEditStates (GUID, EditStateName) VALUES ('" & EditStateNew & "', 'New')")
        db.WriteCommand("DELETE FROM tblAccess")
        db.WriteCommand("INSERT INTO tblAccess (Server, Username, Password) VALUES ('ftp.example', 'assetuser', 'assetpass')")
        ' The certificate gets a fresh GUID with no user row until a test saves one under it, as
        ' the database window test does.
        Core.AssetBuilderUser = New AssetBuilderCertificate With {.GUID = Guid.NewGuid.ToString, .DB_ConnectionString = db.ConnectionString}
    End Sub

    <Fact>
    Public Sub CategoriesAreAddedRenamedMovedAndDeleted()
        Dim root As String = Guid.NewGuid.ToString, child As String = Guid.NewGuid.ToString
        ' An empty parent GUID makes a top-level category.
        Assert.True(DataBaseAction.CreateCategory(db, root, "", "Moving heads"))
        Assert.True(DataBaseAction.CreateCategory(db, child, "", "Spots"))
        ' The apostrophe checks that a name with a quote is stored and read back unchanged.
        Assert.True(DataBaseAction.RenameCategory(db, child, "Spot's"))
        Assert.Equal("Spot's", DataBaseAction.GetCategoryName(db, child))
        Assert.True(DataBaseAction.WriteCategoryParentGUID(db, child, root))
        ' After the move, root has exactly this one child; after the delete, it has none.
        Assert.Equal(1, DataBaseAction.GetChildCategories(db, root).Rows.Count)
        Assert.True(DataBaseAction.DeleteCategory(db, child))
        Assert.Equal(0, DataBaseAction.GetChildCategories(db, root).Rows.Count)
    End Sub

    <Fact>
    Public Sub AnAssetIsEditedCheckedOutAndReleasedToTheServer()
        Dim category As String = Guid.NewGuid.ToString
        DataBaseAction.CreateCategory(db, category, "", "Fixtures")
        Dim asset As New TDatabaseAsset(Guid.NewGuid.ToString) With {.AssetName = "Spot", .CategoryGUID = category, .EditStateGUID = EditStateNew, .AssetTypeGUID = "x"}
        Assert.True(DataBaseAction.SaveAsset(db, asset))
        ' The asset is reloaded before the second save, so that save must update the same row; the
        ' category still holds one asset.
        asset = DataBaseAction.LoadAsset(db, asset.LibraryGUID)
        asset.AssetName = "Spot 2"
        Assert.True(DataBaseAction.SaveAsset(db, asset))
        Assert.Equal(1, DataBaseAction.ReadAssetTableFromCategory(db, category).Rows.Count)

        ' The lock stores the given name, and GetLockedFrom returns it until the upload unlocks
        ' the asset.
        Assert.True(DataBaseAction.SetLockedFrom(db, asset.LibraryGUID, "Builder"))
        Assert.Equal("Builder", DataBaseAction.GetLockedFrom(db, asset.LibraryGUID))

        Dim file As New FileInfo(Path.Combine(Path.GetTempPath(), asset.LibraryGUID & ".dfix"))
        IO.File.WriteAllText(file.FullName, "fixture")
        ' The upload sends the temp file named after the asset's GUID; afterwards the asset keeps
        ' its edited name, its lock is empty, and its Filename is in the server's file list.
        Assert.True(AssetManagementTools.UploadAssetAndUnlock(db, file, asset.LibraryGUID, False))
        Dim released As TDatabaseAsset = DataBaseAction.LoadAsset(db, asset.LibraryGUID)
        Assert.Equal("Spot 2", released.AssetName)
        Assert.Equal("", DataBaseAction.GetLockedFrom(db, asset.LibraryGUID))
        Assert.Contains(released.Filename, AssetManagementTools.GetAllExistingFiles(db))
    End Sub

    <Fact>
    Public Sub UsersAreSavedAndFoundAgain()
        ' The name has an apostrophe, as with categories; Administrator and Active are the numbers
        ' 1.
        Dim user As New TUser(Guid.NewGuid.ToString) With {.Username = "O'Neil", .Initials = "ON", .Administrator = 1, .Active = 1}
        Assert.True(DataBaseAction.SaveUser(db, user))
        Dim loaded As TUser = DataBaseAction.LoadUser(db, user.GUID)
        Assert.Equal("O'Neil", loaded.Username)
        Assert.Equal(1, loaded.Administrator)
        Assert.Contains(DataBaseAction.ReadUserTable(db).Rows.Cast(Of DataRow), Function(r) CStr(r("GUID")) = user.GUID)
    End Sub

    <Fact>
    Public Sub WorkTimeIsClockedInAndOut()
        Dim user As New TUser(Guid.NewGuid.ToString) With {.Username = "Worker", .Active = 1}
        DataBaseAction.SaveUser(db, user)
        Dim clock As New TAssetBuilderTimeClock(db, user)
        clock.BeginWork()
        ' Registred follows the clock: it is 1 after BeginWork and 0 after EndWork.
        Assert.Equal(1, DataBaseAction.LoadUser(db, user.GUID).Registred)
        clock.EndWork("Spot done")
        Assert.Equal(0, DataBaseAction.LoadUser(db, user.GUID).Registred)
        ' Begin and end each write one row for the month, which makes two rows.
        Assert.Equal(2, clock.GetTable(user.GUID, Now.Year, Now.Month).Rows.Count)
        ' The two stamps are only a moment apart, so the month's hours are near 0.
        Assert.InRange(clock.GetUserTime(user.GUID, Now.Year, Now.Month), 0, 0.1)
    End Sub

    <Fact>
    Public Sub WorkedHoursPairEachBeginWithItsEndAndSkipPeriodsOverTwelveHours()
        Dim user As New TUser(Guid.NewGuid.ToString) With {.Username = "Night shift"}
        Dim day As New Date(2026, 11, 2, 8, 0, 0)
        ' Each stamp is paired with a status, 1 for begin and 0 for end: 08:00 to 10:30, then the
        ' next day from 08:00 to 21:00, 13 hours later.
        For Each stamp In {(day, 1), (day.AddHours(2.5), 0), (day.AddDays(1), 1), (day.AddDays(1).AddHours(13), 0)}
            DataBaseAction.WriteTimeClockEvent(db, New TTimeCLockItem With {.UserGUID = user.GUID, .StampDateTime = stamp.Item1, .Status = stamp.Item2})
        Next
        ' The pairs give 2.5 h and 13 h; the 13-hour pair is over twelve and is skipped, so the
        ' result is 2.5 rather than 15.5, checked to 3 decimal places.
        Assert.Equal(2.5, New TAssetBuilderTimeClock(db, user).GetUserTime(user.GUID, 2026, 11), 3)
    End Sub

    <Fact>
    Public Sub TheReleaseDumpIsASQLiteFileOfTheReleasedAssets()
        Dim asset As New TDatabaseAsset(Guid.NewGuid.ToString) With {.AssetName = "Wash", .EditStateGUID = EditStateNew, .Filename = "wash.dfix", .AssetTypeGUID = "x"}
        DataBaseAction.SaveAsset(db, asset)
        DataBaseAction.AddHistoryEntry(db, asset.LibraryGUID, New THistoryEvent With {.LibraryGUID = asset.LibraryGUID, .EventDate = Now, .UserItent = Core.AssetBuilderUser.GUID, .Description = "Initial"})
        Dim dump As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".sqlite")
        ' The WHERE clause, on table alias m, limits the dump to this asset.
        Assert.True(DatabaseDump.CreateSQLDump(db, "WHERE m.LibraryGUID = '" & asset.LibraryGUID & "'", dump, Now, "1.0"))
        ' A SQLite database file begins with the ASCII text "SQLite format 3", so its first 15
        ' bytes show that the dump is one.
        Assert.StartsWith("SQLite format 3", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(dump), 0, 15))
        Assert.Empty(BehindTheCheck.Dialogs)
    End Sub

    <Fact>
    Public Sub TheDatabaseWindowOpensOnTheCertificatesConnectionWithItsCategoriesAndUsers()
        ' The user is saved under the certificate's GUID, so the window signs in as "Asset
        ' builder".
        Dim user As New TUser(Core.AssetBuilderUser.GUID) With {.Username = "Asset builder", .Initials = "AB", .Administrator = 1, .Active = 1}
        DataBaseAction.SaveUser(db, user)
        Dim category As String = "Lasers " & Guid.NewGuid.ToString("N").Substring(0, 6)
        DataBaseAction.CreateCategory(db, Guid.NewGuid.ToString, "", category)
        Using window As New frmDatabaseManagement
            ' Start returns the main form, which is the window's owner here.
            window.Show(BehindTheCheck.Start(), db)
            Assert.Equal("Asset builder", window.lbUsername.Text)
            Assert.Contains(window.TreeView1.Nodes.Cast(Of TreeNode)(), Function(n) n.Text = category)
            ' The user page and the time record page list the user in their columns.
            For Each grid In {window.DGV_User, window.dgvUser2}
                ' Each row carries its DataRow as Tag, so the user is found by GUID among users
                ' that other tests saved.
                Dim row = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(CType(r.Tag, DataRow)("GUID")) = user.GUID)
                ' The columns are name, initials and two flags; the 1 stored for Administrator and
                ' Active shows as "True".
                Assert.Equal({"Asset builder", "AB", "True", "True"}, row.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.FormattedValue)))
            Next
        End Using
    End Sub

End Class

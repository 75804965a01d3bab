' Gathers the program's database reads and writes into shared functions that each take a DBEngine,
' build one SQL string, and pass it to ReadTable or WriteCommand. Text values go through SQLText,
' which doubles embedded single quotes, before being placed inside quoted literals; numeric and
' enum values are concatenated directly, also wrapped in quotes. Most methods catch any exception,
' show its message in a message box, and return a fallback such as Nothing, "", 0 or False, so
' callers must check for those. SaveUser and SaveAsset call LoadUser and LoadAsset to choose
' between INSERT and UPDATE, and GetLastHistoryEvent relies on ReadHistoryTableFromAsset returning
' rows in date order.
Imports Rentelin.Shared
Imports Rentelin.Cloud.AssetLibrary
Public Class DataBaseAction

    ''' <summary>
    ''' Turns Nothing into "" through If(Value, "") and then doubles every single quote, so a name
    ''' like O'Neil becomes O''Neil and stays one quoted SQL literal. Every string value placed
    ''' between quotes in this class passes through here.
    ''' </summary>
    Private Shared Function SQLText(Value As String) As String
        Return If(Value, "").Replace("'", "''")
    End Function

    Public Shared Function GetAssetTypeName(dbengine As DBEngine, GUID As String) As String
        ' Only the first matching row is read. With no match, Rows(0) throws, and because this
        ' method has no Try the exception reaches the caller rather than a message box.
        Dim dt As DataTable = dbengine.ReadTable($"SELECT TypeName FROM tblAssetTypes WHERE GUID='{SQLText(GUID)}'")
        Return dt.Rows(0).Item("TypeName").ToString
    End Function

    Public Shared Function GetFTPAccess(dbengine As DBEngine) As TFTPAccess
        Dim dt As DataTable = dbengine.ReadTable("SELECT * FROM tblAccess")
        ' Only the first row of tblAccess is used, and any further rows are ignored. An empty
        ' table shows an error box and returns Nothing, so callers must test the result before
        ' using Server, Username or Password.
        If dt.Rows.Count > 0 Then
            Return New TFTPAccess With {.Server = dt.Rows(0).Item("Server").ToString, .Username = dt.Rows(0).Item("Username").ToString, .Password = dt.Rows(0).Item("Password").ToString}
        Else
            SSMsgBox.ShowMsgBox("NO FTP ACCESS", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End If
    End Function

#Region "User"
    Public Shared Function ReadUserTable(dbengine As DBEngine) As DataTable
        Try
            ' On a failed read the message is shown and Nothing is returned instead of an empty
            ' table.
            Return dbengine.ReadTable("SELECT * FROM tblUser")
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Nothing means either that no row has this GUID or that an exception was caught; SaveUser
    ''' treats both the same way.
    ''' </summary>
    Public Shared Function LoadUser(dbengine As DBEngine, GUID As String) As TUser
        Try
            Dim SQLCommand As String = "SELECT * FROM tblUser WHERE GUID='" & SQLText(GUID) & "'"
            Dim dt As DataTable = dbengine.ReadTable(SQLCommand)
            If dt.Rows.Count > 0 Then
                ' The rights columns and Active are read as text and then converted with CInt, so
                ' a DBNull column becomes "" and CInt fails, which lands in the Catch and returns
                ' Nothing. Registred is passed to CInt as the raw column value, not as text.
                Return New TUser(GUID) With {
                .Username = dt.Rows(0).Item("Username").ToString(),
                .Initials = dt.Rows(0).Item("Initials").ToString,
                .AssetManagement = CInt(dt.Rows(0).Item("R_AssetManagement").ToString()),
                .UserRequests = CInt(dt.Rows(0).Item("R_UserRequests").ToString),
                .Report = CInt(dt.Rows(0).Item("R_Report").ToString()),
                .EditCategories = CInt(dt.Rows(0).Item("R_EditCategories").ToString()),
                .Administrator = CInt(dt.Rows(0).Item("R_Administrator").ToString()),
                .Active = CInt(dt.Rows(0).Item("Active").ToString()),
                .Registred = CInt(dt.Rows(0).Item("Registred"))
                }

            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing

        End Try
    End Function


    ''' <summary>
    ''' Inserts or updates depending on whether LoadUser finds the GUID, so one call covers both
    ''' creating and editing a user. The result is WriteCommand's own Boolean, or False after a
    ''' caught exception.
    ''' </summary>
    Public Shared Function SaveUser(dbengine As DBEngine, User As TUser) As Boolean

        Try
            Dim Ident As String = User.GUID
            ' LoadUser shows its own message box if the lookup fails. It then returns Nothing,
            ' which sends this call down the INSERT branch.
            If LoadUser(dbengine, Ident) Is Nothing Then
                ' The right and flag values are Integers written inside quotes, for example '1'.
                ' LoadUser reads them back with CInt.
                Dim SQLCommand As String = "INSERT INTO tblUser (GUID, Username, Initials, R_AssetManagement, R_UserRequests, R_Report, R_EditCategories, R_Administrator, Active, Registred)values" &
              " ('" & SQLText(User.GUID) & "', '" & SQLText(User.Username) & "', '" & SQLText(User.Initials) & "', '" & User.AssetManagement & "', '" & User.UserRequests & "', '" & User.Report & "', '" & User.EditCategories & "', '" & User.Administrator & "', '" & User.Active & "', '" & User.Registred & "')"
                Return dbengine.WriteCommand(SQLCommand)
            Else
                ' GUID is the key and appears only in the WHERE clause, so an update never changes
                ' it.
                Dim SQLCommand As String = "UPDATE tblUser" &
                                            " Set Username = '" & SQLText(User.Username) & "' , Initials = '" & SQLText(User.Initials) & "', R_AssetManagement = '" & User.AssetManagement & "' , R_UserRequests = '" & User.UserRequests & "' , R_Report = '" & User.Report & "' , R_EditCategories = '" & User.EditCategories & "' , R_Administrator = '" & User.Administrator & "' , Active = '" & User.Active & "' , Registred ='" & User.Registred & "'" &
                                            " WHERE GUID='" & SQLText(User.GUID) & "'"
                Return dbengine.WriteCommand(SQLCommand)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
#End Region

#Region "Categories"


    ''' <summary>
    ''' Sorted by category name. There is no Try here, so read errors reach the caller.
    ''' </summary>
    Public Shared Function GetCategorys(dbengine As DBEngine) As DataTable
        Return dbengine.ReadTable("SELECT * FROM tblCategory ORDER BY Category")
    End Function

    Public Shared Function WriteCategoryParentGUID(dbengine As DBEngine, CategoryGUID As String, NewParentGUID As String) As Boolean
        Try
            ' WriteCommand's Boolean is discarded. True here only means that no exception was
            ' thrown, and the same holds for CreateCategory, RenameCategory, SetCategoryLevel and
            ' DeleteCategory.
            dbengine.WriteCommand($"UPDATE tblCategory Set ParentGUID='{SQLText(NewParentGUID)}' WHERE GUID='{SQLText(CategoryGUID)}'")

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Public Shared Function CreateCategory(dbengine As DBEngine, CategoryGUID As String, ParentGUID As String, Name As String) As Boolean
        Try
            ' Only GUID, ParentGUID and Category are written. Level is set separately through
            ' SetCategoryLevel.
            dbengine.WriteCommand("INSERT INTO tblCategory (GUID,ParentGUID,Category) values('" & SQLText(CategoryGUID) & "','" & SQLText(ParentGUID) & "','" & SQLText(Name) & "')")

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Public Shared Function RenameCategory(dbengine As DBEngine, CategoryGUID As String, NewName As String) As Boolean
        Try
            dbengine.WriteCommand("Update tblCategory Set Category='" & SQLText(NewName) & "' WHERE GUID='" & SQLText(CategoryGUID) & "'")
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Public Shared Function GetCategoryName(dbengine As DBEngine, CategoryGUID As String) As String
        Try
            Dim SQLCommand As String = "SELECT Category FROM tblCategory WHERE GUID='" & SQLText(CategoryGUID) & "'"
            Dim dt As DataTable = dbengine.ReadTable(SQLCommand)
            If dt.Rows.Count > 0 Then
                Return dt.Rows(0).Item("Category").ToString
            Else
                Return ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' An empty ParentCategoryGUID searches names across the whole table; otherwise only direct
    ''' children of that parent match. If several rows match, the first returned row's GUID is used.
    ''' FoundCategoryGUID is left unchanged when the result is False.
    ''' </summary>
    Public Shared Function GetCategoryByName(dbengine As DBEngine, Name As String, ByRef FoundCategoryGUID As String, Optional ParentCategoryGUID As String = "") As Boolean
        Try
            Dim dt As DataTable = Nothing
            ' For example, Name "Lamps" with parent "P1" only finds a Lamps row whose ParentGUID
            ' is P1, while Name "Lamps" with no parent finds any Lamps row.
            If ParentCategoryGUID <> "" Then
                dt = dbengine.ReadTable("SELECT GUID FROM tblCategory WHERE Category='" & SQLText(Name) & "' AND ParentGUID='" & SQLText(ParentCategoryGUID) & "'")
            Else
                dt = dbengine.ReadTable("SELECT GUID FROM tblCategory WHERE Category='" & SQLText(Name) & "'")
            End If
            If dt.Rows.Count > 0 Then
                FoundCategoryGUID = dt.Rows(0).Item("GUID").ToString
                Return True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False

        End Try
        Return False
    End Function

    Public Shared Function GetChildCategories(dbengine As DBEngine, CategoryGUID As String) As DataTable
        Try
            ' Returns direct children only, matched on ParentGUID. Deeper descendants need
            ' repeated calls with each child's GUID.
            Dim SQLCommand As String = "SELECT * FROM tblCategory WHERE ParentGUID='" & SQLText(CategoryGUID) & "'"
            Dim dt As DataTable = dbengine.ReadTable(SQLCommand)
            Return dt
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 both for an unknown GUID and after a caught error.
    ''' </summary>
    Public Shared Function GetCategoryLevel(dbengine As DBEngine, CategoryGUID As String) As Integer
        Try
            Dim SQLCommand As String = "SELECT Level FROM tblCategory WHERE GUID='" & SQLText(CategoryGUID) & "'"
            Dim dt As DataTable = dbengine.ReadTable(SQLCommand)
            If dt.Rows.Count > 0 Then
                Return CInt(dt.Rows(0).Item("Level"))
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return 0
        End Try
    End Function

    Public Shared Function SetCategoryLevel(dbengine As DBEngine, CategoryGUID As String, NewLevel As Integer) As Boolean
        Try
            ' The level is written as a quoted number. GetCategoryLevel converts it back with
            ' CInt.
            dbengine.WriteCommand("Update tblCategory Set Level='" & NewLevel & "' WHERE GUID='" & SQLText(CategoryGUID) & "'")
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Public Shared Function DeleteCategory(dbengine As DBEngine, CategoryGUID As String) As Boolean
        Try
            ' Removes only this row. Categories whose ParentGUID points to it are left as they
            ' are.
            dbengine.WriteCommand("DELETE FROM tblCategory WHERE GUID='" & SQLText(CategoryGUID) & "'")
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

#End Region

#Region "Assets"
    Public Shared Function ReadAssetTableFromCategory(dbengine As DBEngine, CategoryGUID As String) As DataTable
        Try
            ' Each asset row gets four extra columns. EditStateName comes from tblEditStates, and
            ' LastEventDate and LastUserIdent come from the newest tblAssetHistory row by Date.
            ' UserInitials is looked up through the LastUserIdent alias. Assets without history
            ' get null in the history-based columns, and rows are sorted by AssetName.
            Dim SQLCommand As String = $"SELECT m.*, (SELECT state.EditStateName FROM tblEditStates as state WHERE m.EditState=state.GUID) AS EditStateName, (SELECT event.Date FROM tblAssetHistory as event WHERE event.LibraryGUID=m.LibraryGUID ORDER BY Date DESC LIMIT 1) as LastEventDate, (SELECT event.UserIdent from tblAssetHistory as event WHERE event.LibraryGUID=m.LibraryGUID ORDER BY Date DESC LIMIT 1) as LastUserIdent, (SELECT user.Initials FROM tblUser as user WHERE user.GUID=LastUserIdent) as UserInitials From tblAssetLibrary As m Where CategoryGUID ='{SQLText(CategoryGUID)}' ORDER BY AssetName"
            Dim dt As DataTable = dbengine.ReadTable(SQLCommand)
            Return dt
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Looks the asset up by LibraryGUID and returns Nothing when no row matches or when a
    ''' conversion or read fails.
    ''' </summary>
    Public Shared Function LoadAsset(dbengine As DBEngine, AssetGUID As String) As TDatabaseAsset
        Try
            Dim SQLCommand As String = "SELECT * FROM tblAssetLibrary WHERE LibraryGUID='" & SQLText(AssetGUID) & "'"
            Dim dt As DataTable = dbengine.ReadTable(SQLCommand)
            If dt.Rows.Count > 0 Then
                ' Numeric columns are converted straight from the column value. A DBNull value, or
                ' a negative Filesize under CUInt, throws and ends in the Catch. VisibleFor is
                ' cast from its stored integer to AssetVisibleFor without a range check.
                Dim CAsset As New TDatabaseAsset(dt.Rows(0).Item("LibraryGUID").ToString) With {
                    .AssetTypeGUID = dt.Rows(0).Item("AssetType").ToString,
                    .AssetName = dt.Rows(0).Item("AssetName").ToString,
                    .CategoryGUID = dt.Rows(0).Item("CategoryGUID").ToString,
                    .CarallonIdent = dt.Rows(0).Item("CarallonIdent").ToString,
                    .EditStateGUID = dt.Rows(0).Item("EditState").ToString,
                    .LockedFrom = dt.Rows(0).Item("LockedFrom").ToString,
                    .TAGS = dt.Rows(0).Item("Tags").ToString,
                    .Informations = dt.Rows(0).Item("InternalInformation").ToString,
                    .PriorityLevel = CInt(dt.Rows(0).Item("PriorityLevel")),
                    .Detailed3DModel = CInt(dt.Rows(0).Item("Detailed3DModel")),
                    .CorrectPhotometrics = CInt(dt.Rows(0).Item("CorrectPhotometrics")),
                    .Filename = CStr(dt.Rows(0).Item("Filename")),
                    .Filesize = CUInt(dt.Rows(0).Item("Filesize")),
                    .VisibleFor = CType(CInt(dt.Rows(0).Item("VisibleFor")), AssetVisibleFor)
                }
                Return CAsset
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uses the same insert-or-update choice as SaveUser, keyed on LibraryGUID through LoadAsset. A
    ''' LoadAsset failure therefore also leads to an INSERT.
    ''' </summary>
    Public Shared Function SaveAsset(dbengine As DBEngine, Asset As TDatabaseAsset) As Boolean
        Try
            Dim Ident As String = Asset.LibraryGUID
            If LoadAsset(dbengine, Ident) Is Nothing Then
                ' VisibleFor is stored as CInt of the enum, which is the form LoadAsset casts
                ' back. Filesize and the other numbers are written as quoted numbers.
                Dim SQLCommand As String = "INSERT INTO tblAssetLibrary (LibraryGUID, AssetType, AssetName, CategoryGUID, CarallonIdent, EditState, LockedFrom, Tags, InternalInformation, PriorityLevel, Detailed3DModel, CorrectPhotometrics, Filename, Filesize, VisibleFor )
                                values('" & SQLText(Asset.LibraryGUID) & "','" & SQLText(Asset.AssetTypeGUID) & "','" & SQLText(Asset.AssetName) & "','" & SQLText(Asset.CategoryGUID) & "','" & SQLText(Asset.CarallonIdent) & "','" & SQLText(Asset.EditStateGUID) & "','" & SQLText(Asset.LockedFrom) & "','" & SQLText(Asset.TAGS) & "','" & SQLText(Asset.Informations) & "','" & Asset.PriorityLevel & "','" & Asset.Detailed3DModel & "','" & Asset.CorrectPhotometrics & "','" & SQLText(Asset.Filename) & "','" & Asset.Filesize & "','" & CInt(Asset.VisibleFor) & "')"
                Return dbengine.WriteCommand(SQLCommand)
            Else
                ' LibraryGUID appears only in WHERE, so the update rewrites every other column
                ' from the Asset object. Fields left empty on the object overwrite stored values.
                Dim SQLCommand As String = "UPDATE tblAssetLibrary" &
                                            " Set AssetType = '" & SQLText(Asset.AssetTypeGUID) & "' , AssetName = '" & SQLText(Asset.AssetName) & "', CategoryGUID = '" & SQLText(Asset.CategoryGUID) & "' , CarallonIdent = '" & SQLText(Asset.CarallonIdent) & "' , EditState = '" & SQLText(Asset.EditStateGUID) & "' , LockedFrom = '" & SQLText(Asset.LockedFrom) & "' , Tags = '" & SQLText(Asset.TAGS) & "' ," &
                                            " InternalInformation = '" & SQLText(Asset.Informations) & "' , PriorityLevel = '" & Asset.PriorityLevel & "' , Detailed3DModel = '" & Asset.Detailed3DModel & "' , CorrectPhotometrics = '" & Asset.CorrectPhotometrics & "' , Filename = '" & SQLText(Asset.Filename) & "' , Filesize = '" & Asset.Filesize & "' , VisibleFor = '" & CInt(Asset.VisibleFor) & "'" &
                                            " WHERE LibraryGUID='" & SQLText(Asset.LibraryGUID) & "'"
                Return dbengine.WriteCommand(SQLCommand)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False

        End Try
    End Function

    Public Shared Function DeleteAsset(dbengine As DBEngine, LibraryGUID As String) As Boolean
        Try
            ' Both deletes always run, because the second does not depend on the first's result.
            ' The method returns True only when both WriteCommand calls report success.
            Dim A As Boolean = dbengine.WriteCommand("DELETE FROM tblAssetLibrary WHERE LibraryGUID='" & SQLText(LibraryGUID) & "'")
            Dim B As Boolean = dbengine.WriteCommand("DELETE FROM tblAssetHistory WHERE LibraryGUID='" & SQLText(LibraryGUID) & "'")
            Return A And B
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Public Shared Function ChangeAssetEditState(dbengine As DBEngine, LibraryGUID As String, EditStateGUID As String) As Boolean
        Try
            Dim SQLCommand As String = "UPDATE tblAssetLibrary Set EditState='" & SQLText(EditStateGUID) & "' WHERE LibraryGUID='" & SQLText(LibraryGUID) & "'"
            ' Returns WriteCommand's result directly, unlike the category setters.
            Return dbengine.WriteCommand(SQLCommand)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Public Shared Function ChangeVisibleFor(dbengine As DBEngine, LibraryGUID As String, VisibleFor As Integer) As Boolean
        Try
            ' Takes the plain Integer, which matches the CInt(AssetVisibleFor) form that SaveAsset
            ' stores.
            Dim SQLCommand As String = "UPDATE tblAssetLibrary Set VisibleFor='" & VisibleFor & "' WHERE LibraryGUID='" & SQLText(LibraryGUID) & "'"
            Return dbengine.WriteCommand(SQLCommand)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns "" when no asset has this LibraryGUID, but "Unknow" after a caught error. A caller
    ''' can therefore tell a missing asset from a failed read.
    ''' </summary>
    Public Shared Function GetLockedFrom(dbengine As DBEngine, LibraryGUID As String) As String
        Try
            Dim SQLCommand As String = "SELECT LockedFrom FROM tblAssetLibrary WHERE LibraryGUID='" & SQLText(LibraryGUID) & "'"
            Dim dt As DataTable = dbengine.ReadTable(SQLCommand)
            If dt.Rows.Count > 0 Then
                Return dt.Rows(0).Item("LockedFrom").ToString
            Else
                Return ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return "Unknow"
        End Try
    End Function

    Public Shared Function SetLockedFrom(dbengine As DBEngine, LibraryGUID As String, LockedFrom As String) As Boolean
        Try
            ' The given string is stored as is after quote doubling, including an empty string.
            Dim SQLCommand As String = "UPDATE tblAssetLibrary Set LockedFrom='" & SQLText(LockedFrom) & "' WHERE LibraryGUID='" & SQLText(LibraryGUID) & "'"
            Return dbengine.WriteCommand(SQLCommand)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

#End Region

#Region "EditStates"


    Public Shared Function ReadEditStatusTable(dbengine As DBEngine) As DataTable
        Try
            ' Returns every edit state. Nothing replaces an empty table when an error is caught.
            Return dbengine.ReadTable("SELECT * FROM tblEditStates")
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function

    Public Shared Function GetEditStatusText(dbengine As DBEngine, StatusGUID As String) As String
        Try
            ' Returns "" both for an unknown state GUID and after an error.
            Dim SQLCommand As String = $"SELECT EditStateName FROM tblEditStates WHERE GUID='{SQLText(StatusGUID)}'"
            Dim dt As DataTable = dbengine.ReadTable(SQLCommand)
            If dt.Rows.Count > 0 Then
                Return dt.Rows(0).Item("EditStateName").ToString
            Else
                Return ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function
#End Region

#Region "History"


    Public Shared Function AddHistoryEntry(dbengine As DBEngine, LibraryGUID As String, Entry As THistoryEvent) As Boolean
        Try
            ' The row's LibraryGUID is taken from Entry.LibraryGUID. EventDate is formatted by
            ' dbengine.ToDBDate, and GetLastHistoryEvent reverses this with ToDate. EventType is
            ' stored as its integer value.
            Dim SQLCommand As String = "INSERT INTO tblAssetHistory (GUID, LibraryGUID, EventType, Date, UserIdent, Description) values('" & SQLText(Entry.GUID) & "' , '" & SQLText(Entry.LibraryGUID) & "' , '" & CInt(Entry.EventType) & "' , '" & dbengine.ToDBDate(Entry.EventDate) & "' , '" & SQLText(Entry.UserItent) & "' , '" & SQLText(Entry.Description) & "')"
            ' WriteCommand's Boolean is not used, so the method returns True whenever no exception
            ' occurs.
            dbengine.WriteCommand(SQLCommand)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
        Return True
    End Function

    Public Shared Function ReadHistoryTableFromAsset(dbengine As DBEngine, LibraryGUID As String) As DataTable
        Try
            ' Ascending Date order puts the newest event last, and GetLastHistoryEvent depends on
            ' that.
            Return dbengine.ReadTable("SELECT * FROM tblAssetHistory WHERE LibraryGUID='" & SQLText(LibraryGUID) & "' ORDER BY Date")
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function

    Public Shared Function GetLastHistoryEvent(dbengine As DBEngine, LibraryGUID As String) As THistoryEvent
        Try
            ' If the read fails, ReadHistoryTableFromAsset has already shown a box and returned
            ' Nothing. dt.Rows then throws, and the Catch here shows a second box.
            Dim dt As DataTable = ReadHistoryTableFromAsset(dbengine, LibraryGUID)
            If dt.Rows.Count > 0 Then
                ' The last row is the newest because of the ORDER BY Date above. For three events
                ' the row at index 2 is returned.
                Dim row As DataRow = dt.Rows(dt.Rows.Count - 1)
                Return New THistoryEvent With {
                    .GUID = row.Item("GUID").ToString,
                    .LibraryGUID = row.Item("LibraryGUID").ToString,
                    .EventType = CType(CInt(row.Item("EventType")), HistoryEventType),
                    .EventDate = dbengine.ToDate(row.Item("Date").ToString),
                    .UserItent = row.Item("UserIdent").ToString,
                    .Description = row.Item("Description").ToString
                }
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
        ' Reached when the asset has no history rows.
        Return Nothing
    End Function

    Public Shared Function DeleteHistoryEventsFromAsset(dbengine As DBEngine, LibraryGUID As String) As Boolean
        Try
            ' Runs the same history delete as the second step of DeleteAsset, but ignores
            ' WriteCommand's result.
            dbengine.WriteCommand("DELETE FROM tblAssetHistory WHERE LibraryGUID='" & SQLText(LibraryGUID) & "'")
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
        Return True
    End Function
#End Region

#Region "TIMECLOCK"
    Public Shared Function WriteTimeClockEvent(dbengine As DBEngine, TimeClockEvent As TTimeCLockItem) As Boolean
        Try
            ' No ID is supplied in the insert. Status is concatenated as is inside quotes, and the
            ' timestamp uses dbengine.ToDBDate, matching the range filter in
            ' GetAllTimeClockEventFromUser.
            Dim SQLCommand As String = "INSERT INTO tblTimeClock (UserGuid,StampDateTime,Status,Comment)values ('" & SQLText(TimeClockEvent.UserGUID) & "','" & dbengine.ToDBDate(TimeClockEvent.StampDateTime) & "','" & TimeClockEvent.Status & "','" & SQLText(TimeClockEvent.Comment) & "')"
            Return dbengine.WriteCommand(SQLCommand)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Covers the whole calendar month. For Month 4, DaysInMonth gives 30, so the range runs from
    ''' day 1 at 00:00:00 to day 30 at 23:59:59. An invalid Month or Year makes DaysInMonth or the
    ''' DateTime constructor throw, and with no Try here the exception reaches the caller.
    ''' </summary>
    Public Shared Function GetAllTimeClockEventFromUser(dbengine As DBEngine, UserGUID As String, Year As Integer, Month As Integer) As DataTable
        Dim M As Integer = DateTime.DaysInMonth(Year, Month)

        Dim DS As New DateTime(Year, Month, 1, 0, 0, 0)
        Dim DE As New DateTime(Year, Month, M, 23, 59, 59)

        ' Both bounds are inclusive and pass through the same ToDBDate formatting as the stored
        ' stamps. Rows come back ordered by ID rather than by StampDateTime.
        Return dbengine.ReadTable($"SELECT * FROM tblTimeClock WHERE UserGuid='{SQLText(UserGUID)}' AND StampDateTime>='{dbengine.ToDBDate(DS)}' AND StampDateTime<='{dbengine.ToDBDate(DE)}' ORDER BY ID")
    End Function

#End Region

End Class

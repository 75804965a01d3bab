Imports Rentelin.Shared

''' <summary>
''' Shows an asset's history from the database, oldest first: date, kind of event, user and
''' description. It only shows; nothing is handed back.
''' </summary>
Public Class frmAssetHistory

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Public Overloads Function ShowDialog(Owner As IWin32Window, Database As DBEngine, LibraryGUID As String) As DialogResult
        Dim table As DataTable = DataBaseAction.ReadHistoryTableFromAsset(Database, LibraryGUID)
        ' Each user is looked up once; an unknown user is shown by its GUID.
        Dim userNames As New Dictionary(Of String, String)
        If table IsNot Nothing Then
            For Each row As DataRow In table.Rows
                Dim userGUID As String = row("UserIdent").ToString
                If Not userNames.ContainsKey(userGUID) Then
                    Dim user As TUser = DataBaseAction.LoadUser(Database, userGUID)
                    userNames(userGUID) = If(user Is Nothing, userGUID, user.Username)
                End If
                Dim eventText As String = If(CInt(row("EventType")) = HistoryEventType.pCreation, "Created", "Edited")
                dgvHistory.Rows.Add(Database.ToDate(row("Date").ToString), eventText, userNames(userGUID), row("Description").ToString)
            Next
        End If
        Return ShowDialog(Owner)
    End Function
End Class

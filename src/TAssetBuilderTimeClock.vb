Imports Rentelin.Shared

''' <summary>
''' Writes clock-in and clock-out events for one user and sums the worked hours per month from those
''' events.
''' </summary>
Public Class TAssetBuilderTimeClock

    Dim m_DataBase As DBEngine
    Dim m_CurrentUser As TUser

    Public Sub New(DataBase As DBEngine, CurrentUser As TUser)
        m_DataBase = DataBase
        m_CurrentUser = CurrentUser
    End Sub

    ''' <summary>
    ''' Writes a Status 1 event stamped now. Registred is set to 1 and saved only when the event
    ''' write succeeds, so the flag follows the last stored event.
    ''' </summary>
    Public Sub BeginWork()
        Dim newEvent = New TTimeCLockItem
        newEvent.UserGUID = m_CurrentUser.GUID
        newEvent.StampDateTime = Now
        newEvent.Status = 1
        newEvent.Comment = ""

        If DataBaseAction.WriteTimeClockEvent(m_DataBase, newEvent) Then
            m_CurrentUser.Registred = 1
            DataBaseAction.SaveUser(m_DataBase, m_CurrentUser)
        End If
    End Sub


    ''' <summary>
    ''' Works like BeginWork but writes Status 0 with the given comment and resets Registred to 0.
    ''' </summary>
    Public Sub EndWork(comment As String)
        Dim newEvent = New TTimeCLockItem
        newEvent.UserGUID = m_CurrentUser.GUID
        newEvent.StampDateTime = Now
        newEvent.Status = 0
        newEvent.Comment = comment

        If DataBaseAction.WriteTimeClockEvent(m_DataBase, newEvent) Then
            m_CurrentUser.Registred = 0
            DataBaseAction.SaveUser(m_DataBase, m_CurrentUser)
        End If

    End Sub

    ''' <summary>
    ''' Pairs each Status 1 row with the row right after it when that row has Status 0, and adds the
    ''' span in hours. Spans over 12 hours are dropped, and rows are used in the order the query
    ''' returns them. For example, a start at 08:00 followed by an end at 16:30 adds 8.5, while two
    ''' starts in a row skip the first.
    ''' </summary>
    Public Function GetUserTime(UserGUID As String, fromYear As Integer, fromMonth As Integer) As Double
        Dim selected_Year As Integer = fromYear
        Dim selected_Month As Integer = fromMonth
        Dim timeEvents As DataTable = DataBaseAction.GetAllTimeClockEventFromUser(m_DataBase, UserGUID, selected_Year, selected_Month)
        Dim ControlDouble As Double
        ' The loop stops one row early because every pair needs a following row.
        For eventIndex = 0 To timeEvents.Rows.Count - 2
            Dim row As DataRow = timeEvents.Rows(eventIndex)
            If row("Status") = 1 Then
                Dim StartTime As DateTime = m_DataBase.ToDate(row("StampDateTime").ToString)
                Dim EndTime As DateTime
                Dim endevent As DataRow = timeEvents.Rows(eventIndex + 1)
                If endevent("Status") = 0 Then
                    EndTime = m_DataBase.ToDate(endevent("StampDateTime").ToString)
                    Dim timeperiode As TimeSpan = EndTime.Subtract(StartTime)
                    If timeperiode.TotalHours <= 12 Then
                        ControlDouble += timeperiode.TotalHours
                    End If
                    ' Advancing the loop variable skips the end row just used, so it is not
                    ' examined as a start.
                    eventIndex += 1
                End If
            End If
        Next

        Return ControlDouble

    End Function

    ''' <summary>
    ''' Returns the month's events as stored, without pairing them or summing hours.
    ''' </summary>
    Public Function GetTable(UserGUID As String, fromYear As Integer, fromMonth As Integer) As DataTable
        Dim selected_Year As Integer = fromYear
        Dim selected_Month As Integer = fromMonth
        Dim timeEvents As DataTable = DataBaseAction.GetAllTimeClockEventFromUser(m_DataBase, UserGUID, selected_Year, selected_Month)
        Return timeEvents
    End Function

End Class

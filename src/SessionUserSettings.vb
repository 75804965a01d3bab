' Keeps a most-recently-used list of up to ten session file paths in ten application settings, and
' writes a small XML settings file for session user options. TLastSessionList reads the ten slots
' either as strings or, skipping empty slots, as FileInfo objects, and builds shortened display
' names from them. AddSession moves or inserts a path at the front, then writes all ten slots
' back. TSessionUserSettings keeps its XML file in the application settings folder and shows load
' or save errors in a message box.
Imports System.IO
Imports System.IO.Path
Imports System.Xml
Imports Rentelin.Shared
Imports Globals


Public Class TLastSessionList
  ''' <summary>
  ''' Returns all ten slots in order, empty ones included, so the list always has exactly ten
  ''' entries.
  ''' </summary>
  Private Shared Function Item_GetList() As List(Of String)
    Dim AList As New List(Of String)
    AList.Add(My.Settings.Last1)
    AList.Add(My.Settings.Last2)
    AList.Add(My.Settings.Last3)
    AList.Add(My.Settings.Last4)
    AList.Add(My.Settings.Last5)
    AList.Add(My.Settings.Last6)
    AList.Add(My.Settings.Last7)
    AList.Add(My.Settings.Last8)
    AList.Add(My.Settings.Last9)
    AList.Add(My.Settings.Last10)
    Return AList
  End Function


  ''' <summary>
  ''' Empty slots are skipped, so positions here count only filled slots; a blank slot between
  ''' filled ones shifts later entries down by one.
  ''' </summary>
  Private Shared Function Item_GetFileList() As List(Of FileInfo)
    Dim AList As New List(Of FileInfo)

    If Not (My.Settings.Last1 = "") Then AList.Add(New FileInfo(My.Settings.Last1))
    If Not (My.Settings.Last2 = "") Then AList.Add(New FileInfo(My.Settings.Last2))
    If Not (My.Settings.Last3 = "") Then AList.Add(New FileInfo(My.Settings.Last3))
    If Not (My.Settings.Last4 = "") Then AList.Add(New FileInfo(My.Settings.Last4))
    If Not (My.Settings.Last5 = "") Then AList.Add(New FileInfo(My.Settings.Last5))
    If Not (My.Settings.Last6 = "") Then AList.Add(New FileInfo(My.Settings.Last6))
    If Not (My.Settings.Last7 = "") Then AList.Add(New FileInfo(My.Settings.Last7))
    If Not (My.Settings.Last8 = "") Then AList.Add(New FileInfo(My.Settings.Last8))
    If Not (My.Settings.Last9 = "") Then AList.Add(New FileInfo(My.Settings.Last9))
    If Not (My.Settings.Last10 = "") Then AList.Add(New FileInfo(My.Settings.Last10))


    Return AList
  End Function

  ''' <summary>
  ''' Index refers to the compacted list from Item_GetFileList; an index past its end returns
  ''' Nothing.
  ''' </summary>
  Public Shared Function GetSessionFile(ByVal Index As Integer) As FileInfo
    Dim AList As List(Of FileInfo) = Item_GetFileList()
    If Index <= AList.Count - 1 Then
      Return AList.Item(Index)
    Else
      Return Nothing
    End If
  End Function

  Public Shared Function GetLastSessionNames() As List(Of String)
    Dim AFileList As List(Of FileInfo) = Item_GetFileList()
    Dim SNameItems As New List(Of String)

    For Each SFileSplit As FileInfo In AFileList
      Dim SFile As String = SFileSplit.FullName
      ' Drops a trailing ".depence" extension, compared case-insensitively, before the length is
      ' measured.
      If Right(SFile, 8).ToLower = ".depence" Then SFile = Left(SFile, SFile.Length - 8)

      ' A long name keeps its first three characters plus "....." and a tail of trailing path
      ' segments, grown from the end until it exceeds 30 characters. For example,
      ' C:\Work\Archive\Documents\Projects\Customers\Alpha\Plan becomes
      ' C:\.....\Documents\Projects\Customers\Alpha\Plan. If no tail exceeds 30 characters before
      ' the second segment is reached, the name is left unchanged.
      If SFile.Length > 30 Then
        Dim N1 As String = Left(SFile, 3) & "....."
        Dim NS() As String = Split(SFile, "\")
        Dim N2 As String = ""
        Dim Trimmed As Boolean = False
        For I As Integer = NS.Length - 1 To 1 Step -1
          Dim N2A As String = NS(I) & N2
          N2 = "\" & N2A
          If N2A.Length > 30 Then
            N2 = N2A
            Trimmed = True
            Exit For
          End If
        Next
        If Trimmed Then SFile = N1 & "\" & N2
      End If
      SNameItems.Add(SFile)
    Next

    Return SNameItems
  End Function

  ' Hinzufügen einer neue Datei als letzte geladen Datei
  '   Falls die Datei schon in die Liste vorhanden, wird sie nach vorne gebracht
  '   Sonst wird sie als neu eingefügt (ganz vorne in der Liste)
  Public Shared Sub AddSession(ByVal File As FileInfo)
    Dim AList As List(Of String) = Item_GetList()
    Dim ItemExists As Boolean = False

    Dim I As Integer
    For I = 0 To AList.Count - 1
      ' Paths are matched case-insensitively, so an existing entry with different casing is moved
      ' to the front rather than duplicated.
      If AList.Item(I).ToUpper = File.FullName.ToUpper Then
        AList.RemoveAt(I)
        AList.Insert(0, File.FullName)
        ItemExists = True
        Exit For
      End If
    Next

    If Not ItemExists Then AList.Insert(0, File.FullName)

    ' remove overhang items
    Dim RemoveCount As Integer = AList.Count - 10
    AList.RemoveRange(10, RemoveCount)

    Item_Save(AList)
  End Sub

  ''' <summary>
  ''' Writes the first ten entries to the ten slots in order and persists the settings.
  ''' </summary>
  Private Shared Sub Item_Save(ByVal list As List(Of String))
    My.Settings.Last1 = list.Item(0)
    My.Settings.Last2 = list.Item(1)
    My.Settings.Last3 = list.Item(2)
    My.Settings.Last4 = list.Item(3)
    My.Settings.Last5 = list.Item(4)
    My.Settings.Last6 = list.Item(5)
    My.Settings.Last7 = list.Item(6)
    My.Settings.Last8 = list.Item(7)
    My.Settings.Last9 = list.Item(8)
    My.Settings.Last10 = list.Item(9)
    My.Settings.Save()
  End Sub

End Class

Public Class TSessionUserSettings

  Public Sub New()
    ResetDefault()
  End Sub

  Public Sub Load()
    Dim SettingsFile As New FileInfo(Combine(Folders.Path_ApplicationSettings.FullName, "SessionUserSettings.xml"))

    If SettingsFile.Exists Then
      Dim XMLDoc As New XmlDocument
      Try
        ' Errors while reading or parsing the file are caught and shown in a message box.
        XMLDoc.Load(SettingsFile.FullName)
        Dim Node As XmlNode = XMLIO.GetNode(XMLDoc, "SessionUserSettings_v1.0")

      Catch ex As Exception
        MsgBox(ex.Message)
      Finally
        XMLDoc = Nothing
      End Try
    End If
  End Sub

  Public Sub Save()
    Dim SettingsFile As New FileInfo(Combine(Folders.Path_ApplicationSettings.FullName, "SessionUserSettings.xml"))

    Dim XMLDoc As New XmlDocument
    Try
      Dim Node As XmlNode = XMLIO.CreateFirstNode(XMLDoc, "SessionUserSettings_v1.0")

      XMLDoc.AppendChild(Node)

      ' Any existing file is removed first, so the newly built document, which holds only the root
      ' node, replaces it.
      If SettingsFile.Exists Then SettingsFile.Delete()
      XMLDoc.Save(SettingsFile.FullName)

    Catch ex As Exception
      MsgBox(ex.Message)
    Finally
      XMLDoc = Nothing
    End Try

  End Sub

  Public Sub ResetDefault()
  End Sub
End Class

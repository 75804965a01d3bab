' Imports fixture patches from an XML file whose root is an MA element, and keeps a saved table of
' fixture matches in MatchInfo.xml in the application settings folder. ImportPatch parses every
' Fixture node, whether top-level or inside a layer, into an MAImportFixture. It then builds one
' key per fixture from type name and channel count and opens a matching form over those keys. The
' form's MatchingDone event calls FixtureMatchCompleted, which looks up each fixture's key in the
' shared TFixtureMatching, loads the chosen fixture file and copies position, rotation and DMX
' patch onto it before adding everything to the project as one undoable step.
' TFixtureMatchTemplate and TFixtureMatchItem store match choices as attributes of x elements.
Imports System.IO
Imports System.Linq
Imports System.Xml
Imports Rentelin
Imports Rentelin.Shared
Imports Rentelin.Shared.XMLIO
Imports Rentelin.V3D
Imports Rentelin.V3D.Objects

''' <summary>
''' Holds pairings of an old fixture name with a chosen fixture definition, stored as one x element
''' per item under a MatchTemplate root.
''' </summary>
Public Class TFixtureMatchTemplate
    Public Items As New List(Of TFixtureMatchItem)

    Public Sub Save()
        ' The file is rewritten in full from Items on every save; an empty list still produces a
        ' MatchTemplate root with no children.
        Dim fi As New FileInfo(Path.Combine(Globals.Folders.Path_ApplicationSettings.FullName, "MatchInfo.xml"))
        If fi.Exists = True Then fi.Delete()

        Dim xmldoc As New XmlDocument
        Try
            Dim n = CreateFirstNode(xmldoc, "MatchTemplate")

            For Each fte As TFixtureMatchItem In Items
                Dim nMatchItem = AddNode(n, "x")
                fte.ToXML(nMatchItem)
            Next

            xmldoc.AppendChild(n)
            xmldoc.Save(fi.FullName)
        Catch ex As System.Exception
        Finally
            xmldoc = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Reads each child of MatchTemplate as one item and appends it to Items without clearing them
    ''' first, so calling Load twice lists every entry twice; a missing file leaves Items unchanged.
    ''' </summary>
    Public Sub Load()
        Dim fi As New FileInfo(Path.Combine(Globals.Folders.Path_ApplicationSettings.FullName, "MatchInfo.xml"))


        If fi.Exists = True Then
            Dim xmldoc As New XmlDocument
            Try
                Dim n As XmlNode
                xmldoc.Load(fi.FullName)
                n = GetNode(xmldoc, "MatchTemplate")
                If n IsNot Nothing Then
                    For Each nx As XmlNode In n
                        Dim fte As New TFixtureMatchItem
                        fte.FromXML(nx)
                        Items.Add(fte)
                    Next
                End If
            Catch ex As System.Exception
            Finally
                xmldoc = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Linear search returning the first item whose OldFixtureName equals the argument, or Nothing
    ''' when none does; with duplicate names, later entries are never returned.
    ''' </summary>
    Public Function FindItem(OldFixtureName As String) As TFixtureMatchItem

        For Each fti As TFixtureMatchItem In Items
            If fti.OldFixtureName = OldFixtureName Then Return fti
        Next
        Return Nothing

    End Function
End Class

Public Class TFixtureMatchItem
    Public OldFixtureName As String = ""

    Public NewFixtureInfo As FixtureMatchDefinition

    ''' <summary>
    ''' Writes the old name plus five fields of NewFixtureInfo, so NewFixtureInfo must be set before
    ''' calling; FromXML reads the same attribute names back.
    ''' </summary>
    Public Sub ToXML(n As XmlNode)
        AddAttribute(n, "OldFixtureName", OldFixtureName, Nothing)
        AddAttribute(n, "Filename", NewFixtureInfo.Filename, Nothing)
        AddAttribute(n, "ModeIndex", NewFixtureInfo.ModeIndex, Nothing)
        AddAttribute(n, "Name", NewFixtureInfo.Name, Nothing)
        AddAttribute(n, "Open", NewFixtureInfo.Open, Nothing)
        AddAttribute(n, "AllowImport", NewFixtureInfo.AllowImport, Nothing)
    End Sub

    Public Sub FromXML(n As XmlNode)
        ' A fresh definition is created on every read so values from an earlier read never carry
        ' over into this item.
        NewFixtureInfo = New FixtureMatchDefinition

        GetAttribute(n, "OldFixtureName", OldFixtureName)
        GetAttribute(n, "Filename", NewFixtureInfo.Filename)
        GetAttribute(n, "ModeIndex", NewFixtureInfo.ModeIndex)
        GetAttribute(n, "Name", NewFixtureInfo.Name)
        GetAttribute(n, "Open", NewFixtureInfo.Open)
        GetAttribute(n, "AllowImport", NewFixtureInfo.AllowImport)
    End Sub
End Class

Public Class TMAPatchImport
    ''' <summary>
    ''' Filled by ImportPatch and read again by FixtureMatchCompleted after the matching form
    ''' finishes, so its order and contents must not change in between.
    ''' </summary>
    Private [Imports] As New List(Of MAImportFixture)
    ''' <summary>
    ''' Created by ImportPatch from the fixtures' keys and handed to the matching form;
    ''' FixtureMatchCompleted later reads the chosen definition for each key from its Dictionary.
    ''' </summary>
    Private FM As TFixtureMatching

    ''' <summary>
    ''' Turns one Fixture node into an MAImportFixture tagged with the given layer name; a node
    ''' without a SubFixture child is read but never added to Imports.
    ''' </summary>
    Private Sub AddFixtureInfos(FixtureNode As XmlNode, pPositionInfo As String)
        Dim imp As New MAImportFixture
        imp.PositionInfo = pPositionInfo

        Dim ns As String = ""
        GetAttribute(FixtureNode, "fixture_id", ns)
        ' A missing or non-numeric fixture_id leaves Fixture_id at -1, which FixtureMatchCompleted
        ' treats as having no id.
        If IsNumeric(ns) Then
            imp.Fixture_id = CInt(ns)
        End If

        Dim fname As String = ""
        GetAttribute(FixtureNode, "name", fname)
        imp.FixtureName = fname

        Dim nTypeNode = GetNode(FixtureNode, "FixtureType")
        If nTypeNode IsNot Nothing Then
            Dim name As String = ""
            GetAttribute(nTypeNode, "name", name)
            imp.Name = name
        End If

        Dim nsubFixtureNode = GetNode(FixtureNode, "SubFixture")
        If nsubFixtureNode IsNot Nothing Then
            Dim nPatchNode = GetNode(nsubFixtureNode, "Patch")
            If nPatchNode IsNot Nothing Then
                ' Address is one absolute 1-based channel across all universes; the default of 1
                ' yields universe 0, address 1 when no Address value is read.
                Dim saddress As String = "1"
                GetNodeValue(nPatchNode, "Address", saddress)
                If IsNumeric(saddress) Then
                    ' Splits into a 0-based universe and a 1-based address within it: 1025 gives
                    ' Int(1024 / 512) = 2 and 1024 Mod 512 + 1 = 1, so universe 2, address 1; 512
                    ' gives universe 0, address 512.
                    Dim Adr As Integer = Int((CDbl(saddress) - 1) / 512)
                    Dim Line As Integer = (CDbl(saddress) - 1) Mod 512 + 1
                    imp.Address = Line
                    imp.Universe = Adr
                End If
            End If

            ' Counts only direct children named Channel; this count forms part of the matching
            ' key.
            Dim ch As Integer = 0
            For Each n As XmlNode In nsubFixtureNode.ChildNodes
                If n.Name = "Channel" Then ch += 1
            Next
            imp.NumChannels = ch

            Dim nAbs = GetNode(nsubFixtureNode, "AbsolutePosition")
            If nAbs IsNot Nothing Then
                Dim nlocation = GetNode(nAbs, "Location")
                If nlocation IsNot Nothing Then
                    Dim x As Single = 0
                    Dim y As Single = 0
                    Dim z As Single = 0
                    GetAttribute(nlocation, "x", x)
                    GetAttribute(nlocation, "y", y)
                    GetAttribute(nlocation, "z", z)
                    ' Location is scaled by 100 and its y and z are swapped, so file values (1, 2,
                    ' 3) become (100, 300, 200).
                    imp.Position = New SlimDX.Vector3(x * 100, z * 100, y * 100)
                End If

                Dim nRotation = GetNode(nAbs, "Rotation")
                If nRotation IsNot Nothing Then
                    Dim x As Single = 0
                    Dim y As Single = 0
                    Dim z As Single = 0
                    GetAttribute(nRotation, "x", x)
                    GetAttribute(nRotation, "y", y)
                    GetAttribute(nRotation, "z", z)

                    ' Rotation and Scaling swap y and z the same way but keep their values
                    ' unscaled.
                    imp.Rotation = New SlimDX.Vector3(x, z, y)
                End If

                Dim nscale = GetNode(nAbs, "Scaling")
                If nscale IsNot Nothing Then
                    Dim x As Single = 1
                    Dim y As Single = 1
                    Dim z As Single = 1
                    GetAttribute(nscale, "x", x)
                    GetAttribute(nscale, "y", y)
                    GetAttribute(nscale, "z", z)

                    imp.Scale = New SlimDX.Vector3(x, z, y)
                End If

            End If

            [Imports].Add(imp)
        End If

    End Sub

    ''' <summary>
    ''' Returns True as soon as the matching form is shown, before any fixture is added; the real
    ''' import happens only when the form raises MatchingDone. Returns False when loading or parsing
    ''' throws or no fixture is found.
    ''' </summary>
    Public Function ImportPatch(Afilename As FileInfo) As Boolean
        Try
            Dim xmldoc As New XmlDocument
            xmldoc.Load(Afilename.FullName)
            [Imports].Clear()
            Dim n = GetNode(xmldoc, "MA")
            If n IsNot Nothing Then
                For Each nx As XmlNode In n.ChildNodes
                    ' Layer names are compared case-insensitively and become each contained
                    ' fixture's PositionInfo, while Fixture element names must match exactly;
                    ' fixtures directly under MA get an empty PositionInfo.
                    If nx.Name.ToLower() = "layer" Then
                        Dim PositionInfo As String = ""
                        GetAttribute(nx, "name", PositionInfo)

                        For Each nFixtureNode As XmlNode In nx.ChildNodes
                            If nFixtureNode.Name = "Fixture" Then
                                AddFixtureInfos(nFixtureNode, PositionInfo)
                            End If
                        Next
                    End If
                    If nx.Name = "Fixture" Then
                        AddFixtureInfos(nx, "")
                    End If
                Next
            End If

            If [Imports].Count = 0 Then
                TCommand.Do(TCommand.TCommandTypes.Debug, "MA Import - Nothing to import or wrong filetype")
                Return False
            End If

            ' Fixtures sharing type name and channel count produce equal keys, so one match choice
            ' applies to all of them.
            Dim dicKeys As New List(Of String)
            For Each fx As MAImportFixture In [Imports]
                dicKeys.Add(fx.GetKey)
            Next

            FM = New TFixtureMatching(dicKeys)

            Dim f = New frmFixtureMatch
            AddHandler f.MatchingDone, AddressOf FixtureMatchCompleted
            AddHandler f.MatchingAbort, AddressOf FixtureMatchStop
            f.Show(Core.MainForm, FM)

        Catch ex As Exception
            TCommand.Do(TCommand.TCommandTypes.Debug, "MA Import Error: " + ex.Message)
            Return False
        End Try

        Return True
    End Function

    Private Sub FixtureMatchCompleted()
        ' All threads stay paused while objects are added and channel info is updated, and
        ' resume even when adding fails.
        ThreadSync.PauseThread_All()
        Try
            Dim fixtureCount As Integer = 0
            Dim qBaseRotation As SlimDX.Quaternion = SlimDX.Quaternion.Identity

            Dim mix As New List(Of V3D.Objects.TNullObject)

            For Each impfx As MAImportFixture In [Imports]
                TCommand.CurrentProgress = "Import Fixture: " + impfx.Name
                ' fixtureCount grows only for fixtures allowed for import: with three allowed
                ' fixtures the progress shows 0, 50 and 100. Math.Max keeps a single import from
                ' dividing by zero.
                TCommand.CurrentProgressPercent = CInt((fixtureCount / Math.Max([Imports].Count - 1, 1)) * 100.0)

                Dim fme As FixtureMatchDefinition = FM.Dictionary.Item(impfx.GetKey())
                If fme IsNot Nothing Then
                    If fme.AllowImport = True Then
                        If fme.Filename <> "" Then
                            Dim PF As New TPackageFile(Core.Session.V3DEngine)
                            Dim x As List(Of TNullObject) = PF.ImportObjectFromFile(fme.Filename, False)

                            ' The first imported object is taken as the fixture, but every
                            ' returned object is still added to the project through mix.
                            Dim fx As Objects.TFixture = x.Item(0)
                            fx.Position = impfx.Position

                            Dim rt As New V3D.Defines.Rotation(impfx.Rotation)
                            ' qBaseRotation is the identity, so this product equals the fixture's
                            ' own rotation before normalizing.
                            Dim d As SlimDX.Quaternion = qBaseRotation * rt.RotationQuaternion
                            d.Normalize()
                            fx.Rotation = New V3D.Defines.Rotation(d)
                            ' The fixture gets the 0-based universe and the 1-based address
                            ' computed in AddFixtureInfos.
                            fx.DMXLine = impfx.Universe
                            fx.DMXStartAddr = impfx.Address
                            fx.PatchedMode = fx.Modes.Item(fme.ModeIndex)
                            fx.UserPosition = impfx.PositionInfo
                            fx.Name += " " + impfx.Name
                            fx.RevisionDate = fme.RevisionDate
                            ' Without a positive id from the file, ids count on from 101 by
                            ' allowed-fixture position, so the third allowed fixture gets 103; ids
                            ' taken from the file are not compared with these.
                            If impfx.Fixture_id > 0 Then
                                fx.FixtureID = impfx.Fixture_id
                            Else
                                fx.FixtureID = 101 + fixtureCount
                            End If

                            mix.AddRange(x)
                        End If
                        ' Counted even when no filename was chosen, so skipped fixtures still
                        ' advance both the progress and the fallback ids.
                        fixtureCount += 1
                    End If

                End If
            Next

            ' All objects go into the project in one call and one undo entry; nothing is recorded
            ' when no fixture was imported.
            If mix.Count > 0 Then
                Core.Session.Project.AddObjects(mix)
                Core.Session.Project.ChannelInfo.Update()

                UndoRedo.UndoManager.SingleActionAddObjectList("Add Objects", Core.Session.Project.AllObjects, mix.ToArray)
            End If
        Finally
            ThreadSync.ResumeThread_All()
        End Try
    End Sub

    ''' <summary>
    ''' Handles MatchingAbort and does nothing, so Imports and FM keep the aborted import's data
    ''' until the next ImportPatch.
    ''' </summary>
    Private Sub FixtureMatchStop()

    End Sub
End Class

''' <summary>
''' Data read from one Fixture node; Universe is 0-based and Address is 1-based within that
''' universe.
''' </summary>
Public Class MAImportFixture
    Public Fixture_id As Integer = -1
    Public Universe As Integer
    Public Address As Integer
    Public Name As String
    Public NumChannels As Integer
    Public FixtureName As String
    Public PositionInfo As String

    Public Position As SlimDX.Vector3
    Public Rotation As SlimDX.Vector3
    Public Scale As SlimDX.Vector3

    ''' <summary>
    ''' Matching key built from type name and channel count, for example name Spot with 16 channels
    ''' gives "Spot, 16Ch " including the trailing space.
    ''' </summary>
    Public Function GetKey() As String
        Return Name + ", " + CStr(NumChannels) + "Ch "
    End Function
End Class

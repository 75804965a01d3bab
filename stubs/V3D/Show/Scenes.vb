' Plain stand-in for the engine's scenes, palettes, choreographers, selection groups and the
' fixture selection (arranger) tool. It holds what callers set and hands it back; starting a scene
' writes its levels to the DMX output buffer, and the arranger delays are computed for real. A scene
' writes and reads itself for its choreographer's show file.
Imports V3D.Objects

Namespace V3D

    ''' <summary>One stored channel value of a scene.</summary>
    Partial Public Class TSceneItem
        Public Property Source As TSource_DMX
        Public Property Fixture As TFixture
        Public Property FixtureGUID As Guid
        Public Property IdentifyGUID As Guid
        Public Property ChannelValue As New TChannelValue
        Public Property AllowFade_In As Boolean = True
        Public Property AllowFade_Out As Boolean = True
        ''' <summary>Where in the fade (0..1) this item's fade in or out starts.</summary>
        Public Property DelayPathPoint_In As Single
        Public Property DelayPathPoint_Out As Single

        Public Function Clone() As TSceneItem
            Dim c As TSceneItem = CType(MemberwiseClone(), TSceneItem)
            c.ChannelValue = ChannelValue.Clone
            Return c
        End Function
    End Class

    ''' <summary>A stored set of channel values.</summary>
    Partial Public Class TScene
        Private _items As New List(Of TSceneItem)

        Public Property Name As String = "Scene"
        Public Property Hide As Boolean
        Public Property Choreographer As TChoreographer
        Public Property UpdateOnlyExistParameter As Boolean

        Public ReadOnly Property Items As List(Of TSceneItem)
            Get
                Return _items
            End Get
        End Property

        ''' <summary>A copy with copied items and a new GUID.</summary>
        Public Function Clone(deep As Boolean) As TScene
            Dim c As TScene = CType(MemberwiseClone(), TScene)
            c.GUID = Guid.NewGuid
            c._items = New List(Of TSceneItem)
            For Each i As TSceneItem In _items
                c._items.Add(i.Clone)
            Next
            Return c
        End Function

        Public Function GetUsedFixtures() As List(Of TFixture)
            Dim res As New List(Of TFixture)
            For Each i As TSceneItem In _items
                Dim f As TFixture = If(i.Fixture, If(i.Source Is Nothing, Nothing, i.Source.MyFixture))
                If f IsNot Nothing AndAlso Not res.Contains(f) Then res.Add(f)
            Next
            Return res
        End Function

        ''' <summary>Sends the scene's levels to the DMX output at once (no fade runs).</summary>
        Public Sub Start(project As TProject, sceneGuid As Guid, settings As TFadeSettings, startItem As Object, restart As Boolean)
            For Each i As TSceneItem In _items
                If i.Source IsNot Nothing Then DMX_Buffer.WriteSource(i.Source, i.ChannelValue.Center)
            Next
        End Sub

        ''' <summary>Writes a Scene element with the scene's plain settings into node, and each item with its fade
        ''' settings, its channel (the fixture's GUID and the source's IdentifyGUID), its value and its effect.</summary>
        Public Sub ToXML(node As Xml.XmlNode)
            Dim e As Xml.XmlElement = node.OwnerDocument.CreateElement("Scene")
            ShowXml.WriteProperties(e, Me)
            For Each i As TSceneItem In _items
                Dim ie As Xml.XmlElement = CType(e.AppendChild(node.OwnerDocument.CreateElement("Item")), Xml.XmlElement)
                ShowXml.WriteProperties(ie, i)
                If i.Source IsNot Nothing Then
                    ie.SetAttribute("FixtureGUID", i.Source.MyFixture.GUID.ToString)
                    ie.SetAttribute("IdentifyGUID", i.Source.IdentifyGUID.ToString)
                End If
                ShowXml.WriteProperties(CType(ie.AppendChild(node.OwnerDocument.CreateElement("Value")), Xml.XmlElement), i.ChannelValue)
                If i.ChannelValue.Effect IsNot Nothing Then SceneXml.WriteItems(ie, "Effects", "Effect", {i.ChannelValue.Effect})
            Next
            node.AppendChild(e)
        End Sub

        ''' <summary>Reads what ToXML wrote; an item finds its channel again among the project's fixtures.</summary>
        Public Sub FromXML(e As Xml.XmlElement, project As TProject)
            ShowXml.ReadProperties(e, Me)
            For Each ie As Xml.XmlElement In e.SelectNodes("Item")
                Dim i As New TSceneItem
                ShowXml.ReadProperties(ie, i)
                ShowXml.ReadProperties(CType(ie.SelectSingleNode("Value"), Xml.XmlElement), i.ChannelValue)
                Dim fx As New List(Of TFXBase)
                SceneXml.ReadItems(ie, "Effects/Effect", fx)
                i.ChannelValue.Effect = fx.FirstOrDefault()
                i.Fixture = project.FindFixtureByGUID(i.FixtureGUID)
                If i.Fixture IsNot Nothing Then i.Source = i.Fixture.Modes.SelectMany(Function(m) m.DataSources).FirstOrDefault(Function(src) src.IdentifyGUID = i.IdentifyGUID)
                _items.Add(i)
            Next
        End Sub

        Public Sub ArrangeItems_InDelay(project As TProject, panorama As PanoramaTypes, wings As Integer, blocks As Integer, mirrorWings As Boolean)
            Dim d As List(Of Single) = ArrangeDelays(_items.Count, panorama, wings, blocks, mirrorWings)
            For n As Integer = 0 To _items.Count - 1
                _items(n).DelayPathPoint_In = d(n)
            Next
        End Sub

        Public Sub ArrangeItems_OutDelay(project As TProject, panorama As PanoramaTypes, wings As Integer, blocks As Integer, mirrorWings As Boolean)
            Dim d As List(Of Single) = ArrangeDelays(_items.Count, panorama, wings, blocks, mirrorWings)
            For n As Integer = 0 To _items.Count - 1
                _items(n).DelayPathPoint_Out = d(n)
            Next
        End Sub

        ''' <summary>
        ''' The delay point (0..1) of each of count items in order. The items are split into wings
        ''' (every other wing mirrored when asked), and positions inside a wing are grouped into blocks.
        ''' </summary>
        Friend Shared Function ArrangeDelays(count As Integer, panorama As PanoramaTypes, wings As Integer, blocks As Integer, mirrorWings As Boolean) As List(Of Single)
            Dim res As New List(Of Single)
            wings = Math.Max(1, wings)
            Dim perWing As Integer = Math.Max(1, CInt(Math.Ceiling(count / wings)))
            For n As Integer = 0 To count - 1
                Dim wing As Integer = n \ perWing
                Dim inWing As Integer = n Mod perWing
                If mirrorWings AndAlso wing Mod 2 = 1 Then inWing = perWing - 1 - inWing
                If blocks > 1 Then inWing = inWing \ Math.Max(1, CInt(Math.Ceiling(perWing / blocks)))
                Dim last As Integer = If(blocks > 1, Math.Max(1, Math.Min(blocks, perWing)) - 1, perWing - 1)
                Dim p As Single = If(last <= 0, 0.0F, CSng(inWing / last))
                res.Add(PanoramaValue(panorama, p))
            Next
            Return res
        End Function

        Friend Shared Function PanoramaValue(panorama As PanoramaTypes, p As Single) As Single
            Select Case panorama
                Case PanoramaTypes.Left_Right, PanoramaTypes.Wings_Increase, PanoramaTypes.Absolut
                    Return p
                Case PanoramaTypes.Right_Left, PanoramaTypes.Wings_Decrease
                    Return 1 - p
                Case PanoramaTypes.Middle_Out, PanoramaTypes.Bock_Out
                    Return Math.Abs(p - 0.5F) * 2
                Case PanoramaTypes.Out_Middle, PanoramaTypes.Blocke_In
                    Return 1 - Math.Abs(p - 0.5F) * 2
                Case Else
                    Return 0
            End Select
        End Function
    End Class

    ''' <summary>Stored values that can be loaded into the programmer.</summary>
    Partial Public Class TPalette
        Public Property Name As String = "Palette"
        Public Property Items As New List(Of TSceneItem)

        Friend Function ToCommands() As List(Of TFadeCommand)
            Dim res As New List(Of TFadeCommand)
            For Each i As TSceneItem In Items
                If i.Source IsNot Nothing Then res.Add(New TFadeCommand(i.Source, TChaseChannel.FADE_VALUE_TYPES.FADE_VALUE_BY_DMX, i.ChannelValue.Center, 0))
            Next
            Return res
        End Function
    End Class

    Partial Public Class TPaletteButtonFolder
        Public Property Name As String = "Palettes"
        Public Property AllowStoreParameterType As Object
    End Class

    ''' <summary>A team member (or the public workspace) the show content belongs to.</summary>
    Partial Public Class TChoreographer
        Public Property Name As String = "Choreographer"
        Public Property GUID As Guid = Guid.NewGuid
        Public Property AllowDelete As Boolean = True
        Public Property ImageIndex As Integer
        Public Property IsPublicUser As Boolean

        ''' <summary>Writes a Choreographer element with name, GUID and flags into node.</summary>
        Public Sub ToXML(node As Xml.XmlNode)
            Dim doc As Xml.XmlDocument = If(TypeOf node Is Xml.XmlDocument, CType(node, Xml.XmlDocument), node.OwnerDocument)
            Dim e As Xml.XmlElement = doc.CreateElement("Choreographer")
            e.SetAttribute("Name", Name)
            e.SetAttribute("GUID", GUID.ToString)
            e.SetAttribute("AllowDelete", AllowDelete.ToString)
            e.SetAttribute("IsPublicUser", IsPublicUser.ToString)
            node.AppendChild(e)
        End Sub

        ''' <summary>Reads what ToXML wrote (node is the Choreographer element or holds it).</summary>
        Public Sub FromXML(node As Xml.XmlNode)
            Dim e As Xml.XmlElement = TryCast(If(node.Name = "Choreographer", node, node.SelectSingleNode("Choreographer")), Xml.XmlElement)
            If e Is Nothing Then Return
            If e.HasAttribute("Name") Then Name = e.GetAttribute("Name")
            Dim g As Guid
            If Guid.TryParse(e.GetAttribute("GUID"), g) Then GUID = g
            Dim b As Boolean
            If Boolean.TryParse(e.GetAttribute("AllowDelete"), b) Then AllowDelete = b
            If Boolean.TryParse(e.GetAttribute("IsPublicUser"), b) Then IsPublicUser = b
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>A named list of fixtures (and their sub fixtures) to select together.</summary>
    Partial Public Class TSelectionGroup
        Private _items As New List(Of TFixtureGroupItem)
        Private _subFixtures As New List(Of TSubFixture)

        Public Property Items As List(Of TFixtureGroupItem)
            Get
                Return _items
            End Get
            Set(value As List(Of TFixtureGroupItem))
                _items = If(value, New List(Of TFixtureGroupItem))
            End Set
        End Property

        Public ReadOnly Property GetSubFixtures As List(Of TSubFixture)
            Get
                Return _subFixtures
            End Get
        End Property

        ''' <summary>Collects the sub fixtures of the items' fixtures.</summary>
        Public Sub UpdateSubFixtures()
            _subFixtures.Clear()
            For Each i As TFixtureGroupItem In _items
                If i.Fixture Is Nothing Then Continue For
                Try
                    Dim fix As Object = i.Fixture
                    For Each sf As TSubFixture In fix.SubFixtures
                        _subFixtures.Add(sf)
                    Next
                Catch ex As MissingMemberException
                End Try
            Next
        End Sub

        Public Function Clone(deep As Boolean) As TSelectionGroup
            Dim c As TSelectionGroup = CType(MemberwiseClone(), TSelectionGroup)
            c._items = New List(Of TFixtureGroupItem)(_items)
            c._subFixtures = New List(Of TSubFixture)(_subFixtures)
            Return c
        End Function

        Public Shared Function CreateGroupFromFixtures(fixtures As List(Of TFixture)) As TSelectionGroup
            Dim g As New TSelectionGroup
            If fixtures IsNot Nothing Then
                For n As Integer = 0 To fixtures.Count - 1
                    Dim fix As Object = fixtures(n)
                    Dim id As Guid = Guid.Empty
                    Try
                        id = CType(fix.GUID, Guid)
                    Catch ex As Exception
                    End Try
                    g._items.Add(New TFixtureGroupItem With {.Fixture = fixtures(n), .FixtureGUID = id, .SelectionIndex = n})
                Next
            End If
            g.UpdateSubFixtures()
            Return g
        End Function
    End Class

    Partial Public Class TGroupFolder
    End Class

    ''' <summary>The settings of the fixture selection (arranger) tool.</summary>
    Partial Public Class TFixtureSelectionTool
        Public Property ArrangerMode As ArrangerModes = ArrangerModes.ArrangeByFixture
        Public Property ArrangerPlane As Object
        Public Property ArrangerType As Integer
        Public Property PanoramaType As PanoramaTypes = PanoramaTypes.Left_Right
        Public Property BlockCount As Integer = 1
        Public Property WingCount As Integer = 1
        Public Property InvertSelection As Boolean
        Public Property MirrorWings As Boolean
        Public Property SelectFromSchematicView As Boolean

        ''' <summary>Applies the settings to the selection; the stand-in holds no selection, so nothing changes.</summary>
        Public Sub Apply()
        End Sub
    End Class

End Namespace

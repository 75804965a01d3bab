' Plain stand-in for the engine's sequencer: the sequence (song position, play state, locators,
' loop, beat line, editor view values), its tracks and its blocks. It holds what the editor sets
' and hands it back; tracks and blocks paint themselves as plain rectangles so the timeline shows
' what the user made. Nothing is played; Compute State sends the scenes under the song position.
Imports System.Drawing
Imports System.Windows.Forms
Imports V3D.Objects

Namespace V3D

    ''' <summary>The visible time window that the timeline hands to a track when it paints or is clicked.</summary>
    Partial Public Class TTimeLineInformation
        Public Property TimeLeft As Double
        Public Property TimeWidth As Double
        Public Property ViewSize As Size

        Public Sub New(timeLeft As Double, timeWidth As Double, viewSize As Size)
            Me.TimeLeft = timeLeft
            Me.TimeWidth = timeWidth
            Me.ViewSize = viewSize
        End Sub

        Public Function TimeToPixel(time As Double) As Integer
            If TimeWidth <= 0 Then Return 0
            Return CInt(ViewSize.Width / TimeWidth * time)
        End Function
    End Class

    Partial Public Class TSequence
        Public Enum SequencePlayStates
            stopped
            playing
            recording
        End Enum

        Friend ReadOnly _project As TProject
        Private _songPosition As Double
        Private _tracks As New List(Of TBaseTrack)
        Private _scenes As New List(Of TScene)

        Public Sub New(project As TProject)
            _project = project
        End Sub

        Public Property Name As String = "Sequence"
        Public Property BeatLine_Visible As Boolean
        Public Property BeatLine_BeatsPerMinute As Single = 120
        Public Property BeatLine_StartTimeOffset As Double
        Public Property BeatLine_Tackt As Integer = 4
        Public Property Editor_TimeLeft As Double
        Public Property Editor_TimeWidth As Double = 20
        Public Property Editor_TimeZoomFactor As Single = 1.0F
        Public Property Editor_TrackZoomFactor As Single = 1.0F
        Public Property EditorResolution As Globals.TimeCodeResolution = Globals.TimeCodeResolution.TC_30
        ''' <summary>0 plays once, 1 loops between the locators, 2 loops the whole sequence.</summary>
        Public Property LoopState As Integer
        Public Property SyncEnabled As Boolean
        Public Property LeftLocator As Double
        Public Property RightLocator As Double
        Private _state As SequencePlayStates = SequencePlayStates.stopped

        ''' <summary>Play and Stop set the state; nothing plays here, so the song position stays.</summary>
        Public ReadOnly Property GetState As SequencePlayStates
            Get
                Return _state
            End Get
        End Property

        Public Sub Play()
            _state = SequencePlayStates.playing
            TEvent.Raise_Sequence_StateChanged(Me)
        End Sub

        Public Sub [Stop]()
            _state = SequencePlayStates.stopped
            TEvent.Raise_Sequence_StateChanged(Me)
        End Sub

        ''' <summary>
        ''' Sends the scenes of the blocks under the song position to the DMX output as their scenes
        ''' start (no fade runs); a block of a scene track plays the track's scene.
        ''' </summary>
        Public Sub ComputeState()
            For Each t As TBaseTrack In GetAllTracks
                For Each b As TBaseBlock In t.Blocks
                    If _songPosition < b.StartTime OrElse _songPosition >= b.StartTime + b.LengthTime Then Continue For
                    Dim scene As TScene = If(TypeOf b Is TBlock_WithScene, CType(b, TBlock_WithScene).Scene, If(TypeOf t Is TTrack_Scenes, CType(t, TTrack_Scenes).Scene, Nothing))
                    If scene IsNot Nothing Then scene.Start(_project, scene.GUID, Nothing, Nothing, False)
                Next
            Next
        End Sub

        ''' <summary>The end of the last block, at least 60 seconds.</summary>
        Public ReadOnly Property SequenceLenght As Double
            Get
                Dim len As Double = 60
                For Each t As TBaseTrack In GetAllTracks
                    For Each b As TBaseBlock In t.Blocks
                        If b.StartTime + b.LengthTime > len Then len = b.StartTime + b.LengthTime
                    Next
                Next
                Return len
            End Get
        End Property

        ''' <summary>The root tracks in editor order.</summary>
        Public ReadOnly Property TracksInHirachy As List(Of TBaseTrack)
            Get
                Return _tracks
            End Get
        End Property

        ''' <summary>All tracks, the children after their parents.</summary>
        Public ReadOnly Property GetAllTracks As List(Of TBaseTrack)
            Get
                Dim res As New List(Of TBaseTrack)
                For Each t As TBaseTrack In _tracks
                    AddWithChildren(t, res)
                Next
                Return res
            End Get
        End Property

        Private Shared Sub AddWithChildren(t As TBaseTrack, res As List(Of TBaseTrack))
            res.Add(t)
            For Each c As TBaseTrack In t.ChildTracks
                AddWithChildren(c, res)
            Next
        End Sub

        Public ReadOnly Property InternalSceneList As List(Of TScene)
            Get
                Return _scenes
            End Get
        End Property

        Public Function GetSongPosition() As Double
            Return _songPosition
        End Function

        ''' <summary>The song position rounded to the editor's frame grid.</summary>
        Public ReadOnly Property GetSongPositionQuantize As Double
            Get
                Dim fps As Double = CDbl(EditorResolution)
                If fps <= 0 Then fps = 30
                Return Math.Round(_songPosition * fps) / fps
            End Get
        End Property

        Public Sub SetSongPosition(seconds As Double)
            If seconds < 0 Then seconds = 0
            _songPosition = seconds
        End Sub

        Public Sub SortAllKeysByTime()
            For Each t As TBaseTrack In GetAllTracks
                t.SortBlocks()
            Next
        End Sub

        Public Sub CalculateKeyFrames()
        End Sub

        Public Sub DeleteStreamFiles()
        End Sub

        ''' <summary>Writes the sequence, its tracks and their blocks (their plain settings) under the node.</summary>
        Public Sub ToXML(node As Xml.XmlNode)
            Dim doc As Xml.XmlDocument = If(TypeOf node Is Xml.XmlDocument, CType(node, Xml.XmlDocument), node.OwnerDocument)
            Dim e As Xml.XmlElement = doc.CreateElement("Sequence")
            Dim self As Object = Me
            Try
                e.SetAttribute("GUID", self.GUID.ToString)
            Catch ex As MissingMemberException
            End Try
            e.SetAttribute("SongPosition", _songPosition.ToString(Globalization.CultureInfo.InvariantCulture))
            ShowXml.WriteProperties(e, Me)
            For Each sc As TScene In _scenes
                sc.ToXML(e)
            Next
            For Each t As TBaseTrack In _tracks
                e.AppendChild(ShowXml.WriteTrack(doc, t))
            Next
            node.AppendChild(e)
        End Sub

        Public Sub FromXML(node As Xml.XmlNode)
            Dim e As Xml.XmlElement = TryCast(If(node.Name = "Sequence", node, node.SelectSingleNode("Sequence")), Xml.XmlElement)
            If e Is Nothing Then Return
            If e.HasAttribute("GUID") Then
                Try
                    Dim self As Object = Me
                    self.GUID = New Guid(e.GetAttribute("GUID"))
                Catch ex As Exception
                End Try
            End If
            If e.HasAttribute("SongPosition") Then _songPosition = Double.Parse(e.GetAttribute("SongPosition"), Globalization.CultureInfo.InvariantCulture)
            ShowXml.ReadProperties(e, Me)
            _scenes.Clear()
            For Each se As Xml.XmlElement In e.SelectNodes("Scene")
                Dim sc As New TScene
                sc.FromXML(se, _project)
                _scenes.Add(sc)
            Next
            _tracks.Clear()
            For Each te As Xml.XmlElement In e.SelectNodes("Track")
                Dim t As TBaseTrack = ShowXml.ReadTrack(te, Me)
                If t IsNot Nothing Then _tracks.Add(t)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Writes and reads tracks and blocks as elements holding their plain read/write properties; a
    ''' fixture track names its fixtures by GUID, a video track its video source by its place in the project's list, and a scene track and a block their scene by GUID; a
    ''' block's scene that neither the sequence nor the project holds (a copied block's) is written in the block.
    ''' </summary>
    Friend Module ShowXml
        Private Function IsPlain(t As Type) As Boolean
            Return t.IsPrimitive OrElse t.IsEnum OrElse t Is GetType(String) OrElse t Is GetType(Guid) OrElse t Is GetType(Double) OrElse t Is GetType(Decimal)
        End Function

        Friend Sub WriteProperties(e As Xml.XmlElement, o As Object)
            For Each p As Reflection.PropertyInfo In o.GetType.GetProperties()
                If Not p.CanRead OrElse Not p.CanWrite OrElse p.GetIndexParameters.Length > 0 OrElse Not IsPlain(p.PropertyType) Then Continue For
                Dim v As Object = p.GetValue(o, Nothing)
                If v IsNot Nothing Then e.SetAttribute(p.Name, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
            Next
        End Sub

        Friend Sub ReadProperties(e As Xml.XmlElement, o As Object)
            For Each p As Reflection.PropertyInfo In o.GetType.GetProperties()
                If Not p.CanWrite OrElse p.GetIndexParameters.Length > 0 OrElse Not IsPlain(p.PropertyType) OrElse Not e.HasAttribute(p.Name) Then Continue For
                Dim s As String = e.GetAttribute(p.Name)
                Try
                    Dim v As Object
                    If p.PropertyType.IsEnum Then
                        v = [Enum].Parse(p.PropertyType, s)
                    ElseIf p.PropertyType Is GetType(Guid) Then
                        v = New Guid(s)
                    Else
                        v = Convert.ChangeType(s, p.PropertyType, Globalization.CultureInfo.InvariantCulture)
                    End If
                    p.SetValue(o, v, Nothing)
                Catch ex As Exception
                End Try
            Next
        End Sub

        Friend Function WriteTrack(doc As Xml.XmlDocument, t As TBaseTrack) As Xml.XmlElement
            Dim e As Xml.XmlElement = doc.CreateElement("Track")
            e.SetAttribute("Type", t.GetType.FullName)
            WriteProperties(e, t)
            If TypeOf t Is TTrack_Scenes AndAlso CType(t, TTrack_Scenes).Scene IsNot Nothing Then e.SetAttribute("SceneGUID", CType(t, TTrack_Scenes).Scene.GUID.ToString)
            ' A video track's source, by its place among the project's video sources.
            If TypeOf t Is TTrack_Video Then e.SetAttribute("VideoSource", t.MySequence._project.VideoSources.IndexOf(CType(t, TTrack_Video).VideoSource).ToString(Globalization.CultureInfo.InvariantCulture))
            If TypeOf t Is TTrack_FixtureGroup AndAlso CType(t, TTrack_FixtureGroup).FixtureGroup IsNot Nothing Then
                For Each i As TFixtureGroupItem In CType(t, TTrack_FixtureGroup).FixtureGroup.Items
                    If i.Fixture IsNot Nothing Then CType(e.AppendChild(doc.CreateElement("Fixture")), Xml.XmlElement).SetAttribute("GUID", i.Fixture.GUID.ToString)
                Next
            End If
            For Each b As TBaseBlock In t.Blocks
                Dim be As Xml.XmlElement = doc.CreateElement("Block")
                be.SetAttribute("Type", b.GetType.FullName)
                WriteProperties(be, b)
                Dim ws As TBlock_WithScene = TryCast(b, TBlock_WithScene)
                If ws IsNot Nothing AndAlso ws.Scene IsNot Nothing AndAlso Not t.MySequence.InternalSceneList.Concat(t.MySequence._project.GetAllScenes).Contains(ws.Scene) Then ws.Scene.ToXML(be)
                Dim sb As TBlock_Scene = TryCast(b, TBlock_Scene)
                If sb IsNot Nothing Then
                    Dim fe As Xml.XmlElement = doc.CreateElement("Fade")
                    WriteProperties(fe, sb.FadeOptions)
                    be.AppendChild(fe)
                End If
                e.AppendChild(be)
            Next
            For Each c As TBaseTrack In t.ChildTracks
                e.AppendChild(WriteTrack(doc, c))
            Next
            Return e
        End Function

        Friend Function ReadTrack(e As Xml.XmlElement, sequence As TSequence) As TBaseTrack
            Dim t As TBaseTrack = CType(Create(e, GetType(TBaseTrack), sequence), TBaseTrack)
            If t Is Nothing Then Return Nothing
            ReadProperties(e, t)
            t.MySequence = sequence
            If TypeOf t Is TTrack_Scenes Then CType(t, TTrack_Scenes).Scene = sequence.InternalSceneList.Find(Function(sc) sc.GUID.ToString = e.GetAttribute("SceneGUID"))
            If TypeOf t Is TTrack_Video Then CType(t, TTrack_Video).VideoSource = sequence._project.VideoSources.ElementAtOrDefault(If(e.HasAttribute("VideoSource"), Integer.Parse(e.GetAttribute("VideoSource"), Globalization.CultureInfo.InvariantCulture), -1))
            If TypeOf t Is TTrack_FixtureGroup AndAlso e.SelectNodes("Fixture").Count > 0 Then
                Dim fixtures As New List(Of TFixture)
                For Each fe As Xml.XmlElement In e.SelectNodes("Fixture")
                    Dim f As TFixture = sequence._project.FindFixtureByGUID(fe.GetAttribute("GUID"))
                    If f IsNot Nothing Then fixtures.Add(f)
                Next
                CType(t, TTrack_FixtureGroup).FixtureGroup = TSelectionGroup.CreateGroupFromFixtures(fixtures)
            End If
            For Each be As Xml.XmlElement In e.SelectNodes("Block")
                Dim b As TBaseBlock = CType(Create(be, GetType(TBaseBlock), Nothing), TBaseBlock)
                If b Is Nothing Then Continue For
                ReadProperties(be, b)
                Dim fe As Xml.XmlElement = TryCast(be.SelectSingleNode("Fade"), Xml.XmlElement)
                If fe IsNot Nothing AndAlso TypeOf b Is TBlock_Scene Then ReadProperties(fe, CType(b, TBlock_Scene).FadeOptions)
                If TypeOf b Is TBlock_WithScene Then CType(b, TBlock_WithScene).ReorgAfterLoad(sequence._project, sequence)
                Dim se As Xml.XmlElement = TryCast(be.SelectSingleNode("Scene"), Xml.XmlElement)
                If se IsNot Nothing AndAlso TypeOf b Is TBlock_WithScene Then
                    CType(b, TBlock_WithScene).Scene = New TScene
                    CType(b, TBlock_WithScene).Scene.FromXML(se, sequence._project)
                End If
                t.AddBlock(b)
            Next
            For Each ce As Xml.XmlElement In e.SelectNodes("Track")
                Dim c As TBaseTrack = ReadTrack(ce, sequence)
                If c IsNot Nothing Then t.AddTrack(c)
            Next
            Return t
        End Function

        Private Function Create(e As Xml.XmlElement, baseType As Type, sequence As TSequence) As Object
            Dim t As Type = GetType(ShowXml).Assembly.GetType(e.GetAttribute("Type"))
            If t Is Nothing OrElse Not baseType.IsAssignableFrom(t) OrElse t.IsAbstract Then Return Nothing
            If sequence IsNot Nothing AndAlso t.GetConstructor({GetType(TSequence)}) IsNot Nothing Then Return Activator.CreateInstance(t, sequence)
            If t.GetConstructor(Type.EmptyTypes) IsNot Nothing Then Return Activator.CreateInstance(t)
            Return Nothing
        End Function
    End Module

    Partial Public Class TBaseTrack
        Private _blocks As New List(Of TBaseBlock)
        Private _children As New List(Of TBaseTrack)
        Private _selectedVisible As New List(Of TBaseBlock)

        Public Sub New()
        End Sub

        Public Sub New(sequence As TSequence)
            MySequence = sequence
        End Sub

        Public Property Name As String = ""
        Public Property MySequence As TSequence
        Public Property ParentTrack As TBaseTrack
        Public Property ParentTrackGUID As Guid
        Public Property DrawingRectangle As Rectangle
        Public Property _BlockArea As Rectangle
        Public Property Expandet As Boolean
        Public Property Selected As Boolean
        Public Property LockOnTop As Boolean
        Public Property Locked As Boolean
        Public Property Height As Integer = 40
        Public Property IsHandled As Boolean
        Public Overridable ReadOnly Property AllowDragDrop As Boolean
            Get
                Return True
            End Get
        End Property
        ''' <summary>Holds child tracks: the folder and master tracks that the sequencer groups tracks
        ''' in, and a track that has some (extracted parameters, keyframe properties).</summary>
        Public Overridable ReadOnly Property IsContainer As Boolean
            Get
                Return TypeOf Me Is TTrack_Owner OrElse TypeOf Me Is TTrack_MasterChase OrElse _children.Count > 0
            End Get
        End Property

        Public ReadOnly Property TrackIsLocked As Boolean
            Get
                If Locked Then Return True
                Return ParentTrack IsNot Nothing AndAlso ParentTrack.TrackIsLocked
            End Get
        End Property

        ''' <summary>The grip at the left of the track row from which a track drag starts.</summary>
        Public ReadOnly Property rc_DragDropGrid As Rectangle
            Get
                Return New Rectangle(DrawingRectangle.Left, DrawingRectangle.Top, 12, DrawingRectangle.Height)
            End Get
        End Property

        Public ReadOnly Property Blocks As List(Of TBaseBlock)
            Get
                Return _blocks
            End Get
        End Property

        Public Function ChildTracks() As List(Of TBaseTrack)
            Return _children
        End Function

        Public ReadOnly Property Tracks As List(Of TBaseTrack)
            Get
                Return _children
            End Get
        End Property

        Public ReadOnly Property lstSelectedVisibleBlocks As List(Of TBaseBlock)
            Get
                Return _selectedVisible
            End Get
        End Property

        Public Sub AddTrack(track As TBaseTrack)
            track.ParentTrack = Me
            Try
                Dim self As Object = Me
                track.ParentTrackGUID = CType(self.GUID, Guid)
            Catch ex As MissingMemberException
            End Try
            If track.MySequence Is Nothing Then track.MySequence = MySequence
            _children.Add(track)
        End Sub

        Public Sub AddBlock(block As TBaseBlock)
            block.ParentTrack = Me
            _blocks.Add(block)
        End Sub

        Public Sub SortBlocks()
            _blocks.Sort(Function(a, b) a.StartTime.CompareTo(b.StartTime))
        End Sub

        Public Function GetAllBlocks(withChildren As Boolean) As List(Of TBaseBlock)
            Dim res As New List(Of TBaseBlock)(_blocks)
            If withChildren Then
                For Each c As TBaseTrack In _children
                    res.AddRange(c.GetAllBlocks(True))
                Next
            End If
            Return res
        End Function

        Public Function GetSelectedBlocks(withChildren As Boolean) As List(Of TBaseBlock)
            Return GetAllBlocks(withChildren).FindAll(Function(b) b.Selected)
        End Function

        Public Function GetSelectedTracks() As List(Of TBaseTrack)
            Dim res As New List(Of TBaseTrack)
            If Selected Then res.Add(Me)
            For Each c As TBaseTrack In _children
                res.AddRange(c.GetSelectedTracks)
            Next
            Return res
        End Function

        ''' <summary>The topmost block under the point's X; the caller has already found the track by Y.</summary>
        Public Function GetBlockAtPoint(p As Point) As TBaseBlock
            For i As Integer = _blocks.Count - 1 To 0 Step -1
                Dim r As Rectangle = _blocks(i).DrawingRectangle
                If p.X >= r.Left AndAlso p.X <= r.Right Then Return _blocks(i)
            Next
            Return Nothing
        End Function

        ''' <summary>Draws the track's head row: background and name.</summary>
        Public Overridable Sub PaintTrack(g As Graphics)
            Dim r As Rectangle = DrawingRectangle
            Using b As New SolidBrush(If(Selected, Color.FromArgb(50, 60, 80), Color.FromArgb(40, 40, 40)))
                g.FillRectangle(b, r)
            End Using
            g.DrawRectangle(Pens.Black, r)
            Dim marker As String = If(_children.Count > 0, If(Expandet, "- ", "+ "), "")
            g.DrawString(marker & Name, SystemFonts.DefaultFont, Brushes.Gainsboro, r.Left + 14, r.Top + 4)
        End Sub

        ''' <summary>Places each block in the track's block area and draws it as a rectangle with its text.</summary>
        Public Overridable Sub PaintBlocks(g As Graphics, info As TTimeLineInformation)
            _selectedVisible.Clear()
            For Each b As TBaseBlock In _blocks
                Dim x As Integer = info.TimeToPixel(b.StartTime - info.TimeLeft)
                Dim w As Integer = Math.Max(1, info.TimeToPixel(b.LengthTime))
                b.DrawingRectangle = New Rectangle(x, _BlockArea.Top + 2, w, Math.Max(1, _BlockArea.Height - 4))
                If b.DrawingRectangle.Right < 0 OrElse b.DrawingRectangle.Left > info.ViewSize.Width Then Continue For
                b.Paint(g)
                If b.Selected Then _selectedVisible.Add(b)
            Next
        End Sub

        Public Overridable Sub OnMouseDown(sender As Object, e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then
                If e.X < DrawingRectangle.Left + 14 AndAlso _children.Count > 0 Then Expandet = Not Expandet
                Selected = True
            End If
        End Sub
        Public Overridable Sub OnMouseMove(sender As Object, e As MouseEventArgs)
        End Sub
        Public Overridable Sub OnMouseUp(sender As Object, e As MouseEventArgs)
            IsHandled = False
        End Sub
        Public Overridable Sub OnMouseEnter(sender As Object, e As EventArgs)
        End Sub
        Public Overridable Sub OnMouseLeave(sender As Object, e As EventArgs)
        End Sub
        Public Overridable Sub OnBlockMouseDown(sender As Object, e As MouseEventArgs, info As TTimeLineInformation)
        End Sub
        Public Overridable Sub OnBlockMouseMove(sender As Object, e As MouseEventArgs, info As TTimeLineInformation)
        End Sub
        Public Overridable Sub OnBlockMouseUp(sender As Object, e As MouseEventArgs, info As TTimeLineInformation)
        End Sub
        Public Overridable Sub OnBlockMouseDoubleClick(sender As Object, e As MouseEventArgs, info As TTimeLineInformation)
        End Sub
    End Class

    Partial Public Class TTrack_BaseTrackWithScenes
        Public Sub New()
        End Sub
        Public Sub New(sequence As TSequence)
            MyBase.New(sequence)
        End Sub
        Public Property DefaultIsTracking As Boolean
        Public Property DefaultFadeTime As Double
        Public Property DefaultDelayTime As Double
    End Class

    Partial Public Class TTrack_FixtureGroup
        Public Property FixtureGroup As TSelectionGroup
        Public Property DefaulPanorama As PanoramaTypes = PanoramaTypes.Mono
        Public Property DefaultWings As Integer = 1
        Public Property DefaultBlocks As Integer = 1
    End Class

    Partial Public Class TTrack_Function
        Public Sub New(sequence As TSequence)
            MyBase.New(sequence)
        End Sub
        Public Property Source_IdentifyTypeGUID As String = ""
    End Class

    Partial Public Class TTrack_Parameter
        Public Sub New(sequence As TSequence)
            MyBase.New(sequence)
        End Sub
        Public Property Parameter As Globals.PARAMETER_TYPES
        ' The sub fixture of the parameter: the first is 1, as a source's SubFixtureID.
        Public Property ParameterID As Integer = 1
    End Class

    Partial Public Class TTrack_Scenes
        Public Property Scene As TScene
    End Class

    Partial Public Class TTrack_KeyframeObject
        Public Sub SelectAllChildsAtPos(time As Double, selected As Boolean)
            For Each t As TBaseTrack In ChildTracks()
                For Each b As TBaseBlock In t.Blocks
                    If b.StartTime = time Then
                        b.Selected = selected
                        b.Memo_StartTime = b.StartTime
                        b.Memo_Lenght = b.LengthTime
                    End If
                Next
            Next
        End Sub
    End Class

    Partial Public Class TTrack_Video
        <Global.Globals.UseVideoChannelEditor>
        Public Property VideoSource As TBaseVideoSource

        ''' <summary>Overlapping video blocks get their fade times set to the overlap.</summary>
        Public Sub CheckAutoCrossfades()
            SortBlocks()
            For i As Integer = 1 To Blocks.Count - 1
                Dim a As TBlock_VideoFile = TryCast(Blocks(i - 1), TBlock_VideoFile)
                Dim b As TBlock_VideoFile = TryCast(Blocks(i), TBlock_VideoFile)
                If a Is Nothing OrElse b Is Nothing Then Continue For
                Dim overlap As Double = a.StartTime + a.LengthTime - b.StartTime
                If overlap > 0 Then
                    a.FadeTime_Out = overlap
                    b.FadeTime_In = overlap
                End If
            Next
        End Sub
    End Class

    Partial Public Class TBaseBlock
        Public Property StartTime As Double
        Public Property LengthTime As Double = 1
        Public Property Memo_StartTime As Double
        Public Property Memo_Lenght As Double
        Public Property DrawingRectangle As Rectangle
        Public Property ParentTrack As TBaseTrack
        Public Property ParentTrackGUID As Guid
        Public Property Selected As Boolean
        Public Property Text As String = ""

        ''' <summary>A copy with the same times and parent; deep copies also copy the block's own settings.</summary>
        Public Overridable Function Clone(deep As Boolean) As TBaseBlock
            Dim c As TBaseBlock = CType(Me.MemberwiseClone(), TBaseBlock)
            c.Selected = False
            Return c
        End Function

        Public Overridable Sub Dispose()
        End Sub

        Public Overridable Sub OnMouseDown(sender As Object, e As MouseEventArgs)
        End Sub
        Public Overridable Sub OnMouseMove(sender As Object, e As MouseEventArgs)
        End Sub
        Public Overridable Sub OnMouseUp(sender As Object, e As MouseEventArgs)
        End Sub

        Friend Sub Paint(g As Graphics)
            Dim r As Rectangle = DrawingRectangle
            Using b As New SolidBrush(If(Selected, Color.FromArgb(70, 110, 160), Color.FromArgb(60, 80, 100)))
                g.FillRectangle(b, r)
            End Using
            g.DrawRectangle(Pens.Black, r)
            If Text <> "" Then g.DrawString(Text, SystemFonts.DefaultFont, Brushes.White, r.Left + 2, r.Top + 2)
        End Sub

        Public Sub PaintAsGhost(g As Graphics)
            Using b As New SolidBrush(Color.FromArgb(90, 200, 200, 200))
                g.FillRectangle(b, DrawingRectangle)
            End Using
        End Sub
    End Class

    ''' <summary>Fade and delay times of a scene block, in seconds.</summary>
    Partial Public Class TBlockProperties_SceneFadeDelay
        Public Property FadeTime_In As Double
        Public Property FadeTime_Out As Double
        Public Property DelayTime_In As Double
        Public Property DelayTime_Out As Double

        Public Function Clone(deep As Boolean) As TBlockProperties_SceneFadeDelay
            Return CType(Me.MemberwiseClone(), TBlockProperties_SceneFadeDelay)
        End Function
    End Class

    Partial Public Class TBlock_Scene
        Private _fade As New TBlockProperties_SceneFadeDelay

        Public ReadOnly Property FadeOptions As TBlockProperties_SceneFadeDelay
            Get
                Return _fade
            End Get
        End Property
        ''' <summary>The fade options' times under the names the editor's tools record for undo.</summary>
        Public Property FadeTime_In As Double
            Get
                Return _fade.FadeTime_In
            End Get
            Set(value As Double)
                _fade.FadeTime_In = value
            End Set
        End Property
        Public Property FadeTime_Out As Double
            Get
                Return _fade.FadeTime_Out
            End Get
            Set(value As Double)
                _fade.FadeTime_Out = value
            End Set
        End Property
        Public Property DelayTime_In As Double
            Get
                Return _fade.DelayTime_In
            End Get
            Set(value As Double)
                _fade.DelayTime_In = value
            End Set
        End Property
        Public Property DelayTime_Out As Double
            Get
                Return _fade.DelayTime_Out
            End Get
            Set(value As Double)
                _fade.DelayTime_Out = value
            End Set
        End Property
        Public Property tempFadeOptions As TBlockProperties_SceneFadeDelay
        Public Property Tracking As Boolean
        Public Property Memo_FadeTime_In As Double

        ''' <summary>End of the fade in: start plus delay in plus fade in.</summary>
        Public Function GetFadePoint1() As Double
            Return StartTime + _fade.DelayTime_In + _fade.FadeTime_In
        End Function
        ''' <summary>Start of the fade out: end minus delay out minus fade out.</summary>
        Public Function GetFadePoint2() As Double
            Return StartTime + LengthTime - _fade.DelayTime_Out - _fade.FadeTime_Out
        End Function
        Public Function GetDelayPoint1() As Double
            Return StartTime + _fade.DelayTime_In
        End Function
        Public Function GetDelayPoint2() As Double
            Return StartTime + LengthTime - _fade.DelayTime_Out
        End Function

        Public Overrides Function Clone(deep As Boolean) As TBaseBlock
            Dim c As TBlock_Scene = CType(MyBase.Clone(deep), TBlock_Scene)
            c._fade = _fade.Clone(True)
            Return c
        End Function
    End Class

    ''' <summary>How the delays of a scene block's fade in and out are spread over the fixtures.</summary>
    Public Class TPanoramaArrangement
        Public Property Arrangement_FadeIn As PanoramaTypes = PanoramaTypes.Mono
        Public Property Arrangement_FadeIn_Wings As Integer = 1
        Public Property Arrangement_FadeIn_Blocks As Integer = 1
        Public Property Arrangement_FadeIn_MirrorWings As Boolean
        Public Property Arrangement_FadeOut As PanoramaTypes = PanoramaTypes.Mono
        Public Property Arrangement_FadeOut_Wings As Integer = 1
        Public Property Arrangement_FadeOut_Blocks As Integer = 1
        Public Property Arrangement_FadeOut_MirrorWings As Boolean

        Friend Function Copy() As TPanoramaArrangement
            Return CType(Me.MemberwiseClone(), TPanoramaArrangement)
        End Function
    End Class

    Partial Public Class TBlock_WithScene
        Private _panorama As New TPanoramaArrangement

        Public Property Scene As TScene
        Public Property SceneGUID As Guid

        Public ReadOnly Property PanoramaArrangement As TPanoramaArrangement
            Get
                Return _panorama
            End Get
        End Property

        ''' <summary>Finds the block's scene again by its GUID in the sequence's scene list, then among the project's scenes.</summary>
        Public Sub ReorgAfterLoad(project As TProject, sequence As TSequence)
            If sequence Is Nothing Then Return
            For Each s As TScene In sequence.InternalSceneList.Concat(If(project Is Nothing, New List(Of TScene), project.GetAllScenes()))
                If s.GUID = SceneGUID Then
                    Scene = s
                    Return
                End If
            Next
        End Sub

        Public Overrides Function Clone(deep As Boolean) As TBaseBlock
            Dim c As TBlock_WithScene = CType(MyBase.Clone(deep), TBlock_WithScene)
            c._panorama = _panorama.Copy()
            If deep AndAlso Scene IsNot Nothing Then
                c.Scene = Scene.Clone(True)
                c.SceneGUID = c.Scene.GUID
            End If
            Return c
        End Function
    End Class

    Partial Public Class TBlock_AudioFile
        Public Property FileName As String = ""
        Public Property FadeTime_In As Double
        Public Property FadeTime_Out As Double
        Public Property TempFadeTime_In As Double
        Public Property TempfadeTime_Out As Double
        Public Property StartTimeInAudioStream As Double

        ''' <summary>The grip at the block's left edge that cuts the audio start.</summary>
        Public ReadOnly Property rcCutLeft As Rectangle
            Get
                Return New Rectangle(DrawingRectangle.Left, DrawingRectangle.Top, 6, DrawingRectangle.Height)
            End Get
        End Property
    End Class

    Partial Public Class TBlock_VideoFile
        Public Property FileName As String = ""
        Public Property FadeTime_In As Double
        Public Property FadeTime_Out As Double
        Public Property TempFadeTime_In As Double
        Public Property TempfadeTime_Out As Double
    End Class

    Partial Public Class TBlock_Keyframe
        Public Property InitialKey As Boolean
        Public Property IsGroupBlock As Boolean
    End Class

End Namespace

' Plain stand-in for the engine's patch: the patch manager (DMX addresses and fixture IDs of the
' project's fixtures), the channel info (which sources sit on which DMX channel) and the
' multi-patch (the patch as a list of rows). The address and ID rules compute for real on the
' project's fixtures: a patched fixture takes its patched mode's channel count from its start
' address on its line (lines count from 0, 512 channels each, no fixture spans two lines).
' Nothing is sent to a device and nobody is asked anything.
Imports V3D.Objects

Namespace V3D

    ''' <summary>Patches the project's fixtures and hands out fixture IDs.</summary>
    Public Class TFixturePatchManager
        Private ReadOnly _project As TBaseProject

        Public Sub New(project As TBaseProject)
            _project = project
        End Sub

        ''' <summary>The channels a fixture takes: its patched mode's channel count, at least 1.</summary>
        Private Shared Function ChannelsOf(fixture As TFixture) As Integer
            Return Math.Max(1, fixture.GetChannelRange)
        End Function

        ''' <summary>True when count channels from line.start lie inside one line and no patched
        ''' fixture but those in except uses any of them.</summary>
        Private Function RangeIsFree(line As Integer, start As Integer, count As Integer, except As ICollection(Of TFixture)) As Boolean
            count = Math.Max(1, count)
            If line < 0 OrElse line >= DMX_Buffer.Lines OrElse start < 1 OrElse start + count - 1 > 512 Then Return False
            Dim first As Integer = line * 512 + start
            Dim last As Integer = first + count - 1
            For Each f As TFixture In _project.EveryFixture
                If Not f.IsPatched OrElse f.PatchedMode Is Nothing Then Continue For
                If except IsNot Nothing AndAlso except.Contains(f) Then Continue For
                Dim fFirst As Integer = f.DMXLine * 512 + f.DMXStartAddr
                Dim fLast As Integer = fFirst + ChannelsOf(f) - 1
                If fFirst <= last AndAlso first <= fLast Then Return False
            Next
            Return True
        End Function

        Public Function CheckAddressRangeIsFree(address As Globals.TDMXAddress, count As Integer) As Boolean
            Return RangeIsFree(address.DMXLine, address.DMXChannel, count, Nothing)
        End Function

        ''' <summary>The first start address from line.start on at which count channels are free;
        ''' False when there is none up to the last line.</summary>
        Private Function FindFreeRange(ByRef line As Integer, ByRef start As Integer, count As Integer, except As ICollection(Of TFixture)) As Boolean
            While line < DMX_Buffer.Lines
                If start + Math.Max(1, count) - 1 > 512 Then
                    line += 1
                    start = 1
                    Continue While
                End If
                If RangeIsFree(line, start, count, except) Then Return True
                start += 1
            End While
            Return False
        End Function

        ''' <summary>Would forget the answer the user gave for an address that is taken. The
        ''' stand-in asks nothing (see PatchFixtureToAddress), so there is no answer to forget.</summary>
        Public Sub ResetAskAgain()
        End Sub

        ''' <summary>Patches the fixture to the address. When findFree is set and its channels are
        ''' not free there, it goes to the next free range instead (where the engine would ask).
        ''' A fixture without a patched mode is not patched.</summary>
        Public Sub PatchFixtureToAddress(fixture As TFixture, address As Globals.TDMXAddress, findFree As Boolean)
            PatchFixtureToAddress(New List(Of TFixture) From {fixture}, address, -1, findFree)
        End Sub

        ''' <summary>Patches the fixtures one after the other from the address; each next fixture
        ''' starts stepWidth channels further, or right after the one before when stepWidth is
        ''' below 1. A fixture that would pass the end of a line starts on the next line. With
        ''' findFree, each goes to the next range that no other fixture uses.</summary>
        Public Sub PatchFixtureToAddress(fixtures As List(Of TFixture), address As Globals.TDMXAddress, stepWidth As Integer, findFree As Boolean)
            Dim line As Integer = address.DMXLine
            Dim start As Integer = address.DMXChannel
            Dim moving As New HashSet(Of TFixture)(fixtures.Where(Function(f) f IsNot Nothing))
            For Each f As TFixture In fixtures
                If f Is Nothing OrElse f.PatchedMode Is Nothing Then Continue For
                Dim count As Integer = ChannelsOf(f)
                If start + count - 1 > 512 Then
                    line += 1
                    start = 1
                End If
                If findFree Then
                    ' Fixtures of this call not yet placed do not block the range.
                    moving.Remove(f)
                    If Not FindFreeRange(line, start, count, moving) Then Exit For
                End If
                f.DMXLine = line
                f.DMXStartAddr = start
                start += If(stepWidth > 0, stepWidth, count)
            Next
        End Sub

        ''' <summary>Patches the fixtures from line.address (each next to the one before, or
        ''' stepWidth apart) and gives them free fixture IDs from firstFixtureID on.</summary>
        Public Sub AutoPatch(fixtures As List(Of TFixture), line As Integer, address As Integer, stepWidth As Integer, firstFixtureID As Integer, findFree As Boolean)
            PatchFixtureToAddress(fixtures, New Globals.TDMXAddress(line, address), stepWidth, findFree)
            For Each f As TFixture In fixtures
                If f IsNot Nothing Then f.FixtureID = GetNextFreeFixtureID(firstFixtureID, f)
            Next
        End Sub

        ''' <summary>True when id is a fixture ID (above 0) that no fixture but except has.</summary>
        Public Function FixtureID_IsFree(id As Integer, except As TFixture) As Boolean
            If id < 1 Then Return False
            Return Not _project.EveryFixture.Exists(Function(f) f IsNot except AndAlso f.FixtureID = id)
        End Function

        ''' <summary>The first free fixture ID from start on (IDs count from 1).</summary>
        Public Function GetNextFreeFixtureID(start As Integer, except As TFixture) As Integer
            Dim used As New HashSet(Of Integer)(_project.EveryFixture.Where(Function(f) f IsNot except).Select(Function(f) f.FixtureID))
            Dim id As Integer = Math.Max(1, start)
            While used.Contains(id)
                id += 1
            End While
            Return id
        End Function

        ''' <summary>The highest fixture ID in use, 0 when there is none.</summary>
        Public Function GetLastFixtureID() As Integer
            Dim last As Integer = 0
            For Each f As TFixture In _project.EveryFixture
                last = Math.Max(last, f.FixtureID)
            Next
            Return last
        End Function

        ''' <summary>Switches each fixture to its mode with the GUID; fixtures without such a mode
        ''' keep theirs. The patch address stays.</summary>
        Public Sub Fixture_ChangeMode(fixtures As List(Of TFixture), modeGuid As Guid)
            For Each f As TFixture In fixtures
                Dim g As Guid
                Dim m As TFeatureMode = f.Modes.Find(Function(x) Guid.TryParse(x.GUID, g) AndAlso g = modeGuid)
                If m IsNot Nothing Then f.PatchedMode = m
            Next
        End Sub

        ''' <summary>Takes the current patch of every fixture into the multi-patch.</summary>
        Public Sub UpdateCurrentMultiPatch()
            Dim items As List(Of TPatchInfoFixtureItem) = _project.MultiPatch.CurrentPatch.Items
            items.Clear()
            For Each f As TFixture In _project.EveryFixture
                Dim item As New TPatchInfoFixtureItem With {.Fixture = f, .FixtureGUID = f.GUID, .IsPatched = f.IsPatched}
                If f.PatchedMode IsNot Nothing Then
                    item.ModeGUID = f.PatchedMode.GUID
                    item.dmxLine = f.DMXLine
                    item.dmxChan = f.DMXStartAddr
                End If
                items.Add(item)
            Next
        End Sub
    End Class

    ''' <summary>The sources on each DMX channel (absolute, from 1: line * 512 + channel), from
    ''' the patch of the project's fixtures. The map is built again when Update is called or any
    ''' fixture's patch or the project's fixtures changed.</summary>
    Public Class TChannelInfo
        Private ReadOnly _project As TBaseProject
        Private ReadOnly _channels As New Dictionary(Of Integer, List(Of TSource_DMX))
        Private _builtVersion As Integer = -1

        Public Sub New(project As TBaseProject)
            _project = project
        End Sub

        Public Sub Update()
            _channels.Clear()
            For Each f As TFixture In _project.EveryFixture
                If Not f.IsPatched OrElse f.PatchedMode Is Nothing Then Continue For
                ' The addresses come from this fixture.
                Dim start As Integer = f.DMXLine * 512 + f.DMXStartAddr - 1
                For Each s As TSource_DMX In f.PatchedMode.DataSources
                    Add(start + s.Slot1, s)
                    If s.SlotType = TSource_DMX.SlotTypes.C16bit AndAlso s.Slot2 > 0 Then Add(start + s.Slot2, s)
                Next
            Next
            _builtVersion = TFixture.PatchVersion
        End Sub

        Private Sub Add(channel As Integer, source As TSource_DMX)
            Dim list As List(Of TSource_DMX) = Nothing
            If Not _channels.TryGetValue(channel, list) Then
                list = New List(Of TSource_DMX)
                _channels(channel) = list
            End If
            If Not list.Contains(source) Then list.Add(source)
        End Sub

        ''' <summary>Every source on the channel (more than one where fixtures overlap).</summary>
        Public Function GetSource(channel As Integer) As List(Of TSource_DMX)
            If _builtVersion <> TFixture.PatchVersion Then Update()
            Dim list As List(Of TSource_DMX) = Nothing
            If _channels.TryGetValue(channel, list) Then Return New List(Of TSource_DMX)(list)
            Return New List(Of TSource_DMX)
        End Function

        ''' <summary>The first source on the channel, Nothing when the channel is not patched.</summary>
        Public Function GetFirstSourceFromStack(channel As Integer) As TSource_DMX
            If _builtVersion <> TFixture.PatchVersion Then Update()
            Dim list As List(Of TSource_DMX) = Nothing
            If _channels.TryGetValue(channel, list) AndAlso list.Count > 0 Then Return list(0)
            Return Nothing
        End Function

        ''' <summary>Counts for the debugger window.</summary>
        Public ReadOnly Property DebuggerInfo As Object
            Get
                If _builtVersion <> TFixture.PatchVersion Then Update()
                Return New With {.PatchedChannels = _channels.Count, .OverlappingChannels = _channels.Values.Where(Function(l) l.Count > 1).Count()}
            End Get
        End Property
    End Class

    ''' <summary>The project's patch as rows; CurrentPatch is the patch in use.</summary>
    Public Class TMultiPatch
        Public ReadOnly Property CurrentPatch As New TPatchInfo
    End Class

    Public Class TPatchInfo
        Public ReadOnly Property Items As New List(Of TPatchInfoFixtureItem)
    End Class

    ''' <summary>One fixture's row of a patch: line (from 0) and start channel.</summary>
    Public Class TPatchInfoFixtureItem
        Public Property Fixture As TFixture
        Public Property FixtureGUID As Guid
        Public Property IsPatched As Boolean
        Public Property ModeGUID As String = ""
        Public Property dmxLine As Integer
        Public Property dmxChan As Integer
    End Class

End Namespace

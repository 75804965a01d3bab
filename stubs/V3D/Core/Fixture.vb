' Plain stand-in for the engine's fixture object (V3D.Objects.TFixture): it holds its patch
' (line, address, mode), its modes, sub-fixtures and connectors as callers set them, and counts
' every change of its patch so the project's channel info knows when to build its map again.
Imports SlimDX

Namespace V3D.Objects
    Partial Public Class TFixture
        Public Sub New()
            Category = "Fixture"
        End Sub

        Public Property Manufacturer As String = ""
        Public Property RevisionDate As Date
        Public Property Weight As Single
        ''' <summary>The fixture's row in the fixture report.</summary>
        Public ReadOnly Property Report As TFixtureManagerTableItem
            Get
                Return New TFixtureManagerTableItem(Me)
            End Get
        End Property
        Public Property UserPosition As String = ""
        Public Property IsAggregat As Boolean
        Public Property NoModuleCombination As Boolean
        Public Property PatchColor As Color = Color.LightGray

        ' Patch: the DMX line (universe) counts from 0, the start address from 1 (0: not patched).
        Private _dmxLine As Integer
        Private _dmxStartAddr As Integer
        Private _patchedMode As TFeatureMode

        ''' <summary>Counts changes of any fixture's patch (line, address, mode); the channel info
        ''' builds its channel map again when it has moved on.</summary>
        Friend Shared PatchVersion As Integer

        Public Property DMXLine As Integer
            Get
                Return _dmxLine
            End Get
            Set(ByVal value As Integer)
                _dmxLine = value
                PatchVersion += 1
            End Set
        End Property

        Public Property DMXStartAddr As Integer
            Get
                Return _dmxStartAddr
            End Get
            Set(ByVal value As Integer)
                _dmxStartAddr = value
                PatchVersion += 1
            End Set
        End Property

        Public Property TempDMXChan As Integer

        ''' <summary>Same as DMXStartAddr.</summary>
        Public Property DMXAddress As Integer
            Get
                Return DMXStartAddr
            End Get
            Set(ByVal value As Integer)
                DMXStartAddr = value
            End Set
        End Property

        ''' <summary>"universe.address" with the universe counted from 1, or "-" when not patched.</summary>
        Public ReadOnly Property DMXStartAddressText As String
            Get
                If Not IsPatched Then Return "-"
                Return (DMXLine + 1) & "." & DMXStartAddr
            End Get
        End Property

        Public ReadOnly Property IsPatched As Boolean
            Get
                Return DMXStartAddr > 0
            End Get
        End Property

        ' Modes
        Public ReadOnly Property Modes As New List(Of TFeatureMode)
        Public Property PatchedMode As TFeatureMode
            Get
                Return _patchedMode
            End Get
            Set(ByVal value As TFeatureMode)
                _patchedMode = value
                PatchVersion += 1
                ' A fixture patched in a mode has a sub-fixture for each sub-fixture number of its channels.
                UpdateSubFixtures()
            End Set
        End Property

        Public Property PatchedModeIndex As Integer
            Get
                Return If(PatchedMode Is Nothing, -1, Modes.IndexOf(PatchedMode))
            End Get
            Set(ByVal value As Integer)
                PatchedMode = If(value >= 0 AndAlso value < Modes.Count, Modes(value), Nothing)
            End Set
        End Property

        ''' <summary>Number of DMX channels of the patched mode (0 without one).</summary>
        Public ReadOnly Property GetChannelRange As Integer
            Get
                If PatchedMode Is Nothing Then Return 0
                Return PatchedMode.GetChannelCount
            End Get
        End Property

        ' Parts
        Private _subFixtures As New List(Of TSubFixture)

        ''' <summary>The fixture's own sub-fixtures, then its children's, read when asked for: a
        ''' module's children are moved in after its UpdateSubFixtures.</summary>
        Public Overrides ReadOnly Property SubFixtures As List(Of TSubFixture)
            Get
                If Childs.Count = 0 Then Return _subFixtures
                Return _subFixtures.Concat(MyBase.SubFixtures).ToList()
            End Get
        End Property

        ''' <summary>Child fixtures that are intelligent (have modes).</summary>
        Public ReadOnly Property IntelligentChilds As List(Of TFixture)
            Get
                Return GetChildFixtures(True).Where(Function(f) f.Modes.Count > 0).ToList()
            End Get
        End Property

        ''' <summary>Rebuilds the fixture's own sub-fixtures and links each channel of the patched
        ''' mode to its sub-fixture; the children's are added when SubFixtures is read.</summary>
        Public Sub UpdateSubFixtures(Optional ByVal project As Global.V3D.TProject = Nothing)
            Dim own = _subFixtures.Where(Function(s) s.ParentFixture Is Me).ToList()
            ' A patched fixture has a sub-fixture of its own for each sub-fixture number of its channels.
            If own.Count = 0 AndAlso PatchedMode IsNot Nothing Then own = PatchedMode.DataSources.Select(Function(s) s.SubFixtureID).Distinct().Select(Function(id) New Global.V3D.TSubFixture With {.ParentFixture = Me, .SubFixID = id}).ToList()
            If PatchedMode IsNot Nothing Then
                For Each s In PatchedMode.DataSources
                    s.SubFixture = own.FirstOrDefault(Function(o) o.SubFixID = s.SubFixtureID)
                Next
            End If
            ' A new list: a copy of a fixture holds the same list as its original until here.
            _subFixtures = own
        End Sub

        ''' <summary>A copy with its own modes, channels and connectors, patched in the same mode.</summary>
        Public Overrides Function Clone(ByVal deep As Boolean) As TNullObject
            Dim c = DirectCast(MyBase.Clone(deep), TFixture)
            c._Modes = Modes.Select(Function(m) New TFeatureMode(c) With {.Name = m.Name, .GUID = m.GUID}).ToList()
            For i = 0 To Modes.Count - 1
                c.Modes(i).DataSources.AddRange(Modes(i).DataSources.Select(Function(s) s.CopyFor(c)))
            Next
            c._Connectors = Connectors.Select(Function(x) x.CopyFor(c)).ToList()
            c.PatchedModeIndex = PatchedModeIndex
            Return c
        End Function

        ''' <summary>Sets the function of every channel of every mode back to the settings of a new channel.</summary>
        Public Sub Initialize_FunctionDefaultSettings()
            For Each m In Modes
                For Each source In m.DataSources
                    source.ResetFunction()
                Next
            Next
        End Sub

        Public ReadOnly Property Connectors As New List(Of Global.V3D.TBaseConnector)

        Public Function GetInputCount() As Integer
            Return Connectors.Where(Function(c) c.ConnectorType = Global.V3D.Objects.ConnectorType.InputConnector OrElse c.ConnectorType = Global.V3D.Objects.ConnectorType.Input).Count()
        End Function

        Public Function GetOutputCount() As Integer
            Return Connectors.Where(Function(c) c.ConnectorType = Global.V3D.Objects.ConnectorType.OutputConnector).Count()
        End Function

        ''' <summary>A position the fixture is tracked to (a followspot target).</summary>
        Public Property TrackPosition As Vector3?

        Public Sub TrackAtPosition(ByVal position As Vector3)
            TrackPosition = position
        End Sub

        ''' <summary>True when all fixtures are of the same library type (and there is at least one).</summary>
        Public Shared Function CompareFixtures(ByVal fixtures As IEnumerable(Of TFixture)) As Boolean
            Dim list = fixtures.ToList()
            If list.Count = 0 Then Return False
            Return list.All(Function(f) f.LibraryGuid = list(0).LibraryGuid AndAlso f.Name = list(0).Name)
        End Function
    End Class
End Namespace

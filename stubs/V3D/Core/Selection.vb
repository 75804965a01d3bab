' Plain stand-in for the engine's selection manager (V3D.TSelectionManager): it keeps the
' selected objects, the fixtures among them and their sub-fixtures (pre-selection), and the
' post-selection the programmer filters from it. Selection_Add/Clear raise AfterSelectionChange
' when asked to.
Imports SlimDX
Imports V3D.Objects

Namespace V3D
    ''' <summary>The selected objects by GUID in selection order; Reverse turns the order round.</summary>
    Public Class TSelectedObjects
        Inherits Dictionary(Of Guid, TNullObject)

        Public Sub Reverse()
            Dim items = Values.Reverse().ToList()
            Clear()
            For i = 0 To items.Count - 1
                items(i).SelectionIndex = i + 1
                Add(items(i).GUID, items(i))
            Next
        End Sub
    End Class

    Partial Public Class TSelectionManager
        Private ReadOnly _project As TBaseProject
        Private ReadOnly _selected As New TSelectedObjects
        Private ReadOnly _preSub As New List(Of TSubFixture)
        Private _postSub As New List(Of TSubFixture)

        Public Sub New(ByVal project As TBaseProject)
            _project = project
        End Sub

        Public Property LastSelectionIndex As Integer

        ''' <summary>The selected objects by GUID, in the order they were selected.</summary>
        Public ReadOnly Property SelectedObjects As TSelectedObjects
            Get
                Return _selected
            End Get
        End Property

        ''' <summary>The selected objects ordered by SelectionIndex.</summary>
        Public ReadOnly Property SelectedObjectsSorted As List(Of TNullObject)
            Get
                Return _selected.Values.OrderBy(Function(o) o.SelectionIndex).ToList()
            End Get
        End Property

        Public ReadOnly Property SelectedFixtures As Dictionary(Of Guid, TFixture)
            Get
                Return _selected.Values.OfType(Of TFixture)().ToDictionary(Function(f) f.GUID)
            End Get
        End Property

        Public ReadOnly Property PreSelectedFixtures As Dictionary(Of Guid, TFixture)
            Get
                Return SelectedFixtures
            End Get
        End Property

        ''' <summary>The fixtures of the post-selected sub-fixtures.</summary>
        Public ReadOnly Property PostSelectedFixtures As Dictionary(Of Guid, TFixture)
            Get
                Dim d As New Dictionary(Of Guid, TFixture)
                For Each s In _postSub
                    Dim f = TryCast(s.ParentFixture, TFixture)
                    If f IsNot Nothing AndAlso Not d.ContainsKey(f.GUID) Then d.Add(f.GUID, f)
                Next
                Return d
            End Get
        End Property

        Public ReadOnly Property PreSelectedSubFixtures As Dictionary(Of Integer, TSubFixture)
            Get
                Return Indexed(_preSub)
            End Get
        End Property

        Public ReadOnly Property PostSelectedSubFixtures As Dictionary(Of Integer, TSubFixture)
            Get
                Return Indexed(_postSub)
            End Get
        End Property

        Private Shared Function Indexed(ByVal list As List(Of TSubFixture)) As Dictionary(Of Integer, TSubFixture)
            Dim d As New Dictionary(Of Integer, TSubFixture)
            For i = 0 To list.Count - 1
                d.Add(i, list(i))
            Next
            Return d
        End Function

        Public Function GetSelectedFixtureCount() As Integer
            Return _selected.Values.OfType(Of TFixture)().Count()
        End Function

        ''' <summary>Selects an object, a sub-fixture, or each item of a list of them.</summary>
        Public Sub Selection_Add(ByVal sender As Object, ByVal item As Object, ByVal fireEvent As Boolean)
            AddItem(item)
            RebuildSubFixtures()
            If fireEvent Then TEvent.Raise_AfterSelectionChange(sender)
        End Sub

        Private Sub AddItem(ByVal item As Object)
            If item Is Nothing Then Return
            If TypeOf item Is TNullObject Then
                Dim o = DirectCast(item, TNullObject)
                If Not _selected.ContainsKey(o.GUID) Then
                    LastSelectionIndex += 1
                    o.SelectionIndex = LastSelectionIndex
                    o.Selected = True
                    _selected.Add(o.GUID, o)
                End If
            ElseIf TypeOf item Is TSubFixture Then
                Dim f = TryCast(CObj(item).ParentFixture, TNullObject)
                If f IsNot Nothing Then AddItem(f)
                If Not _preSub.Contains(DirectCast(item, TSubFixture)) Then _extraSub.Add(DirectCast(item, TSubFixture))
            ElseIf TypeOf item Is TSelectionGroup Then
                ' A selection group selects its items' fixtures.
                For Each i In DirectCast(item, TSelectionGroup).Items
                    AddItem(i.Fixture)
                Next
            ElseIf TypeOf item Is IEnumerable AndAlso Not TypeOf item Is String Then
                For Each i In DirectCast(item, IEnumerable)
                    AddItem(i)
                Next
            End If
        End Sub

        ' Sub-fixtures selected on their own (not through their fixture).
        Private ReadOnly _extraSub As New List(Of TSubFixture)

        Public Sub Selection_Remove(ByVal item As Object)
            Selection_Remove(Nothing, item, True)
        End Sub

        Public Sub Selection_Remove(ByVal sender As Object, ByVal item As Object, ByVal fireEvent As Boolean)
            RemoveItem(item)
            RebuildSubFixtures()
            If fireEvent Then TEvent.Raise_AfterSelectionChange(sender)
        End Sub

        Private Sub RemoveItem(ByVal item As Object)
            If item Is Nothing Then Return
            If TypeOf item Is TNullObject Then
                Dim o = DirectCast(item, TNullObject)
                If _selected.Remove(o.GUID) Then o.Selected = False
            ElseIf TypeOf item Is TSubFixture Then
                _extraSub.Remove(DirectCast(item, TSubFixture))
            ElseIf TypeOf item Is IEnumerable AndAlso Not TypeOf item Is String Then
                For Each i In DirectCast(item, IEnumerable).Cast(Of Object)().ToList()
                    RemoveItem(i)
                Next
            End If
        End Sub

        Public Sub Selection_Clear(ByVal sender As Object, ByVal fireEvent As Boolean)
            For Each o In _selected.Values
                o.Selected = False
            Next
            _selected.Clear()
            _extraSub.Clear()
            LastSelectionIndex = 0
            RebuildSubFixtures()
            If fireEvent Then TEvent.Raise_AfterSelectionChange(sender)
        End Sub

        ''' <summary>Pre-selection: the sub-fixtures of the selected fixtures and those selected alone;
        ''' the post-selection starts as all of them.</summary>
        Private Sub RebuildSubFixtures()
            _preSub.Clear()
            For Each f In SelectedObjectsSorted.OfType(Of TFixture)()
                For Each s In f.SubFixtures
                    If Not _preSub.Contains(s) Then _preSub.Add(s)
                Next
            Next
            For Each s In _extraSub
                If Not _preSub.Contains(s) Then _preSub.Add(s)
            Next
            _postSub = New List(Of TSubFixture)(_preSub)
        End Sub

        ''' <summary>Numbers the selection 1, 2, 3 ... in the order it was made.</summary>
        Public Sub SetDefaultSelectionIndex()
            Dim i = 0
            For Each o In SelectedObjectsSorted
                i += 1
                o.SelectionIndex = i
            Next
            LastSelectionIndex = i
        End Sub

        ' Post filters: each returns the new post-selection.
        Public Function SetPostFilter_Reset() As List(Of TSubFixture)
            _postSub = New List(Of TSubFixture)(_preSub)
            Return _postSub
        End Function
        Public Function SetPostFilter_Odd() As List(Of TSubFixture)
            _postSub = _preSub.Where(Function(s, i) i Mod 2 = 0).ToList()
            Return _postSub
        End Function
        Public Function SetPostFilter_Even() As List(Of TSubFixture)
            _postSub = _preSub.Where(Function(s, i) i Mod 2 = 1).ToList()
            Return _postSub
        End Function
        Public Function SetPostFilter_LeftWing() As List(Of TSubFixture)
            _postSub = _preSub.Take((_preSub.Count + 1) \ 2).ToList()
            Return _postSub
        End Function
        Public Function SetPostFilter_RightWing() As List(Of TSubFixture)
            _postSub = _preSub.Skip(_preSub.Count \ 2).ToList()
            Return _postSub
        End Function
        Public Function SetPostFilter_Invert() As List(Of TSubFixture)
            _postSub = _preSub.Where(Function(s) Not _postSub.Contains(s)).ToList()
            Return _postSub
        End Function
        ''' <summary>The programmer's own sub-selection (its step and select-on/off buttons).</summary>
        Friend Sub SetPostSelection(ByVal subFixtures As List(Of TSubFixture))
            _postSub = New List(Of TSubFixture)(subFixtures)
        End Sub

        ''' <summary>count values from 0 to 1 spread over the items: split into blocks, each block
        ''' split into wings, every second wing mirrored, in the fan's direction.</summary>
        Public Function CreatePanorama(ByVal type As Object, ByVal wings As Integer, ByVal blocks As Integer, ByVal count As Integer, ByVal fromStart As Boolean, ByVal invert As Boolean) As List(Of Single)
            Dim result As New List(Of Single)
            If count <= 0 Then Return result
            ' Without a fan (Mono) every fixture moves by the full amount.
            If PanoramaTypes.Mono.Equals(type) Then Return Enumerable.Repeat(1.0F, count).ToList()
            Dim blockSize = CInt(Math.Ceiling(count / Math.Max(1, blocks)))
            Dim wingSize = CInt(Math.Ceiling(blockSize / Math.Max(1, wings)))
            For i = 0 To count - 1
                Dim inBlock = i Mod blockSize
                Dim wing = inBlock \ Math.Max(1, wingSize)
                Dim inWing = inBlock Mod Math.Max(1, wingSize)
                Dim v As Single = If(wingSize <= 1, 0, CSng(inWing / (wingSize - 1)))
                If wing Mod 2 = 1 Then v = 1 - v
                ' The fan's direction, as a scene's delays take it.
                v = TScene.PanoramaValue(CType(type, PanoramaTypes), v)
                If invert Then v = 1 - v
                result.Add(v)
            Next
            Return result
        End Function

        ''' <summary>The panorama settings changed: raises TEvent.PanoramaChanged.</summary>
        Public Sub UpdatePanorama(Optional ByVal mode As Object = Nothing, Optional ByVal type As Object = Nothing, Optional ByVal wings As Integer = 1, Optional ByVal blocks As Integer = 1, Optional ByVal invert As Boolean = False)
            TEvent.Raise_PanoramaChanged(Me)
        End Sub

        ''' <summary>The centre of the selected objects' world positions.</summary>
        Public ReadOnly Property SelectionCenter As Vector3
            Get
                If _selected.Count = 0 Then Return New Vector3()
                Dim sum As New Vector3()
                For Each o In _selected.Values
                    sum = sum + o.GetWorldSpacePosition()
                Next
                Return sum * (1.0F / _selected.Count)
            End Get
        End Property

        ''' <summary>The box around the selected objects' world positions.</summary>
        Public Function GetSelectionBoundingBox() As BoundingBox
            If _selected.Count = 0 Then Return New BoundingBox(New Vector3(), New Vector3())
            Dim ps = _selected.Values.Select(Function(o) o.GetWorldSpacePosition()).ToList()
            Return New BoundingBox(New Vector3(ps.Min(Function(p) p.X), ps.Min(Function(p) p.Y), ps.Min(Function(p) p.Z)),
                                   New Vector3(ps.Max(Function(p) p.X), ps.Max(Function(p) p.Y), ps.Max(Function(p) p.Z)))
        End Function
    End Class
End Namespace

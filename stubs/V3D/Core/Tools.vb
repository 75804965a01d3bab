' Plain stand-in for the engine's editing tools: the fixture hang tool (places copies of objects
' along the selected splines), the frontal texture mapper and the terrain tools. They hold their
' settings; the hang tool and the terrain tools change the project's objects, nothing is drawn.
Imports System.IO
Imports SlimDX

Namespace V3D
    ''' <summary>One entry of the hang tool: the objects to place as one element.</summary>
    Partial Public Class TFixtureHangtoolEntry
        Public Property Name As String = ""
        Public Property Thumpnail As Image
        Public Property Objects As List(Of Global.V3D.Objects.TNullObject)
    End Class

    Partial Public Class TFixtureHangTool
        Private ReadOnly _engine As TV3DEngine

        Public Sub New(ByVal engine As TV3DEngine)
            _engine = engine
        End Sub

        Public Property ObjectsToPlace As New List(Of TFixtureHangtoolEntry)
        Public Property Count As Integer = 1
        ''' <summary>Part of each spline used, in percent.</summary>
        Public Property SplineFrom As Single = 0
        Public Property SplineTo As Single = 100
        Public Property SplineShift As Single
        Public Property SplineRotAlign As Global.V3D.Defines.TOrientation = Global.V3D.Defines.TOrientation.Y
        Public Property SplineRotXOff As Single
        Public Property SplineRotYOff As Single
        Public Property SplineRotZOff As Single
        Public Property RailRotationActive As Single
        Public Property ElementLimitFrom As Single
        Public Property ElementLimitTo As Single
        Public Property PerElement As Boolean

        ''' <summary>Where each element goes: (entry, position, rotation), set by ArrangeEntries.</summary>
        Public ReadOnly Property Placements As New List(Of Tuple(Of TFixtureHangtoolEntry, Vector3, Global.V3D.Defines.Rotation))

        Public ReadOnly Property SelectedSplines As List(Of Global.V3D.Objects.TSpline3D)
            Get
                Dim project = If(_engine Is Nothing, Nothing, _engine.MyProject)
                If project Is Nothing Then Return New List(Of Global.V3D.Objects.TSpline3D)
                Return project.SelectionManager.SelectedObjects.Values.OfType(Of Global.V3D.Objects.TSpline3D)().ToList()
            End Get
        End Property

        ''' <summary>Spreads Count elements (entries taken in turn) evenly over each selected spline.</summary>
        Public Sub ArrangeEntries()
            Placements.Clear()
            If ObjectsToPlace.Count = 0 OrElse Count <= 0 Then Return
            Dim offset As New Vector3(SplineRotXOff, SplineRotYOff, SplineRotZOff)
            For Each spline In SelectedSplines
                For i = 0 To Count - 1
                    If ElementLimitTo > ElementLimitFrom AndAlso (i < ElementLimitFrom OrElse i > ElementLimitTo) Then Continue For
                    Dim f As Single = If(Count = 1, 0.5F, CSng(i / (Count - 1)))
                    Dim t As Single = (SplineFrom + (SplineTo - SplineFrom) * f + SplineShift) / 100.0F
                    Dim rot = If(RailRotationActive <> 0, spline.GetRotationOnSpline(t, SplineRotAlign, offset * CSng(Math.PI / 180)), New Global.V3D.Defines.Rotation(offset))
                    Placements.Add(Tuple.Create(ObjectsToPlace(i Mod ObjectsToPlace.Count), spline.GetPositionOnSpline(t), rot))
                Next
            Next
        End Sub

        ''' <summary>Adds a copy of each placed element's objects to the project.</summary>
        Public Sub CreateObjects()
            Dim project = If(_engine Is Nothing, Nothing, _engine.MyProject)
            If project Is Nothing Then Return
            If Placements.Count = 0 Then ArrangeEntries()
            Dim created As New List(Of Global.V3D.Objects.TNullObject)
            For Each p In Placements
                If p.Item1.Objects Is Nothing Then Continue For
                ' The entry holds its objects' children too (as an import or a duplicate gives them): each
                ' top object is copied with its children.
                For Each o In p.Item1.Objects.Where(Function(x) Not p.Item1.Objects.Contains(x.ParentObject))
                    Dim c = o.Clone(True)
                    c.Position = p.Item2
                    c.Rotation = p.Item3
                    created.Add(c)
                Next
            Next
            project.AddObjects(created)
        End Sub

        ''' <summary>Starts afresh after CreateObjects: the panel then clears its bar, so the entries go too.</summary>
        Public Sub Reset()
            ObjectsToPlace.Clear()
            Placements.Clear()
        End Sub
    End Class

    ''' <summary>Maps a texture from the front onto the selected objects.</summary>
    Partial Public Class TFrontalTextureMapper
        Private ReadOnly _engine As TV3DEngine

        Public Sub New(ByVal engine As TV3DEngine)
            _engine = engine
        End Sub

        ''' <summary>The mapping rectangle (X, Y offset and width, height) in world units.</summary>
        Public Property MappingRectangle As RectangleF = New RectangleF(0, 0, 1, 1)

        ''' <summary>Fits the mapping to the box around the selected objects.</summary>
        Public Sub AutoMapToBoundaries()
            If _engine Is Nothing OrElse _engine.MyProject Is Nothing Then Return
            Dim box = _engine.MyProject.SelectionManager.GetSelectionBoundingBox()
            MappingRectangle = New RectangleF(box.Minimum.X, box.Minimum.Y, Math.Max(1, box.Maximum.X - box.Minimum.X), Math.Max(1, box.Maximum.Y - box.Minimum.Y))
        End Sub

        Public Sub ResetMappingToDefault()
            MappingRectangle = New RectangleF(0, 0, 1, 1)
        End Sub
    End Class

    ''' <summary>Shapes the terrain's surface.</summary>
    Partial Public Class TTerrainTool
        Private ReadOnly _engine As TV3DEngine

        Public Sub New(ByVal engine As TV3DEngine)
            _engine = engine
        End Sub

        Public Property Mode As TerrainToolMode = TerrainToolMode.TerrainToolmode_none
        Public Property ToolSize As Single = 100
        Public Property Strength As Single = 0.5F
        Public Property Hardness As Single = 0.5F
        Public Property MinHeight As Single
        Public Property MaxHeight As Single = 1000
        Public Property UseLimits As Boolean

        Public Function GetTerrain() As Global.V3D.Objects.TTerrain
            Return TerrainOf(_engine)
        End Function

        Friend Shared Function TerrainOf(ByVal engine As TV3DEngine) As Global.V3D.Objects.TTerrain
            If engine Is Nothing OrElse engine.MyProject Is Nothing Then Return Nothing
            Return engine.MyProject.AllTerrains.FirstOrDefault()
        End Function

        ''' <summary>Flattens the terrain.</summary>
        Public Sub ResetTerrain()
            Dim t = GetTerrain()
            If t IsNot Nothing Then t.Heights = Nothing
        End Sub

        ''' <summary>Reads a grey-scale picture as the terrain's heights: black is minHeight, white maxHeight.</summary>
        Public Sub LoadHeightField(ByVal fileName As String, ByVal minHeight As Single, ByVal maxHeight As Single)
            Dim t = GetTerrain()
            If t Is Nothing Then Return
            Using bmp As New Bitmap(fileName)
                Dim h(bmp.Width - 1, bmp.Height - 1) As Single
                For x = 0 To bmp.Width - 1
                    For y = 0 To bmp.Height - 1
                        h(x, y) = minHeight + (maxHeight - minHeight) * bmp.GetPixel(x, y).GetBrightness()
                    Next
                Next
                t.Heights = h
            End Using
        End Sub
    End Class

    ''' <summary>Paints the terrain's texture layers.</summary>
    Partial Public Class TTerrainTexturePainter
        Private ReadOnly _engine As TV3DEngine

        Public Sub New(ByVal engine As TV3DEngine)
            _engine = engine
        End Sub

        Public Property Mode As TerrainTexturingMode = TerrainTexturingMode.Paint
        Public Property ToolSize As Single = 100
        Public Property Strength As Single = 0.5F
        Public Property Hardness As Single = 0.5F
        Public Property Pattern As TTexture
        Public Property ActiveLayer As Integer

        Public Function GetTerrain() As Global.V3D.Objects.TTerrain
            Return TTerrainTool.TerrainOf(_engine)
        End Function

        ''' <summary>Covers the whole terrain with the active layer.</summary>
        Public Sub FillLayer()
            SetCoverage(1)
        End Sub

        ''' <summary>Removes the active layer from the whole terrain.</summary>
        Public Sub ClearLayer()
            SetCoverage(0)
        End Sub

        Private Sub SetCoverage(ByVal value As Single)
            Dim t = GetTerrain()
            If t Is Nothing OrElse ActiveLayer < 0 OrElse ActiveLayer >= t.Layers.Count Then Return
            t.Layers(ActiveLayer).Coverage = value
        End Sub
    End Class

    ''' <summary>A model the mesh painter scatters over the terrain.</summary>
    Partial Public Class TMeshPainterItem
        Public Property Filename As FileInfo
        Public Property Thumbnail As Image
        Public Property ImportedObjects As List(Of Global.V3D.Objects.TNullObject)
    End Class

    ''' <summary>Scatters models over the terrain.</summary>
    Partial Public Class TTerrainMeshPainter
        Public Sub New(ByVal engine As TV3DEngine)
        End Sub

        Public ReadOnly Property MeshList As New List(Of TMeshPainterItem)
        Public Property ToolSize As Single = 100
        Public Property MinDistance As Single = 10
        Public Property Number As Integer = 1
        Public Property SizeVariation As Single
        Public Property RotationVariation As Single
    End Class

    Partial Public Class TTerrainLayer
        ''' <summary>How much of the terrain the layer covers (0..1).</summary>
        Public Property Coverage As Single
    End Class
End Namespace

Namespace V3D.Objects
    Partial Public Class TTerrain
        ''' <summary>Heights per grid point (Nothing: flat).</summary>
        Public Property Heights As Single(,)
    End Class
End Namespace

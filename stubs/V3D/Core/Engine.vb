' Plain stand-in for the engine object (V3D.TV3DEngine) and what hangs off it: the tool set, the
' texture pool, the geometry generator, the frame counter and the VR engine. No device is opened
' and nothing is drawn; the engine holds the project, the views and the tools the callers set.
Imports System.IO
Imports SlimDX

Namespace V3D
    Partial Public Class TV3DEngine
        Implements IDisposable

        ''' <summary>There is no renderer here: a video cannot be made.</summary>
        Public Sub RenderSequenceToVideo(sequence As Object, fileName As String, settings As Object)
            Throw New NotSupportedException("This build has no 3D renderer, so no video can be rendered.")
        End Sub

        ''' <summary>The engine that was created last (the session's engine).</summary>
        Public Shared Property Current As TV3DEngine

        Public Sub New()
            Current = Me
            Toolset = New TToolset(Me)
            TexturePool = New TTexturePool()
            GeometryGenerator = New TGeometryGenerator()
            FrameWatch = New TFrameWatch()
            ShaderLib = New TShaderLib()
            DXGI_Factory = New Global.SlimDX.DXGI.Factory()
            CurrentRenderSettings = New TRenderSettings()
            ParticleSystem = New TWaterParticles(Me)
            ParticleSystem_FX = New TEffectParticles(Me)
            AddHandler TEvent.AfterLoadProject, AddressOf HandFirstSequenceToSequencer
        End Sub

        ''' <summary>A project created or opened: its first sequence goes to the sequencer.</summary>
        Private Sub HandFirstSequenceToSequencer(ByVal project As TBaseProject)
            Dim p = TryCast(project, TProject)
            If p IsNot Nothing Then TEvent.Raise_LoadSequenceInSequencerForm(p.GetAllSequences().FirstOrDefault())
        End Sub

        ''' <summary>Starts the engine. The stand-in has no device to open, so this always succeeds.</summary>
        Public ReadOnly Property Init As Boolean
            Get
                Return True
            End Get
        End Property

        Public Property MyProject As TProject
        ''' <summary>The project's chosen render preset: its first one until another of its presets is
        ''' chosen; without a project, the settings set here.</summary>
        Public Property CurrentRenderSettings As TRenderSettings
            Get
                If MyProject IsNot Nothing AndAlso MyProject.RenderSettings.Count > 0 AndAlso Not MyProject.RenderSettings.Contains(_currentRenderSettings) Then Return MyProject.RenderSettings(0)
                Return _currentRenderSettings
            End Get
            Set(value As TRenderSettings)
                _currentRenderSettings = value
            End Set
        End Property
        Private _currentRenderSettings As TRenderSettings
        Public ReadOnly Property Toolset As TToolset
        Public ReadOnly Property TexturePool As TTexturePool
        Public ReadOnly Property GeometryGenerator As TGeometryGenerator
        Public ReadOnly Property FrameWatch As TFrameWatch
        Public ReadOnly Property ShaderLib As TShaderLib
        Public ReadOnly Property DXGI_Factory As Global.SlimDX.DXGI.Factory
        Public Property ParticleSystem As TWaterParticles
        Public Property ParticleSystem_FX As TEffectParticles
        Public Property NeedUpdateFilteredLists As Boolean

        ''' <summary>The view that has the input focus (set by the views themselves).</summary>
        Public Property FocusedView As TRenderView

        ''' <summary>Index of the graphics adapter in use.</summary>
        Public Property UsedIndex As Integer

        ''' <summary>NDI video receiver; the stand-in has none.</summary>
        Public ReadOnly Property NDIVideo As Object

        ''' <summary>Backgrounds for previews and thumbnails (plain textures).</summary>
        Public ReadOnly Property PreviewBackground As TTexture = New TTexture("PreviewBackground")
        Public ReadOnly Property ThumbBackground As TTexture = New TTexture("ThumbBackground")

        ''' <summary>The VR output with its view; it is there from the engine's start, as its callers (the
        ''' VR path settings) expect, and starting or stopping VR leaves it so: nothing is shown.</summary>
        Public ReadOnly Property VREngine As New TVREngine(Me)

        Public Sub Init_VR()
        End Sub

        Public Sub ShutDown_VR()
        End Sub

        ''' <summary>The last message shown to the user and its colour.</summary>
        Public Property UserMessage As String
        Public Property UserMessageColor As Color

        Public Sub ShowUserMessage(ByVal text As String, ByVal color As Color)
            UserMessage = text
            UserMessageColor = color
        End Sub

        ''' <summary>The last space mouse movement; it moves the focused view's camera.</summary>
        Public Property LastSpaceMouseDeltas As SpaceMouseDeltas

        Public Sub SpaceMouseEvent(ByVal deltas As SpaceMouseDeltas)
            LastSpaceMouseDeltas = deltas
            If FocusedView IsNot Nothing AndAlso deltas IsNot Nothing Then
                FocusedView.Camera.Position = FocusedView.Camera.Position + deltas.Translation
            End If
        End Sub

        Public Property IsDisposed As Boolean

        Public Sub Dispose() Implements IDisposable.Dispose
            IsDisposed = True
            If Current Is Me Then Current = Nothing
        End Sub
    End Class

    Partial Public Class SpaceMouseDeltas
        Public Property Translation As Vector3
        Public Property Rotation As Vector3
    End Class

    Partial Public Class ProjectRessourceUsage
        Public Property PolygonCount As Long
        Public Property MeshMemoryUsage As Long
        Public Property TextureMemoryUsage As Long
    End Class

    ''' <summary>The engine's tools; CurrentToolType says which one is active.</summary>
    Public Class TToolset
        Public Sub New(ByVal engine As TV3DEngine)
            PlacementTool = New TPlacementTool()
            SplineTool = New TSplineTool()
            AnimationPathTool = New TSplineTool()
            FixtureHangTool = New TFixtureHangTool(engine)
            FrontalMappingTool = New TFrontalTextureMapper(engine)
            TerrainTool = New TTerrainTool(engine)
            TerrainTexturePainter = New TTerrainTexturePainter(engine)
            TerrainMeshPainter = New TTerrainMeshPainter(engine)
            FixtureSelectionTool = New TFixtureSelectionTool()
        End Sub

        Public Property CurrentToolType As TToolType = TToolType.Move
        Public Property WorldSpace As Boolean
        Public ReadOnly Property PlacementTool As TPlacementTool
        Public ReadOnly Property SplineTool As TSplineTool
        Public ReadOnly Property AnimationPathTool As TSplineTool
        Public ReadOnly Property FixtureHangTool As TFixtureHangTool
        Public ReadOnly Property FrontalMappingTool As TFrontalTextureMapper
        Public ReadOnly Property TerrainTool As TTerrainTool
        Public ReadOnly Property TerrainTexturePainter As TTerrainTexturePainter
        Public ReadOnly Property TerrainMeshPainter As TTerrainMeshPainter
        Public ReadOnly Property FixtureSelectionTool As TFixtureSelectionTool
    End Class

    ''' <summary>Places new objects of ObjType with the mouse.</summary>
    Public Class TPlacementTool
        Public Property ObjType As Type
    End Class

    ''' <summary>Edits one spline; raises OnSplineChanged (sender: the spline) when it changes it.</summary>
    Public Class TSplineTool
        Public Event OnSplineChanged(ByVal sender As Object)
        Public Property MySpline As Global.V3D.Objects.TSpline3D

        Public Sub RaiseSplineChanged()
            RaiseEvent OnSplineChanged(MySpline)
        End Sub
    End Class

    ''' <summary>A texture: its source file or image; nothing is uploaded.</summary>
    Public Class TTexture
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public Property Name As String
        Public Property File As FileInfo
        Public Property Image As Image

        ''' <summary>A 64x64 picture of the texture (grey when there is no image).</summary>
        Public ReadOnly Property Thumbnail As Image
            Get
                Dim bmp As New Bitmap(64, 64)
                Using g = Graphics.FromImage(bmp)
                    If Image IsNot Nothing Then
                        g.DrawImage(Image, 0, 0, 64, 64)
                    Else
                        g.Clear(Color.Gray)
                    End If
                End Using
                Return bmp
            End Get
        End Property
    End Class

    ''' <summary>Keeps each texture once, by file or image.</summary>
    Public Class TTexturePool
        Public ReadOnly Property Textures As New List(Of TTexture)

        ''' <summary>The pooled texture of the file (flags: mip maps, sRGB, ... have no effect here).</summary>
        Public Function AddFromFile(ByVal file As Object, ParamArray flags As Boolean()) As TTexture
            Dim fi As FileInfo = If(TypeOf file Is FileInfo, DirectCast(file, FileInfo), New FileInfo(CStr(file)))
            For Each t In Textures
                If t.File IsNot Nothing AndAlso String.Equals(t.File.FullName, fi.FullName, StringComparison.OrdinalIgnoreCase) Then Return t
            Next
            Dim tex As New TTexture(fi.Name)
            tex.File = fi
            If fi.Exists Then
                Try
                    Using s = fi.OpenRead(), img = Image.FromStream(s)
                        tex.Image = New Bitmap(img)
                    End Using
                Catch ex As Exception
                    ' Not a picture the stand-in can read: the texture keeps its file only.
                End Try
            End If
            Textures.Add(tex)
            Return tex
        End Function

        Public Function AddFromImage(ByVal image As Image, ByVal mipMaps As Boolean) As TTexture
            Dim tex As New TTexture("Image")
            tex.Image = image
            Textures.Add(tex)
            Return tex
        End Function
    End Class

    ''' <summary>Makes simple meshes (their sizes only; no vertices are built).</summary>
    Public Class TGeometryGenerator
        Public Function CreateBox(ByVal width As Single, ByVal height As Single, ByVal depth As Single, ByVal flipNormals As Boolean, ByVal smooth As Boolean) As Global.V3D.Meshes.TBaseMesh
            Return New Global.V3D.Meshes.TBaseMesh("Box", New Vector3(width, height, depth))
        End Function

        Public Function CreateSphere(ByVal radius As Single, ByVal slices As Integer, ByVal stacks As Integer, ByVal flipNormals As Boolean) As Global.V3D.Meshes.TBaseMesh
            Return New Global.V3D.Meshes.TBaseMesh("Sphere", New Vector3(radius * 2))
        End Function

        Public Function CreatePlane(ByVal width As Single, ByVal depth As Single, ByVal orientation As Global.V3D.Defines.TOrientation) As Global.V3D.Meshes.TBaseMesh
            Return New Global.V3D.Meshes.TBaseMesh("Plane", New Vector3(width, 0, depth))
        End Function
    End Class

    ''' <summary>Frames per second; nothing renders, so no frame is counted.</summary>
    Public Class TFrameWatch
        Public Property AverageFPS As Single
    End Class

    ''' <summary>The shader library; there are no shaders to reload.</summary>
    Public Class TShaderLib
        Public Sub Reload()
        End Sub
    End Class

    ''' <summary>The VR output and its view.</summary>
    Public Class TVREngine
        Public Sub New(ByVal engine As TV3DEngine)
            View = New TRenderView(engine, Nothing, False, False, 0, 0)
        End Sub

        Public ReadOnly Property View As TRenderView
    End Class

    Partial Public Class TWaterParticles
        Implements IDisposable

        Public Sub New(ByVal engine As TV3DEngine)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Partial Public Class TEffectParticles
        Implements IDisposable

        Public Sub New(ByVal engine As TV3DEngine)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

Namespace V3D.Meshes
    ''' <summary>A mesh: its name and the size of its bounding box.</summary>
    Partial Public Class TBaseMesh
        ''' <summary>An empty mesh, as the project file reader makes it before it sets the name and size.</summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal size As Vector3)
            Me.Name = name
            Me.Size = size
        End Sub

        Public Property Name As String
        Public Property Size As Vector3
    End Class
End Namespace

' Plain stand-in for the engine's views (TRenderView, TFullScreenRenderView), their cameras,
' editors and render paths, and the render settings. They hold their settings and draw nothing.
Imports System.IO
Imports System.Xml
Imports SlimDX

Namespace V3D
    Partial Public Class TRenderView
        Implements IDisposable

        ''' <param name="panel">The control the view would draw into (may be Nothing).</param>
        Public Sub New(ByVal engine As TV3DEngine, ByVal panel As Control, ByVal isPreview As Boolean, ByVal isThumbnail As Boolean, ByVal width As Integer, ByVal height As Integer)
            Me.Engine = engine
            Me.Panel = panel
            _width = width
            _height = height
            Camera = New TViewCamera()
            EditorCamera = New Global.V3D.Objects.TRTSCamera()
            EditorCamera.Name = "Editor Camera"
            Editor = New TViewEditor(Me)
            RenderPath = New TMain3DRenderPath()
        End Sub

        Public ReadOnly Property Engine As TV3DEngine
        Public ReadOnly Property Panel As Control
        Public ReadOnly Property Camera As TViewCamera
        Public ReadOnly Property EditorCamera As Global.V3D.Objects.TRTSCamera
        Public ReadOnly Property Editor As TViewEditor
        Public Property RenderPath As TMain3DRenderPath
        Public Property ContextMenu As ContextMenuStrip
        Public Property Active As Boolean
        Public Property RenderMode As Global.V3D.Defines.RenderMode = Global.V3D.Defines.RenderMode.Shaded
        Public Property Wireframe As Boolean
        Public Property ShowLineal As Boolean
        Public Property LastMouseDownPos As Vector2

        ''' <summary>The camera the view looks through (Nothing: the editor camera).</summary>
        Public Property ActiveCamera As Global.V3D.Objects.TRTSCamera

        Public Property ViewMode As Global.V3D.Defines.TViewMode
            Get
                Return Camera.ViewMode
            End Get
            Set(ByVal value As Global.V3D.Defines.TViewMode)
                Camera.ViewMode = value
            End Set
        End Property

        Private _width, _height As Integer

        Public ReadOnly Property Width As Integer
            Get
                If Panel IsNot Nothing Then Return Panel.Width
                Return _width
            End Get
        End Property

        Public ReadOnly Property Height As Integer
            Get
                If Panel IsNot Nothing Then Return Panel.Height
                Return _height
            End Get
        End Property

        Private _liveMode As Boolean

        ''' <summary>Raises TEvent.OnViewLiveModeChange when it changes.</summary>
        Public Property LiveMode As Boolean
            Get
                Return _liveMode
            End Get
            Set(ByVal value As Boolean)
                If value = _liveMode Then Return
                _liveMode = value
                TEvent.Raise_OnViewLiveModeChange(Me, Me)
            End Set
        End Property

        ''' <summary>A focused view becomes the engine's FocusedView and stays it when the pointer
        ''' leaves (the menus and screens act on the view last focused), until another view is
        ''' focused or it is disposed.</summary>
        Public WriteOnly Property Focused As Boolean
            Set(ByVal value As Boolean)
                If Engine Is Nothing Then Return
                If value Then Engine.FocusedView = Me
            End Set
        End Property

        Public Sub CreateRenderPaths()
            RenderPath = New TMain3DRenderPath()
        End Sub

        Public Sub DoResize(ByVal size As Vector2, ByVal force As Boolean)
            _width = CInt(size.X)
            _height = CInt(size.Y)
        End Sub

        Public Sub SetActiveCamera(ByVal camera As Global.V3D.Objects.TRTSCamera)
            ' Leaving the editor camera, it keeps the view's pose, so picking it again goes back there.
            If ActiveCamera Is Nothing OrElse ActiveCamera Is EditorCamera Then EditorCamera.Position = Me.Camera.Position : EditorCamera.Rotation = Me.Camera.Rotation
            ActiveCamera = camera
            If camera IsNot Nothing Then
                Me.Camera.Position = camera.Position
                Me.Camera.Rotation = camera.Rotation
            End If
        End Sub

        ''' <summary>Writes a plain grey picture of the view's size: the stand-in renders nothing.</summary>
        Public Sub SaveRectangularThumbnailScreenshot(ByVal file As FileInfo)
            Dim side = Math.Max(16, Math.Min(Math.Max(Width, 1), Math.Max(Height, 1)))
            Using bmp As New Bitmap(side, side)
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.DimGray)
                End Using
                bmp.Save(file.FullName, Imaging.ImageFormat.Png)
            End Using
        End Sub

        ''' <summary>Writes the view's settings as attributes of node.</summary>
        Public Sub ToXML(ByVal node As XmlNode)
            Dim e = DirectCast(node, XmlElement)
            e.SetAttribute("RenderMode", RenderMode.ToString())
            e.SetAttribute("ViewMode", ViewMode.ToString())
            e.SetAttribute("Wireframe", Wireframe.ToString())
            e.SetAttribute("ShowLineal", ShowLineal.ToString())
            e.SetAttribute("LiveMode", LiveMode.ToString())
            e.SetAttribute("RotationMode", Camera.RotationMode.ToString())
            Dim p = Camera.Position
            e.SetAttribute("CameraPosition", String.Join(";", p.X.ToString(Globalization.CultureInfo.InvariantCulture), p.Y.ToString(Globalization.CultureInfo.InvariantCulture), p.Z.ToString(Globalization.CultureInfo.InvariantCulture)))
        End Sub

        ''' <summary>Reads what ToXML wrote; missing attributes keep their values.</summary>
        Public Sub FromXML(ByVal node As XmlNode)
            Dim e = TryCast(node, XmlElement)
            If e Is Nothing Then Return
            [Enum].TryParse(e.GetAttribute("RenderMode"), RenderMode)
            Dim vm As Global.V3D.Defines.TViewMode
            If [Enum].TryParse(e.GetAttribute("ViewMode"), vm) Then ViewMode = vm
            Dim rm As TCameraRotationMode
            If [Enum].TryParse(e.GetAttribute("RotationMode"), rm) Then Camera.RotationMode = rm
            Dim b As Boolean
            If Boolean.TryParse(e.GetAttribute("Wireframe"), b) Then Wireframe = b
            If Boolean.TryParse(e.GetAttribute("ShowLineal"), b) Then ShowLineal = b
            If Boolean.TryParse(e.GetAttribute("LiveMode"), b) Then LiveMode = b
            Dim parts = e.GetAttribute("CameraPosition").Split(";"c)
            If parts.Length = 3 Then
                Dim x, y, z As Single
                Dim ci = Globalization.CultureInfo.InvariantCulture
                If Single.TryParse(parts(0), Globalization.NumberStyles.Float, ci, x) AndAlso Single.TryParse(parts(1), Globalization.NumberStyles.Float, ci, y) AndAlso Single.TryParse(parts(2), Globalization.NumberStyles.Float, ci, z) Then
                    Camera.Position = New Vector3(x, y, z)
                End If
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Engine IsNot Nothing AndAlso Engine.FocusedView Is Me Then Engine.FocusedView = Nothing
        End Sub
    End Class

    ''' <summary>A view's camera.</summary>
    Public Class TViewCamera
        Public Property Position As Vector3
        Public Property Rotation As Global.V3D.Defines.Rotation = New Global.V3D.Defines.Rotation()
        Public Property RotationMode As TCameraRotationMode = TCameraRotationMode.WorldCenter
        Public Property ViewMode As Global.V3D.Defines.TViewMode = Global.V3D.Defines.TViewMode.Perspective
        Public Property LimitPickDistance As Boolean

        ''' <summary>Back to the start position.</summary>
        Public Sub InitView()
            Position = New Vector3(0, 500, -1000)
            Rotation = New Global.V3D.Defines.Rotation()
        End Sub

        ''' <summary>Moves the camera back from the box's centre far enough to see all of it.</summary>
        Public Sub LocateBoundingBox(ByVal box As BoundingBox)
            Dim c As New Vector3((box.Minimum.X + box.Maximum.X) / 2, (box.Minimum.Y + box.Maximum.Y) / 2, (box.Minimum.Z + box.Maximum.Z) / 2)
            Dim size = (box.Maximum - box.Minimum).Length()
            Position = c + New Vector3(0, 0, -Math.Max(size, 1) * 1.5F)
        End Sub

        ''' <summary>The point under the mouse on the ground plane; without a renderer, the camera's
        ''' position dropped onto the ground.</summary>
        Public Function GetMouse3D(ParamArray args As Object()) As Vector3
            Return New Vector3(Position.X, 0, Position.Z)
        End Function
    End Class

    ''' <summary>A view's editor (gizmos and menus).</summary>
    Public Class TViewEditor
        Private ReadOnly _view As TRenderView

        Public Sub New(ByVal view As TRenderView)
            _view = view
        End Sub

        Public Sub CloseMenuWindows()
        End Sub

        ''' <summary>The box around the positions of the selected objects.</summary>
        Public Function GetSelectionBoundingBox() As BoundingBox
            Dim project = If(_view.Engine Is Nothing, Nothing, _view.Engine.MyProject)
            If project Is Nothing Then Return New BoundingBox()
            Return project.SelectionManager.GetSelectionBoundingBox()
        End Function
    End Class

    Partial Public Class TMain3DRenderPath
        Public ReadOnly Property MySettings As New TRenderPathSettings()
        Public ReadOnly Property FluidRender As New TFluidRender()
        Public ReadOnly Property CubemapRendering As New TCubemapRendering()

        Public ReadOnly Property Settings As TRenderPathSettings
            Get
                Return MySettings
            End Get
        End Property
    End Class

    Public Class TRenderPathSettings
        Public Property BackgroundTexture As TTexture
        Public Property BackgroundImageAlpha As Single = 1
        Public Property BackgroundOffsetX As Single
        Public Property BackgroundOffsetY As Single
        Public Property BackgroundScaleX As Single = 1
        Public Property BackgroundScaleY As Single = 1
    End Class

    Public Class TFluidRender
        Public Property Particles As TWaterParticles
    End Class

    Public Class TCubemapRendering
        ''' <summary>There are no reflections to render.</summary>
        Public Sub UpdateReflectionProbes()
        End Sub
    End Class

    Partial Public Class TFullScreenRenderView
        Implements IDisposable

        ''' <summary>Raised when the window wants to be closed (the stand-in opens none).</summary>
        Public Event ForceToClose(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New(ByVal engine As TV3DEngine, ByVal display As Object, ByVal scalingFactor As Single)
            Me.Display = display
            Me.ScalingFactor = scalingFactor
            View = New TRenderView(engine, Nothing, False, False, 0, 0)
        End Sub

        Public ReadOnly Property View As TRenderView
        Public ReadOnly Property Display As Object
        Public ReadOnly Property ScalingFactor As Single

        Public Sub Dispose() Implements IDisposable.Dispose
            View.Dispose()
        End Sub
    End Class

    ''' <summary>A named set of render settings; the project keeps a list of them.</summary>
    Partial Public Class TRenderSettings
        Public Property Name As String = "Default"
        Public ReadOnly Property Scene As New TRenderSettingsGroup()
        Public ReadOnly Property Lighting As New TRenderSettingsGroup()
        Public ReadOnly Property Laser As New TRenderSettingsGroup()
        Public ReadOnly Property Fountain As New TRenderSettingsGroup()
        Public ReadOnly Property PostFX As New TPostFXSettings()

        Public Function Clone() As TRenderSettings
            Dim c As New TRenderSettings()
            c.Name = Name
            c.PostFX.AutoExposure = PostFX.AutoExposure
            c.PostFX.Exposure = PostFX.Exposure
            c.Scene.Enabled = Scene.Enabled
            c.Lighting.Enabled = Lighting.Enabled
            c.Laser.Enabled = Laser.Enabled
            c.Fountain.Enabled = Fountain.Enabled
            Return c
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Public Class TRenderSettingsGroup
        Public Property Enabled As Boolean = True
    End Class

    Public Class TPostFXSettings
        Public Property AutoExposure As Boolean = True
        Public Property Exposure As Single = 1
    End Class
End Namespace

' Plain stand-in for the engine's scene objects (V3D.Objects and the scene classes in V3D): each
' object holds what callers set (name, GUID, transform, parent and children, layer ...) and hands
' it back; transforms compute for real. Nothing is drawn.
Imports SlimDX
Imports V3D.Defines

Namespace V3D.Objects
    ''' <summary>Anything the project keeps: a GUID, a name and a category.</summary>
    Partial Public Class TDepenceObject
        Public Property GUID As Guid = Guid.NewGuid()
        Public Overridable Property Name As String = ""
        Public Property Category As String = ""
        Public Property Description As String = ""
        ''' <summary>The GUID of the library entry this object was made from.</summary>
        Public Property SpecifiedObjectGUID As Guid
        Public Property Tag As Object

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>A scene object with a transform, a parent and children.</summary>
    Partial Public Class TNullObject
        Public Sub New()
        End Sub

        ''' <summary>The engine the object belongs to (set by Init).</summary>
        Public Property MyEngine As TV3DEngine

        Public Overridable Sub Init(ByVal engine As TV3DEngine)
            MyEngine = engine
        End Sub

        Public ReadOnly Property ObjectTypeName As String
            Get
                Return [GetType]().Name
            End Get
        End Property

        Public ReadOnly Property NameShort As String
            Get
                Return Name
            End Get
        End Property

        Public Property Position As Vector3
        Public Property Scale As Vector3 = New Vector3(1)
        Public Property Rotation As Rotation = New Rotation()
        Public Property Selected As Boolean
        Public Property SelectionIndex As Integer
        Public Property ImportReference As String = ""
        Public Property LibraryGuid As String = ""
        Public Property Visible As Boolean = True
        ''' <summary>Hidden whatever the layer says (e.g. preview models).</summary>
        Public Property HardInvisible As Boolean

        Public Property Position_X As Single
            Get
                Return Position.X
            End Get
            Set(ByVal value As Single)
                Position = New Vector3(value, Position.Y, Position.Z)
            End Set
        End Property
        Public Property Position_Y As Single
            Get
                Return Position.Y
            End Get
            Set(ByVal value As Single)
                Position = New Vector3(Position.X, value, Position.Z)
            End Set
        End Property
        Public Property Position_Z As Single
            Get
                Return Position.Z
            End Get
            Set(ByVal value As Single)
                Position = New Vector3(Position.X, Position.Y, value)
            End Set
        End Property
        Public Property Scale_X As Single
            Get
                Return Scale.X
            End Get
            Set(ByVal value As Single)
                Scale = New Vector3(value, Scale.Y, Scale.Z)
            End Set
        End Property
        Public Property Scale_Y As Single
            Get
                Return Scale.Y
            End Get
            Set(ByVal value As Single)
                Scale = New Vector3(Scale.X, value, Scale.Z)
            End Set
        End Property
        Public Property Scale_Z As Single
            Get
                Return Scale.Z
            End Get
            Set(ByVal value As Single)
                Scale = New Vector3(Scale.X, Scale.Y, value)
            End Set
        End Property

        ''' <summary>Euler angles in degrees.</summary>
        Public Property Rotation_X As Single
            Get
                Return Rotation.EulaAngles.X
            End Get
            Set(ByVal value As Single)
                Dim e = Rotation.EulaAngles
                Rotation = New Rotation(value, e.Y, e.Z)
            End Set
        End Property
        Public Property Rotation_Y As Single
            Get
                Return Rotation.EulaAngles.Y
            End Get
            Set(ByVal value As Single)
                Dim e = Rotation.EulaAngles
                Rotation = New Rotation(e.X, value, e.Z)
            End Set
        End Property
        Public Property Rotation_Z As Single
            Get
                Return Rotation.EulaAngles.Z
            End Get
            Set(ByVal value As Single)
                Dim e = Rotation.EulaAngles
                Rotation = New Rotation(e.X, e.Y, value)
            End Set
        End Property

        ' Hierarchy
        Public ReadOnly Property Childs As New List(Of TNullObject)
        Private _parent As TNullObject
        Private _parentGuid As Guid

        ''' <summary>Setting it moves the object into the new parent's Childs.</summary>
        Public Property ParentObject As TNullObject
            Get
                Return _parent
            End Get
            Set(ByVal value As TNullObject)
                If value Is _parent Then Return
                If _parent IsNot Nothing Then _parent.Childs.Remove(Me)
                _parent = value
                If value IsNot Nothing Then
                    If Not value.Childs.Contains(Me) Then value.Childs.Add(Me)
                    _parentGuid = value.GUID
                Else
                    _parentGuid = Guid.Empty
                End If
            End Set
        End Property

        ''' <summary>The parent's GUID; the project links the parent object from it (UpdateSceneGraph),
        ''' so callers may change it while they walk the old parent's Childs.</summary>
        Public Property ParentObjectGUID As Guid
            Get
                Return _parentGuid
            End Get
            Set(ByVal value As Guid)
                _parentGuid = value
            End Set
        End Property

        ''' <summary>The nearest fixture above this object.</summary>
        Private _parentFixture As TFixture
        Public Property ParentFixture As TFixture
            Get
                If _parentFixture IsNot Nothing Then Return _parentFixture
                Dim p = _parent
                While p IsNot Nothing
                    If TypeOf p Is TFixture Then Return DirectCast(p, TFixture)
                    p = p.ParentObject
                End While
                Return Nothing
            End Get
            Set(ByVal value As TFixture)
                _parentFixture = value
            End Set
        End Property

        ' Layer
        Private _layer As TLayer
        Private _layerGuid As Guid
        Public Property Layer As TLayer
            Get
                Return _layer
            End Get
            Set(ByVal value As TLayer)
                _layer = value
                _layerGuid = If(value Is Nothing, Guid.Empty, value.GUID)
            End Set
        End Property
        Public Property LayerGUID As Guid
            Get
                Return _layerGuid
            End Get
            Set(ByVal value As Guid)
                _layerGuid = value
                If _layer IsNot Nothing AndAlso _layer.GUID <> value Then _layer = Nothing
            End Set
        End Property

        ''' <summary>The fixture ID; 0 for objects that are not fixtures.</summary>
        Public Property FixtureID As Integer

        ''' <summary>The sub-fixtures (controllable parts) of this object and its children.</summary>
        Public Overridable ReadOnly Property SubFixtures As List(Of TSubFixture)
            Get
                Dim list As New List(Of TSubFixture)
                For Each c In Childs
                    list.AddRange(c.SubFixtures)
                Next
                Return list
            End Get
        End Property

        ''' <summary>Scale, then rotation, then position.</summary>
        Public ReadOnly Property LocalMatrix As Matrix
            Get
                Return Matrix.Scaling(Scale.X, Scale.Y, Scale.Z) * Matrix.RotationQuaternion(Rotation.RotationQuaternion) * Matrix.Translation(Position)
            End Get
        End Property

        ''' <summary>The local matrix followed by the parents' matrices.</summary>
        Public ReadOnly Property WorldMatrix As Matrix
            Get
                If _parent Is Nothing Then Return LocalMatrix
                Return LocalMatrix * _parent.WorldMatrix
            End Get
        End Property

        Public Function GetWorldSpacePosition() As Vector3
            Dim m = WorldMatrix
            Return New Vector3(m.M41, m.M42, m.M43)
        End Function

        ''' <summary>Follows the local transform by the given matrix: the inverse of the new parent's
        ''' world matrix takes the object in under that parent (a world point (5,1,0) under a parent at
        ''' (2,0,0) becomes (3,1,0)), the old parent's world matrix takes it out to the world.</summary>
        Public Sub BringInMatrix(ByVal m As Matrix)
            SetLocalFromMatrix(LocalMatrix * m)
        End Sub

        ''' <summary>Splits a matrix without shear into scale, rotation and position.</summary>
        Protected Sub SetLocalFromMatrix(ByVal m As Matrix)
            Dim sx = New Vector3(m.M11, m.M12, m.M13).Length()
            Dim sy = New Vector3(m.M21, m.M22, m.M23).Length()
            Dim sz = New Vector3(m.M31, m.M32, m.M33).Length()
            Position = New Vector3(m.M41, m.M42, m.M43)
            Scale = New Vector3(sx, sy, sz)
            If sx <> 0 AndAlso sy <> 0 AndAlso sz <> 0 Then
                Dim r = Matrix.Identity
                r.M11 = m.M11 / sx : r.M12 = m.M12 / sx : r.M13 = m.M13 / sx
                r.M21 = m.M21 / sy : r.M22 = m.M22 / sy : r.M23 = m.M23 / sy
                r.M31 = m.M31 / sz : r.M32 = m.M32 / sz : r.M33 = m.M33 / sz
                Rotation = New Rotation(Quaternion.RotationMatrix(r))
            End If
        End Sub

        ''' <summary>The point p transformed by m (row vector, w = 1).</summary>
        Public Shared Function TransformPoint(ByVal p As Vector3, ByVal m As Matrix) As Vector3
            Return New Vector3(p.X * m.M11 + p.Y * m.M21 + p.Z * m.M31 + m.M41,
                               p.X * m.M12 + p.Y * m.M22 + p.Z * m.M32 + m.M42,
                               p.X * m.M13 + p.Y * m.M23 + p.Z * m.M33 + m.M43)
        End Function

        ''' <summary>Keeps a group's children where they are while the group moves to their centre.</summary>
        Public Sub UpdateGroupCenter()
            If Childs.Count = 0 Then Return
            Dim sum As New Vector3()
            For Each c In Childs
                Dim p = c.GetWorldSpacePosition()
                sum = sum + p
            Next
            Dim center = sum * (1.0F / Childs.Count)
            Dim worlds = Childs.Select(Function(c) c.WorldMatrix).ToList()
            Dim parentWorld = If(_parent Is Nothing, Matrix.Identity, _parent.WorldMatrix)
            Dim localCenter = TransformPoint(center, Matrix.Invert(parentWorld))
            Position = localCenter
            Dim newWorld = WorldMatrix
            For i = 0 To Childs.Count - 1
                Childs(i).SetLocalFromMatrix(worlds(i) * Matrix.Invert(newWorld))
            Next
        End Sub

        ''' <summary>Adds every child, grandchild ... to list (and this object first when includeSelf).</summary>
        Public Sub GetAllChildsRecursive(ByVal list As List(Of TNullObject), ByVal includeSelf As Boolean)
            If includeSelf Then list.Add(Me)
            For Each c In Childs
                c.GetAllChildsRecursive(list, True)
            Next
        End Sub

        ''' <summary>The fixtures among the children (and their children when recursive).</summary>
        Public Function GetChildFixtures(ByVal recursive As Boolean) As List(Of TFixture)
            Dim list As New List(Of TFixture)
            For Each c In Childs
                If TypeOf c Is TFixture Then list.Add(DirectCast(c, TFixture))
                If recursive Then list.AddRange(c.GetChildFixtures(True))
            Next
            Return list
        End Function

        ''' <summary>A copy with a new GUID; deep copies the children too.</summary>
        Public Overridable Function Clone(ByVal deep As Boolean) As TNullObject
            Dim c = DirectCast(MemberwiseClone(), TNullObject)
            c.GUID = Guid.NewGuid()
            c._parent = Nothing
            c._Childs = New List(Of TNullObject)
            If deep Then
                For Each child In Childs
                    child.Clone(True).ParentObject = c
                Next
            End If
            Return c
        End Function
    End Class

    ''' <summary>A layer objects can be put on.</summary>
    Partial Public Class TLayer
        Inherits TDepenceObject

        Public Sub New()
            Name = "Layer"
        End Sub

        Public Property Color As Color = Color.White
        Public Property Visible As Boolean = True
        Public Property Locked As Boolean
        Public Property ParentLayer As TLayer
        Public ReadOnly Property Childs As New List(Of TLayer)

        Public ReadOnly Property LayerImage As Image
            Get
                Dim bmp As New Bitmap(16, 16)
                Using g = Graphics.FromImage(bmp), b As New SolidBrush(Color)
                    g.FillRectangle(b, 2, 2, 12, 12)
                    g.DrawRectangle(Pens.Black, 2, 2, 11, 11)
                End Using
                Return bmp
            End Get
        End Property
    End Class

    ''' <summary>A mesh object with a material (a PBR material until another is given).</summary>
    Partial Public Class T3DModel
        Public Property Mesh As Global.V3D.Meshes.TBaseMesh
        Public Property Material As IMaterial = New TPBRMaterial()
        Public Property BackfaceCulling As Boolean = True
    End Class

    Partial Public Class T3DCube
        Inherits T3DModel
        Public Property Width As Single = 100
        Public Property Height As Single = 100
        Public Property Depth As Single = 100
    End Class
    Partial Public Class T3DCylinder
        Inherits T3DModel
    End Class
    Partial Public Class T3DDisc
        Inherits T3DModel
    End Class
    Partial Public Class T3DPlane
        Inherits T3DModel
    End Class
    Partial Public Class T3DSphere
        Inherits T3DModel
    End Class
    Partial Public Class T3DTube
        Inherits T3DModel
    End Class
    Partial Public Class T3DExtrudeNurbs
        Inherits T3DModel
    End Class
    Partial Public Class T3DLoftNurbs
        Inherits T3DModel
    End Class
    Partial Public Class T3DSweepNurbs
        Inherits T3DModel
    End Class
    Partial Public Class TBillboard
        Inherits T3DModel
    End Class
    Partial Public Class TCameraSelector
        Inherits TNullObject
    End Class
    Partial Public Class TReflectionProbe
        Inherits TNullObject
    End Class

    Partial Public Class TAtmosphere
        ''' <summary>Set when a setting changed, so the renderer would rebuild it.</summary>
        Public Property AtmosphereWasChanged As Boolean
    End Class

    Partial Public Class TRTSCamera
        Public Property NoCameraInterpolation As Boolean
        Public Property FieldOfView As Single = 45
    End Class

    ''' <summary>A camera a position tracker moves (Objects > Tracked Camera).</summary>
    Public Class TPositionCamera
        Inherits TRTSCamera
    End Class

    ''' <summary>A camera whose position and view DMX channels would drive.</summary>
    Public Class TDMXCamera
        Inherits TRTSCamera
    End Class

    Partial Public Class TBarndoors
        Public Property Frames As Single
        Public Property FrameRotation As Single
    End Class

    Partial Public Class TLight
        Public Property Enabled As Boolean = True
        Public Property LightType As TLightType
        Public Property Pass1Needed As Boolean
        <System.ComponentModel.Description("The light's IES photometric data.")>
        Public Property Photometric As Global.V3D.Photometrics.TPhotometricList = New Global.V3D.Photometrics.TPhotometricList()
        Public Property AllowPhotometricSelection As Boolean = True
        Public Property CurrentPhotometricSelector As Integer
        Public Property DependencyLighting As Boolean
        Public Property DependencyLightingBrightness As Single = 1
        Public Property IntensityFactor As Single = 1
        Public Property UnderwaterSpot As Boolean
        Public Property VolumetricBeams As Boolean

        ''' <summary>A copy with its own photometric curves.</summary>
        Public Overrides Function Clone(ByVal deep As Boolean) As TNullObject
            Dim c = DirectCast(MyBase.Clone(deep), TLight)
            c.Photometric = Photometric.Clone()
            Return c
        End Function
    End Class

    Partial Public Class TVideoProjector
        Implements IUVMappable
        <Global.Globals.UseVideoChannelEditor>
        Public Property VideoSource As TBaseVideoSource
        Public Property AspectRatio As Single = 16.0F / 9.0F
        <Global.Globals.UseGeoCorrectionEditor>
        Public Property GeoCorrection As TGeoCorrection = New TGeoCorrection()
        <Global.Globals.UseUVMapper>
        Public Property UVMapping As Matrix = Matrix.Identity
        Public Property IntensityFactor As Single = 1

        Public Function GetUVMatrix() As Matrix Implements IUVMappable.GetUVMatrix
            Return UVMapping
        End Function

        Public Sub SetUVMatrix(ByVal uv As Matrix) Implements IUVMappable.SetUVMatrix
            UVMapping = uv
        End Sub

        ''' <summary>A projector has no mesh: its box is its position in world space.</summary>
        Public Function GetWSBoundingBoxForMapping() As BoundingBox Implements IUVMappable.GetWSBoundingBoxForMapping
            Dim p = GetWorldSpacePosition()
            Return New BoundingBox(p, p)
        End Function

        ''' <summary>A copy with its own geometric correction.</summary>
        Public Overrides Function Clone(ByVal deep As Boolean) As TNullObject
            Dim c = DirectCast(MyBase.Clone(deep), TVideoProjector)
            c.GeoCorrection = GeoCorrection.Clone()
            Return c
        End Function
    End Class

    ''' <summary>Keystone corners and soft edges of a projection.</summary>
    Partial Public Class TGeoCorrection
        Public Property ap1 As Vector2 = New Vector2(0, 0)
        Public Property ap2 As Vector2 = New Vector2(1, 0)
        Public Property ap3 As Vector2 = New Vector2(1, 1)
        Public Property ap4 As Vector2 = New Vector2(0, 1)
        Public Property SoftEdge_Left As Single
        Public Property SoftEdge_Right As Single
        Public Property SoftEdge_Top As Single
        Public Property SoftEdge_Bottom As Single
        Public Property InvertH As Boolean
        Public Property InvertV As Boolean
        Public Property WaterScreenMask As Single
        Public Property WaterScreenMaskSmooth As Single

        ''' <summary>Set by Generate: the settings were applied.</summary>
        Public Property Generated As Boolean

        Public Sub Generate()
            Generated = True
        End Sub

        Public Function Clone() As TGeoCorrection
            Return DirectCast(MemberwiseClone(), TGeoCorrection)
        End Function
    End Class

    Partial Public Class TSpline3D
        Public Property Closed As Boolean
        ''' <summary>The control points in local space.</summary>
        Public ReadOnly Property Points As New List(Of Vector3)

        ''' <summary>The point at t (0..1) along the polyline through the control points (world space).</summary>
        Public Function GetPositionOnSpline(ByVal t As Single) As Vector3
            Dim pts = WorldPoints()
            If pts.Count = 0 Then Return GetWorldSpacePosition()
            If pts.Count = 1 Then Return pts(0)
            Dim lengths As New List(Of Single)
            Dim total As Single = 0
            For i = 0 To pts.Count - 2
                Dim l = (pts(i + 1) - pts(i)).Length()
                lengths.Add(l)
                total += l
            Next
            Dim d = Math.Max(0, Math.Min(1, t)) * total
            For i = 0 To lengths.Count - 1
                If d <= lengths(i) OrElse i = lengths.Count - 1 Then
                    Dim f = If(lengths(i) = 0, 0, Math.Min(1, d / lengths(i)))
                    Return pts(i) + (pts(i + 1) - pts(i)) * f
                End If
                d -= lengths(i)
            Next
            Return pts(pts.Count - 1)
        End Function

        ''' <summary>The rotation of the spline's direction at t, turned by the offset (in radians, as the arrange tool gives it).</summary>
        Public Function GetRotationOnSpline(ByVal t As Single, ByVal orientation As TOrientation, ByVal offsetRadians As Vector3) As Rotation
            Dim offsetDegrees = offsetRadians * CSng(180 / Math.PI)
            Dim a = GetPositionOnSpline(Math.Max(0, t - 0.001F))
            Dim b = GetPositionOnSpline(Math.Min(1, t + 0.001F))
            Dim dir = b - a
            Dim yaw = If(dir.Length() = 0, 0, Math.Atan2(dir.X, dir.Z) * 180 / Math.PI)
            Select Case orientation
                Case TOrientation.X : Return New Rotation(CSng(offsetDegrees.X + yaw), offsetDegrees.Y, offsetDegrees.Z)
                Case TOrientation.Z : Return New Rotation(offsetDegrees.X, offsetDegrees.Y, CSng(offsetDegrees.Z + yaw))
                Case Else : Return New Rotation(offsetDegrees.X, CSng(offsetDegrees.Y + yaw), offsetDegrees.Z)
            End Select
        End Function

        Private Function WorldPoints() As List(Of Vector3)
            Dim m = WorldMatrix
            Dim list = Points.Select(Function(p) TransformPoint(p, m)).ToList()
            If Closed AndAlso list.Count > 1 Then list.Add(list(0))
            Return list
        End Function
    End Class

    Partial Public Class TTerrain
        Public ReadOnly Property Layers As New List(Of TTerrainLayer)
    End Class

    Partial Public Class TWheelObject
        Public Sub New()
            Slots = New TWheelSlotList(Me)
        End Sub

        Public Property WheelType As WheelType
        <Global.Globals.UseWheelEditor>
        Public ReadOnly Property Slots As TWheelSlotList

        ''' <summary>Would redraw the wheel's texture; the stand-in draws nothing.</summary>
        Public Sub UpdateWheelImage()
        End Sub

        ''' <summary>A copy with its own slots.</summary>
        Public Overrides Function Clone(ByVal deep As Boolean) As TNullObject
            Dim c = DirectCast(MyBase.Clone(deep), TWheelObject)
            c._Slots = New TWheelSlotList(c)
            c.Slots.Entries.AddRange(Slots.Entries.Select(Function(e) e.Clone()))
            Return c
        End Function
    End Class

    ''' <summary>The slots of a wheel.</summary>
    Partial Public Class TWheelSlotList
        Public Sub New(ByVal wheel As TWheelObject)
            MyWheel = wheel
        End Sub

        Public ReadOnly Property MyWheel As TWheelObject
        Public ReadOnly Property Entries As New List(Of TWheelSlot)

        Public Sub FillSlotWithColor(ByVal index As Integer, ByVal color As Color)
            Dim bmp As New Bitmap(64, 64)
            Using g = Graphics.FromImage(bmp)
                g.Clear(color)
            End Using
            Entries(index).Tex = New TTexture(color.Name) With {.Image = bmp}
            Entries(index).Color = color
        End Sub

        Public Sub SetSlotImage(ByVal index As Integer, ByVal fileName As String)
            Entries(index).Tex = If(MyWheel IsNot Nothing AndAlso MyWheel.MyEngine IsNot Nothing, MyWheel.MyEngine.TexturePool.AddFromFile(fileName), New TTextureFromFile(fileName))
        End Sub

        ''' <summary>A texture read straight from a file when there is no engine pool.</summary>
        Private Class TTextureFromFile
            Inherits TTexture
            Public Sub New(ByVal fileName As String)
                MyBase.New(IO.Path.GetFileName(fileName))
                File = New IO.FileInfo(fileName)
                If File.Exists Then
                    Try
                        Using s = File.OpenRead(), img = Drawing.Image.FromStream(s)
                            Image = New Bitmap(img)
                        End Using
                    Catch ex As Exception
                        ' Not a picture: the texture keeps its file only.
                    End Try
                End If
            End Sub
        End Class
    End Class

    ''' <summary>One slot of a wheel: a colour or gobo texture, or a prism with its facets.</summary>
    Partial Public Class TWheelSlot
        Public Property Tex As TTexture
        Public Property Color As Color = Color.White
        Public Property IsPrism As Boolean
        Public Property Kaleidoscope As Boolean
        Public Property BeamFactor As Single = 1
        ''' <summary>Per facet: X, Y offset, Z scale, W rotation.</summary>
        Public Property PrismFacetPosScale As New List(Of Vector4)

        ''' <summary>count facets in a ring (or in a line when linear), each scaled by scale.</summary>
        Public Sub CreateDefaultFacettes(ByVal count As Integer, ByVal linear As Boolean, ByVal scale As Single)
            PrismFacetPosScale.Clear()
            IsPrism = count > 0
            For i = 0 To count - 1
                If linear Then
                    Dim x = If(count = 1, 0, CSng(i / (count - 1) - 0.5))
                    PrismFacetPosScale.Add(New Vector4(x, 0, scale, 0))
                Else
                    Dim a = 2 * Math.PI * i / count
                    PrismFacetPosScale.Add(New Vector4(CSng(Math.Cos(a) * 0.25), CSng(Math.Sin(a) * 0.25), scale, 0))
                End If
            Next
        End Sub

        Public Function Clone() As TWheelSlot
            Dim c = DirectCast(MemberwiseClone(), TWheelSlot)
            c.PrismFacetPosScale = New List(Of Vector4)(PrismFacetPosScale)
            Return c
        End Function
    End Class

    Partial Public Class TFountainObject
        Inherits TNullObject
        <Global.Globals.UseNozzleCharacteristicEditor>
        Public Property Characteristic As TNozzleCharacteristic = New TNozzleCharacteristic()
        Public Property FountainHeight As Single = 1000

        ''' <summary>A copy with its own nozzle heights.</summary>
        Public Overrides Function Clone(ByVal deep As Boolean) As TNullObject
            Dim c = DirectCast(MyBase.Clone(deep), TFountainObject)
            c.Characteristic = Characteristic.Clone()
            Return c
        End Function
    End Class

    ''' <summary>How high a nozzle sprays at each level.</summary>
    Partial Public Class TNozzleCharacteristic
        Public Property Items As New List(Of TNozzleHeightInfo)

        Public Function Clone() As TNozzleCharacteristic
            Dim c As New TNozzleCharacteristic()
            For Each i In Items
                c.Items.Add(New TNozzleHeightInfo() With {.Value = i.Value, .Height = i.Height})
            Next
            Return c
        End Function
    End Class

    Partial Public Class TNozzleHeightInfo
        Public Property Value As Single
        Public Property Height As Single
    End Class

    ''' <summary>One property shown for several objects at once: reads the first object's value,
    ''' writes all of them.</summary>
    Partial Public Class TMultiPropertyDescriptor
        Inherits ComponentModel.PropertyDescriptor

        Public Sub New(ByVal baseDescriptor As ComponentModel.PropertyDescriptor, ByVal objects As IEnumerable(Of Object))
            MyBase.New(baseDescriptor)
            Me.BaseDescriptor = baseDescriptor
            Me.Objects = objects.ToList()
        End Sub

        Public ReadOnly Property BaseDescriptor As ComponentModel.PropertyDescriptor
        Public ReadOnly Property Objects As List(Of Object)

        Public Overrides ReadOnly Property ComponentType As Type
            Get
                Return BaseDescriptor.ComponentType
            End Get
        End Property
        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return BaseDescriptor.IsReadOnly
            End Get
        End Property
        Public Overrides ReadOnly Property PropertyType As Type
            Get
                Return BaseDescriptor.PropertyType
            End Get
        End Property
        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return False
        End Function
        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return If(Objects.Count = 0, Nothing, BaseDescriptor.GetValue(Objects(0)))
        End Function
        Public Overrides Sub ResetValue(ByVal component As Object)
        End Sub
        Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
            For Each o In Objects
                BaseDescriptor.SetValue(o, value)
            Next
        End Sub
        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return False
        End Function
    End Class
End Namespace

Namespace V3D
    ' Scene objects of the engine's own namespace.
    Partial Public Class TTruss
        Inherits Global.V3D.Objects.T3DModel
    End Class
    ' Truss elements: straight, circle, angle and corner pieces, and Layher scaffold.
    Public Class TTrussStreight
        Inherits TTruss
    End Class
    Public Class TTrussCircle
        Inherits TTruss
    End Class
    Public Class TTrussAngle
        Inherits TTruss
    End Class
    Public Class TTrussCorner
        Inherits TTruss
    End Class
    Public Class TTrussLayher
        Inherits TTruss
    End Class
    Partial Public Class T3D_MH_Frame
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class T3D_MH_Head
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TAirShooter
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TAnchorObject
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TAnimationWheel
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TDynamicsWheel
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TEffectEmitter
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TMassCrowd
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TModelAsset
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TPlanarReflector
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TAreaLight
        Inherits Global.V3D.Objects.TLight
    End Class
    Partial Public Class TOmniLight
        Inherits Global.V3D.Objects.TLight
    End Class
    Partial Public Class TZoomFountainObject
        Inherits Global.V3D.Objects.TFountainObject
    End Class
    Partial Public Class TFlameFountainObject
        Inherits Global.V3D.Objects.TFountainObject
    End Class
    Partial Public Class TParticleEmitter
        Inherits Global.V3D.Objects.TNullObject
        Public Property CollisionLevel As Single
    End Class
    Partial Public Class TBoneAnimation
        ''' <summary>The file the animation was imported from.</summary>
        Public Property AnimationFile As String
    End Class

    Partial Public Class TManualFramingShutters
        Public Property Frames As Single
        Public Property FrameRotation As Single
    End Class

    Partial Public Class TMotorObject
        Public Property DefaultMotor As TDefaultMotor
        ''' <summary>The motor turns the other way.</summary>
        Public Property Inverted As Boolean
    End Class

    ''' <summary>Which axis a motor drives by default.</summary>
    Public Enum TDefaultMotor
        Pan
        Tilt
    End Enum

    Partial Public Class TMoveMotor
        Public Property MinPosition As Single
        Public Property MaxPosition As Single = 1000
        Public Property MoveSpeed As Single = 1
    End Class

    Partial Public Class THingeAxis
        Public Property Axis As TOneAxis
        Public Property CurrentAngle As Single
    End Class

    ' Pump, valve and distributor for water and power networks.
    Partial Public Class TDistributor
        Inherits Global.V3D.Objects.TNullObject
        Public Property DistributorType As Global.V3D.Objects.DistributorType
    End Class
    Partial Public Class TValve
        Inherits Global.V3D.Objects.TNullObject
    End Class
    Partial Public Class TPump
        Inherits Global.V3D.Objects.TNullObject
    End Class

    ' Splines the placement tool makes.
    Partial Public Class TCircleSpline
        Inherits Global.V3D.Objects.TSpline3D
    End Class
    Partial Public Class TRectangleSpline
        Inherits Global.V3D.Objects.TSpline3D
    End Class
    Partial Public Class TStarSpline
        Inherits Global.V3D.Objects.TSpline3D
    End Class
    Partial Public Class TFormulaSpline
        Inherits Global.V3D.Objects.TSpline3D
    End Class

    ''' <summary>A texture layer of a terrain.</summary>
    Partial Public Class TTerrainLayer
        Public Sub New(ByVal terrain As Global.V3D.Objects.TTerrain)
            Me.Terrain = terrain
        End Sub

        Public ReadOnly Property Terrain As Global.V3D.Objects.TTerrain
        Public Property Name As String = "Layer"
        Public Property IsGrass As Boolean
        Public Property DiffuseMap As TTexture
        Public Property NormalMap As TTexture
    End Class

    ''' <summary>A connector of a fixture (power, water, light/data).</summary>
    Partial Public Class TBaseConnector
        Public Property Name As String = "Connector"
        Public Property ConnectorType As Global.V3D.Objects.ConnectorType
        Public Property MyFixture As Global.V3D.Objects.TFixture
        ''' <summary>The connector this one is plugged into.</summary>
        Public Property ConnectedTo As TBaseConnector

        ''' <summary>The same connector on a copy of its fixture, plugged into nothing.</summary>
        Friend Function CopyFor(ByVal fixture As Global.V3D.Objects.TFixture) As TBaseConnector
            Dim c = DirectCast(MemberwiseClone(), TBaseConnector)
            c.MyFixture = fixture
            c.ConnectedTo = Nothing
            Return c
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class
End Namespace

Namespace V3D.Objects
    Partial Public Class TPowerConnector
        Inherits Global.V3D.TBaseConnector
        Public Sub New()
            Name = "Power"
        End Sub
    End Class
    Partial Public Class TWaterConnector
        Inherits Global.V3D.TBaseConnector
        Public Sub New()
            Name = "Water"
        End Sub
    End Class
    Partial Public Class TLightConnector
        Inherits Global.V3D.TBaseConnector
        Public Sub New()
            Name = "Data"
        End Sub
    End Class
End Namespace

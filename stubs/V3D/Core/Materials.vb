' Plain stand-in for the engine's materials (IMaterial, TPBRMaterial and the special materials),
' UV mapping and photometric data. Materials hold their settings and textures; nothing is
' uploaded or drawn. The photometric curves compute for real.
Imports SlimDX

Namespace V3D
    Partial Public Interface IMaterial
        Property Name As String
        Sub Init(ByVal engine As TV3DEngine)
    End Interface

    ''' <summary>What every material holds.</summary>
    Public MustInherit Class TBaseMaterial
        Implements IMaterial, IComparable

        Public Property Name As String = "Material" Implements IMaterial.Name
        Public Property MyEngine As TV3DEngine

        Public Sub Init(ByVal engine As TV3DEngine) Implements IMaterial.Init
            MyEngine = engine
        End Sub

        ''' <summary>1 when obj is this material (models that share it), else 0: the mesh settings
        ''' select the models whose material compares as 1 to the selected model's.</summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Return If(obj Is Me, 1, 0)
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Partial Public Class TPBRMaterial
        Inherits TBaseMaterial

        Public Property DiffuseColor As Color = Color.White
        Public Property DiffuseMap As TTexture
        Public Property NormalMap As TTexture
        Public Property RoughnessMap As TTexture
        Public Property InvertNormal As Boolean
        Public Property MappingMode As TextureMapping = TextureMapping.UV
        Public Property RoughnessOffset As Single
        Public Property UOffset As Single
        Public Property VOffset As Single
        Public Property UScale As Single = 1
        Public Property VScale As Single = 1
        ''' <summary>Pixel mapping of DMX onto the material (Nothing: none).</summary>
        <Global.Globals.UseDMXMatrixTextureEditor>
        Public Property DMXMatrix As TMatrixMapping
    End Class

    Partial Public Class TWaterMaterial
        Inherits TBaseMaterial
    End Class

    Partial Public Class TBulbMaterial
        Inherits TBaseMaterial
    End Class

    Partial Public Class TVideoWallMaterial
        Inherits TBaseMaterial
        <Global.Globals.UseVideoChannelEditor>
        Public Property VideoSource As TBaseVideoSource
    End Class

    ''' <summary>Objects whose texture mapping the UV mapper edits.</summary>
    Partial Public Interface IUVMappable
        Function GetUVMatrix() As Matrix
        Sub SetUVMatrix(ByVal uv As Matrix)
        Function GetWSBoundingBoxForMapping() As BoundingBox
    End Interface

    ''' <summary>A photometric curve: candela per angle step, from 0 to MaxFieldAngle.</summary>
    Partial Public Class TPhotometricInfo
        Public Sub New()
            GenerateDefaultCandela(25, 40, 15000)
        End Sub

        Public Property Name As String = "Photometric"
        ''' <summary>Relative intensity (0..1) per angle step.</summary>
        Public Property CandelaValues As New List(Of Single)
        Public Property PeakCandela As Single
        Public Property MaxFieldAngle As Single
        ''' <summary>The profile the curve was made from (Nothing: made from angles).</summary>
        Public Property GeneratedByProfile As TProfile

        ''' <summary>The photometric dialog reads an IES file into this many values.</summary>
        Private Const Steps As Integer = 64

        ''' <summary>Full intensity inside the beam angle, falling off (cosine) to zero at the field angle.</summary>
        Public Sub GenerateDefaultCandela(ByVal beamAngle As Single, ByVal fieldAngle As Single, ByVal maxCandela As Single)
            CandelaValues.Clear()
            Dim maxAngle As Single = Math.Max(fieldAngle, 1)
            For i = 0 To Steps - 1
                Dim a As Single = CSng(i / Steps * maxAngle)
                Dim v As Single
                If a <= beamAngle / 2 Then
                    v = 1
                ElseIf a >= fieldAngle / 2 OrElse fieldAngle <= beamAngle Then
                    v = 0
                Else
                    Dim f = (a - beamAngle / 2) / (fieldAngle / 2 - beamAngle / 2)
                    v = CSng((Math.Cos(f * Math.PI) + 1) / 2)
                End If
                CandelaValues.Add(v)
            Next
            PeakCandela = maxCandela
            MaxFieldAngle = maxAngle
            GeneratedByProfile = Nothing
        End Sub

        ''' <summary>As GenerateDefaultCandela, remembering the profile.</summary>
        Public Sub GenerateFromProfile(ByVal beamAngle As Single, ByVal fieldAngle As Single, ByVal maxCandela As Single, ByVal profile As TProfile)
            GenerateDefaultCandela(beamAngle, fieldAngle, maxCandela)
            GeneratedByProfile = profile
        End Sub

        ''' <summary>A polar plot of the curve.</summary>
        Public ReadOnly Property GenerateIntensityDistribution As Image
            Get
                Dim bmp As New Bitmap(256, 256)
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.Black)
                    Dim pts As New List(Of PointF)
                    For i = 0 To CandelaValues.Count - 1
                        Dim a = (i / Math.Max(1, CandelaValues.Count)) * MaxFieldAngle / 2 * Math.PI / 180
                        Dim r = CandelaValues(i) * 240
                        pts.Add(New PointF(CSng(128 + Math.Sin(a) * r), CSng(8 + Math.Cos(a) * r)))
                    Next
                    Dim mirrored = pts.Select(Function(p) New PointF(256 - p.X, p.Y)).Reverse().ToList()
                    Dim all = mirrored.Concat(pts).ToArray()
                    If all.Length > 1 Then g.DrawLines(Pens.Yellow, all)
                End Using
                Return bmp
            End Get
        End Property

        Public Function Clone() As TPhotometricInfo
            Dim c = DirectCast(MemberwiseClone(), TPhotometricInfo)
            c.CandelaValues = New List(Of Single)(CandelaValues)
            Return c
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class
End Namespace

Namespace V3D.Photometrics
    ''' <summary>The photometric curves of a light.</summary>
    Partial Public Class TPhotometricList
        Public Sub New()
            Entries.Add(New TPhotometricInfo())
        End Sub

        Public Property Entries As New List(Of TPhotometricInfo)

        Public Function Clone() As TPhotometricList
            Dim c As New TPhotometricList()
            c.Entries = Entries.Select(Function(e) e.Clone()).ToList()
            Return c
        End Function
    End Class
End Namespace

Namespace V3D.Objects
    Partial Public Class T3DModel
        Implements IUVMappable

        Public Property UVMatrix As Matrix = Matrix.Identity

        Public Function GetUVMatrix() As Matrix Implements IUVMappable.GetUVMatrix
            Return UVMatrix
        End Function

        Public Sub SetUVMatrix(ByVal uv As Matrix) Implements IUVMappable.SetUVMatrix
            UVMatrix = uv
        End Sub

        ''' <summary>The mesh's box (its size around the object) in world space.</summary>
        Public Function GetWSBoundingBoxForMapping() As BoundingBox Implements IUVMappable.GetWSBoundingBoxForMapping
            Dim half = If(Mesh Is Nothing, New Vector3(), Mesh.Size * 0.5F)
            Dim m = WorldMatrix
            Dim corners As New List(Of Vector3)
            For Each sx In {-1, 1}
                For Each sy In {-1, 1}
                    For Each sz In {-1, 1}
                        corners.Add(TransformPoint(New Vector3(half.X * sx, half.Y * sy, half.Z * sz), m))
                    Next
                Next
            Next
            Return New BoundingBox(New Vector3(corners.Min(Function(c) c.X), corners.Min(Function(c) c.Y), corners.Min(Function(c) c.Z)),
                                   New Vector3(corners.Max(Function(c) c.X), corners.Max(Function(c) c.Y), corners.Max(Function(c) c.Z)))
        End Function
    End Class
End Namespace

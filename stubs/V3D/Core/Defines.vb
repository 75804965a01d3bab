' Plain stand-in for the engine's definitions (V3D.Defines): Rotation (real maths), file-type
' checks, and the small images the tool panels show (plain generated icons, not the engine's art).
Imports System.IO
Imports SlimDX

Namespace V3D.Defines
    ''' <summary>A rotation, kept as a quaternion; Euler angles in degrees (X, then Y, then Z).</summary>
    Partial Public Class Rotation
        Public Sub New()
            RotationQuaternion = Quaternion.Identity
        End Sub

        Public Sub New(ByVal q As Quaternion)
            q.Normalize()
            RotationQuaternion = q
        End Sub

        Public Sub New(ByVal eulerDegrees As Vector3)
            Me.New(eulerDegrees.X, eulerDegrees.Y, eulerDegrees.Z)
        End Sub

        Public Sub New(ByVal x As Single, ByVal y As Single, ByVal z As Single)
            Dim rx = Quaternion.RotationAxis(New Vector3(1, 0, 0), CSng(x * Math.PI / 180))
            Dim ry = Quaternion.RotationAxis(New Vector3(0, 1, 0), CSng(y * Math.PI / 180))
            Dim rz = Quaternion.RotationAxis(New Vector3(0, 0, 1), CSng(z * Math.PI / 180))
            RotationQuaternion = rx * ry * rz
        End Sub

        Public Shared ReadOnly Property Identity As Rotation
            Get
                Return New Rotation()
            End Get
        End Property

        Public ReadOnly Property RotationQuaternion As Quaternion

        Public ReadOnly Property RotationMatrix As Matrix
            Get
                Return Matrix.RotationQuaternion(RotationQuaternion)
            End Get
        End Property

        ''' <summary>The Euler angles in degrees that give this rotation.</summary>
        Public ReadOnly Property EulaAngles As Vector3
            Get
                Dim m = RotationMatrix
                Dim sy As Double = Math.Max(-1.0, Math.Min(1.0, -m.M13))
                Dim b As Double = Math.Asin(sy)
                Dim a, g As Double
                If Math.Abs(sy) < 0.99999 Then
                    a = Math.Atan2(m.M23, m.M33)
                    g = Math.Atan2(m.M12, m.M11)
                Else
                    a = Math.Atan2(-m.M32, m.M22)
                    g = 0
                End If
                Const k As Double = 180.0 / Math.PI
                Return New Vector3(CSng(a * k), CSng(b * k), CSng(g * k))
            End Get
        End Property
    End Class

    ''' <summary>Which files the engine reads, by extension (the program's own file filters: .dfix, .dmod, .dmat, .DePack).</summary>
    Public Class FileSupport
        Private Sub New()
        End Sub

        Public Const SupportedTextureExt As String = "Images|*.png;*.jpg;*.jpeg;*.bmp;*.tga;*.dds;*.tif;*.tiff|All files|*.*"

        Public Shared Function FileIsPackage(ByVal file As FileInfo) As Boolean
            Return HasExt(file, ".depack", ".dfix", ".dmod", ".dmat")
        End Function

        Public Shared Function FileIsFixture(ByVal file As FileInfo) As Boolean
            Return HasExt(file, ".dfix")
        End Function

        Public Shared Function FileIsMaterial(ByVal file As FileInfo) As Boolean
            Return HasExt(file, ".dmat")
        End Function

        Private Shared Function HasExt(ByVal file As FileInfo, ParamArray exts As String()) As Boolean
            If file Is Nothing Then Return False
            Return Array.IndexOf(exts, file.Extension.ToLowerInvariant()) >= 0
        End Function
    End Class

    ''' <summary>Small icons for tool buttons (plain drawn marks).</summary>
    Public Class GetResImage
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property ArrangeFromLeft_16px As Image
            Get
                Return Icon16(0)
            End Get
        End Property

        Public Shared ReadOnly Property ArrangeFromCenter_16px As Image
            Get
                Return Icon16(7)
            End Get
        End Property

        Public Shared ReadOnly Property ArrangeFromRight_16px As Image
            Get
                Return Icon16(14)
            End Get
        End Property

        ''' <summary>Three bars with a marker line at x.</summary>
        Friend Shared Function Icon16(ByVal x As Integer) As Image
            Dim bmp As New Bitmap(16, 16)
            Using g = Graphics.FromImage(bmp)
                g.FillRectangle(Brushes.Gray, 2, 3, 12, 2)
                g.FillRectangle(Brushes.Gray, 2, 7, 12, 2)
                g.FillRectangle(Brushes.Gray, 2, 11, 12, 2)
                g.FillRectangle(Brushes.Black, x, 1, 2, 14)
            End Using
            Return bmp
        End Function
    End Class
End Namespace

Namespace V3D.Objects
    ''' <summary>An icon for each object type: a coloured square with the type's initial.</summary>
    Public Class ObjectImages
        Private Sub New()
        End Sub

        Private Shared ReadOnly _images As New Dictionary(Of Type, Image)

        Public Shared Function GetImageForType(ByVal t As Type) As Image
            SyncLock _images
                Dim img As Image = Nothing
                If Not _images.TryGetValue(t, img) Then
                    Dim bmp As New Bitmap(16, 16)
                    Using g = Graphics.FromImage(bmp), f As New Font(FontFamily.GenericSansSerif, 7.0F)
                        Dim hue = (t.Name.GetHashCode() And &HFFFFFF)
                        Using b As New SolidBrush(Color.FromArgb(255, 80 + (hue And &H7F), 80 + ((hue >> 8) And &H7F), 80 + ((hue >> 16) And &H7F)))
                            g.FillRectangle(b, 0, 0, 16, 16)
                        End Using
                        Dim name = t.Name.TrimStart("T"c)
                        g.DrawString(If(name.Length > 0, name.Substring(0, 1), "?"), f, Brushes.White, 2, 1)
                    End Using
                    img = bmp
                    _images(t) = img
                End If
                Return img
            End SyncLock
        End Function
    End Class
End Namespace

' Stand-in for SlimDX's Quaternion: a working replacement. Products follow SlimDX's order:
' a * b is the rotation a followed by b, so RotationQuaternion(a * b) equals
' RotationQuaternion(a) * RotationQuaternion(b) for row vectors.
Namespace SlimDX

    Public Structure Quaternion
        Public X As Single
        Public Y As Single
        Public Z As Single
        Public W As Single

        Public Sub New(x As Single, y As Single, z As Single, w As Single)
            Me.X = x
            Me.Y = y
            Me.Z = z
            Me.W = w
        End Sub

        Public Shared ReadOnly Property Identity As Quaternion
            Get
                Return New Quaternion(0, 0, 0, 1)
            End Get
        End Property

        ''' <summary>Scales this quaternion to unit length; a zero quaternion stays as it is.</summary>
        Public Sub Normalize()
            Dim len As Single = CSng(Math.Sqrt(X * X + Y * Y + Z * Z + W * W))
            If len > 0 Then
                X /= len : Y /= len : Z /= len : W /= len
            End If
        End Sub

        ''' <summary>A turn of angle radians about axis (normalized here).</summary>
        Public Shared Function RotationAxis(axis As Vector3, angle As Single) As Quaternion
            Dim len As Single = axis.Length()
            If len = 0 Then Return Identity
            Dim s As Single = CSng(Math.Sin(angle / 2)) / len
            Return New Quaternion(axis.X * s, axis.Y * s, axis.Z * s, CSng(Math.Cos(angle / 2)))
        End Function

        ''' <summary>The rotation held in the upper 3x3 of a row-vector matrix without scaling.</summary>
        Public Shared Function RotationMatrix(matrix As Matrix) As Quaternion
            Dim m As Matrix = matrix
            Dim trace As Double = m.M11 + m.M22 + m.M33
            Dim q As Quaternion
            If trace > 0 Then
                Dim s As Double = Math.Sqrt(trace + 1) * 2
                q = New Quaternion(CSng((m.M23 - m.M32) / s), CSng((m.M31 - m.M13) / s), CSng((m.M12 - m.M21) / s), CSng(s / 4))
            ElseIf m.M11 > m.M22 AndAlso m.M11 > m.M33 Then
                Dim s As Double = Math.Sqrt(1 + m.M11 - m.M22 - m.M33) * 2
                q = New Quaternion(CSng(s / 4), CSng((m.M21 + m.M12) / s), CSng((m.M31 + m.M13) / s), CSng((m.M23 - m.M32) / s))
            ElseIf m.M22 > m.M33 Then
                Dim s As Double = Math.Sqrt(1 + m.M22 - m.M11 - m.M33) * 2
                q = New Quaternion(CSng((m.M21 + m.M12) / s), CSng(s / 4), CSng((m.M32 + m.M23) / s), CSng((m.M31 - m.M13) / s))
            Else
                Dim s As Double = Math.Sqrt(1 + m.M33 - m.M11 - m.M22) * 2
                q = New Quaternion(CSng((m.M31 + m.M13) / s), CSng((m.M32 + m.M23) / s), CSng(s / 4), CSng((m.M12 - m.M21) / s))
            End If
            Return q
        End Function

        ''' <summary>The rotation left followed by right.</summary>
        Public Shared Operator *(left As Quaternion, right As Quaternion) As Quaternion
            ' Hamilton product right x left.
            Dim a As Quaternion = right, b As Quaternion = left
            Return New Quaternion(a.W * b.X + a.X * b.W + a.Y * b.Z - a.Z * b.Y,
                                  a.W * b.Y - a.X * b.Z + a.Y * b.W + a.Z * b.X,
                                  a.W * b.Z + a.X * b.Y - a.Y * b.X + a.Z * b.W,
                                  a.W * b.W - a.X * b.X - a.Y * b.Y - a.Z * b.Z)
        End Operator
    End Structure

End Namespace

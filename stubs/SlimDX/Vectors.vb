' Stand-in for SlimDX's Vector2, Vector3 and Vector4: a working replacement. The maths is real and
' follows SlimDX's row-vector convention (a point is transformed as v * M).
Namespace SlimDX

    Public Structure Vector2
        Public X As Single
        Public Y As Single

        Public Sub New(x As Single, y As Single)
            Me.X = x
            Me.Y = y
        End Sub

        Public Shared ReadOnly Property Zero As Vector2
            Get
                Return New Vector2(0, 0)
            End Get
        End Property

        ''' <summary>The point (X, Y, 0, 1) times the matrix, divided by the resulting W.</summary>
        Public Shared Function TransformCoordinate(coordinate As Vector2, transform As Matrix) As Vector2
            Dim x As Single = coordinate.X * transform.M11 + coordinate.Y * transform.M21 + transform.M41
            Dim y As Single = coordinate.X * transform.M12 + coordinate.Y * transform.M22 + transform.M42
            Dim w As Single = coordinate.X * transform.M14 + coordinate.Y * transform.M24 + transform.M44
            Return New Vector2(x / w, y / w)
        End Function
    End Structure

    Public Structure Vector3
        Public X As Single
        Public Y As Single
        Public Z As Single

        Public Sub New(value As Single)
            X = value
            Y = value
            Z = value
        End Sub

        Public Sub New(x As Single, y As Single, z As Single)
            Me.X = x
            Me.Y = y
            Me.Z = z
        End Sub

        Public Shared ReadOnly Property Zero As Vector3
            Get
                Return New Vector3(0, 0, 0)
            End Get
        End Property

        Public Shared ReadOnly Property UnitZ As Vector3
            Get
                Return New Vector3(0, 0, 1)
            End Get
        End Property

        ''' <summary>Component 0, 1 or 2 (X, Y, Z).</summary>
        Default Public Property Item(index As Integer) As Single
            Get
                Select Case index
                    Case 0 : Return X
                    Case 1 : Return Y
                    Case 2 : Return Z
                End Select
                Throw New ArgumentOutOfRangeException(NameOf(index))
            End Get
            Set(value As Single)
                Select Case index
                    Case 0 : X = value
                    Case 1 : Y = value
                    Case 2 : Z = value
                    Case Else : Throw New ArgumentOutOfRangeException(NameOf(index))
                End Select
            End Set
        End Property

        Public Function Length() As Single
            Return CSng(Math.Sqrt(X * X + Y * Y + Z * Z))
        End Function

        Public Shared Function Multiply(value As Vector3, scale As Single) As Vector3
            Return New Vector3(value.X * scale, value.Y * scale, value.Z * scale)
        End Function

        ''' <summary>The direction times the upper 3x3 of the matrix; translation is ignored.</summary>
        Public Shared Function TransformNormal(normal As Vector3, transform As Matrix) As Vector3
            Return New Vector3(normal.X * transform.M11 + normal.Y * transform.M21 + normal.Z * transform.M31,
                               normal.X * transform.M12 + normal.Y * transform.M22 + normal.Z * transform.M32,
                               normal.X * transform.M13 + normal.Y * transform.M23 + normal.Z * transform.M33)
        End Function

        Public Shared Operator +(a As Vector3, b As Vector3) As Vector3
            Return New Vector3(a.X + b.X, a.Y + b.Y, a.Z + b.Z)
        End Operator

        Public Shared Operator -(a As Vector3, b As Vector3) As Vector3
            Return New Vector3(a.X - b.X, a.Y - b.Y, a.Z - b.Z)
        End Operator

        Public Shared Operator -(a As Vector3) As Vector3
            Return New Vector3(-a.X, -a.Y, -a.Z)
        End Operator

        Public Shared Operator *(a As Vector3, scale As Single) As Vector3
            Return Multiply(a, scale)
        End Operator

        ''' <summary>
        ''' Equals and GetHashCode are not overridden here, unlike SlimDX's Vector3, so they fall
        ''' back to ValueType's field-by-field comparison rather than this operator.
        ''' </summary>
        Public Shared Operator =(a As Vector3, b As Vector3) As Boolean
            Return a.X = b.X AndAlso a.Y = b.Y AndAlso a.Z = b.Z
        End Operator

        Public Shared Operator <>(a As Vector3, b As Vector3) As Boolean
            Return Not a = b
        End Operator
    End Structure

    Public Structure Vector4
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

        Public Function Length() As Single
            Return CSng(Math.Sqrt(X * X + Y * Y + Z * Z + W * W))
        End Function

        Public Shared Operator +(a As Vector4, b As Vector4) As Vector4
            Return New Vector4(a.X + b.X, a.Y + b.Y, a.Z + b.Z, a.W + b.W)
        End Operator
    End Structure

End Namespace

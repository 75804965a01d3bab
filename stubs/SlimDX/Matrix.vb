' Stand-in for SlimDX's Matrix: a working replacement. A 4x4 matrix in SlimDX's row-vector,
' left-handed convention: a point is transformed as v * M and the translation sits in M41..M43.
Namespace SlimDX

    Public Structure Matrix
        Public M11 As Single, M12 As Single, M13 As Single, M14 As Single
        Public M21 As Single, M22 As Single, M23 As Single, M24 As Single
        Public M31 As Single, M32 As Single, M33 As Single, M34 As Single
        Public M41 As Single, M42 As Single, M43 As Single, M44 As Single

        Public Shared ReadOnly Property Identity As Matrix
            Get
                Dim m As New Matrix
                m.M11 = 1 : m.M22 = 1 : m.M33 = 1 : m.M44 = 1
                Return m
            End Get
        End Property

        ''' <summary>The element in row 0..3 and column 0..3.</summary>
        Default Public Property Item(row As Integer, column As Integer) As Single
            Get
                CheckIndex(row, column)
                Return ToArray()(row * 4 + column)
            End Get
            Set(value As Single)
                CheckIndex(row, column)
                Dim a() As Single = ToArray()
                a(row * 4 + column) = value
                SetAll(a)
            End Set
        End Property

        ''' <summary>Row 0..3 as a Vector4.</summary>
        Public ReadOnly Property Rows(row As Integer) As Vector4
            Get
                Return New Vector4(Me(row, 0), Me(row, 1), Me(row, 2), Me(row, 3))
            End Get
        End Property

        Private Shared Sub CheckIndex(row As Integer, column As Integer)
            If row < 0 OrElse row > 3 OrElse column < 0 OrElse column > 3 Then
                Throw New ArgumentOutOfRangeException("row/column", "Rows and columns run from 0 to 3.")
            End If
        End Sub

        Private Function ToArray() As Single()
            Return New Single() {M11, M12, M13, M14, M21, M22, M23, M24, M31, M32, M33, M34, M41, M42, M43, M44}
        End Function

        Private Sub SetAll(a() As Single)
            M11 = a(0) : M12 = a(1) : M13 = a(2) : M14 = a(3)
            M21 = a(4) : M22 = a(5) : M23 = a(6) : M24 = a(7)
            M31 = a(8) : M32 = a(9) : M33 = a(10) : M34 = a(11)
            M41 = a(12) : M42 = a(13) : M43 = a(14) : M44 = a(15)
        End Sub

        Private Shared Function FromArray(a() As Single) As Matrix
            Dim m As New Matrix
            m.SetAll(a)
            Return m
        End Function

        Public Shared Function Multiply(left As Matrix, right As Matrix) As Matrix
            Dim a() As Single = left.ToArray()
            Dim b() As Single = right.ToArray()
            Dim r(15) As Single
            For i As Integer = 0 To 3
                For j As Integer = 0 To 3
                    Dim sum As Single = 0
                    For k As Integer = 0 To 3
                        sum += a(i * 4 + k) * b(k * 4 + j)
                    Next
                    r(i * 4 + j) = sum
                Next
            Next
            Return FromArray(r)
        End Function

        Public Shared Operator *(left As Matrix, right As Matrix) As Matrix
            Return Multiply(left, right)
        End Operator

        ''' <summary>
        ''' The inverse, by Gauss-Jordan elimination with partial pivoting. A singular matrix comes
        ''' back unchanged.
        ''' </summary>
        Public Shared Function Invert(matrix As Matrix) As Matrix
            Dim a(3, 7) As Double
            Dim src() As Single = matrix.ToArray()
            For i As Integer = 0 To 3
                For j As Integer = 0 To 3
                    a(i, j) = src(i * 4 + j)
                Next
                a(i, 4 + i) = 1
            Next
            For col As Integer = 0 To 3
                Dim pivot As Integer = col
                For i As Integer = col + 1 To 3
                    If Math.Abs(a(i, col)) > Math.Abs(a(pivot, col)) Then pivot = i
                Next
                If Math.Abs(a(pivot, col)) < 1.0E-12 Then Return matrix
                If pivot <> col Then
                    For j As Integer = 0 To 7
                        Dim t As Double = a(col, j) : a(col, j) = a(pivot, j) : a(pivot, j) = t
                    Next
                End If
                Dim p As Double = a(col, col)
                For j As Integer = 0 To 7
                    a(col, j) /= p
                Next
                For i As Integer = 0 To 3
                    If i <> col AndAlso a(i, col) <> 0 Then
                        Dim f As Double = a(i, col)
                        For j As Integer = 0 To 7
                            a(i, j) -= f * a(col, j)
                        Next
                    End If
                Next
            Next
            Dim r(15) As Single
            For i As Integer = 0 To 3
                For j As Integer = 0 To 3
                    r(i * 4 + j) = CSng(a(i, 4 + j))
                Next
            Next
            Return FromArray(r)
        End Function

        ''' <summary>Replaces this matrix with its inverse.</summary>
        Public Sub Invert()
            SetAll(Invert(Me).ToArray())
        End Sub

        Public Shared Function Translation(amount As Vector3) As Matrix
            Dim m As Matrix = Identity
            m.M41 = amount.X : m.M42 = amount.Y : m.M43 = amount.Z
            Return m
        End Function

        Public Shared Function Scaling(x As Single, y As Single, z As Single) As Matrix
            Dim m As Matrix = Identity
            m.M11 = x : m.M22 = y : m.M33 = z
            Return m
        End Function

        ''' <summary>The rotation the unit quaternion describes, for row vectors.</summary>
        Public Shared Function RotationQuaternion(rotation As Quaternion) As Matrix
            Dim x As Single = rotation.X, y As Single = rotation.Y, z As Single = rotation.Z, w As Single = rotation.W
            Dim m As Matrix = Identity
            m.M11 = 1 - 2 * (y * y + z * z) : m.M12 = 2 * (x * y + z * w) : m.M13 = 2 * (x * z - y * w)
            m.M21 = 2 * (x * y - z * w) : m.M22 = 1 - 2 * (x * x + z * z) : m.M23 = 2 * (y * z + x * w)
            m.M31 = 2 * (x * z + y * w) : m.M32 = 2 * (y * z - x * w) : m.M33 = 1 - 2 * (x * x + y * y)
            Return m
        End Function

        ''' <summary>
        ''' A 2D transform in the XY plane: scaling by scale about scalingCenter (its axes turned by
        ''' scalingRotation), then a turn of rotation radians about rotationCenter, then a move by
        ''' offset.
        ''' </summary>
        Public Shared Function Transformation2D(scalingCenter As Vector2, scalingRotation As Single, scale As Vector2,
                                                rotationCenter As Vector2, rotation As Single, offset As Vector2) As Matrix
            Dim m As Matrix = Move(-scalingCenter.X, -scalingCenter.Y) * RotationZ(-scalingRotation) *
                              Scaling(scale.X, scale.Y, 1) * RotationZ(scalingRotation) * Move(scalingCenter.X, scalingCenter.Y)
            m = m * Move(-rotationCenter.X, -rotationCenter.Y) * RotationZ(rotation) * Move(rotationCenter.X, rotationCenter.Y)
            Return m * Move(offset.X, offset.Y)
        End Function

        Private Shared Function Move(x As Single, y As Single) As Matrix
            Return Translation(New Vector3(x, y, 0))
        End Function

        Private Shared Function RotationZ(angle As Single) As Matrix
            Dim m As Matrix = Identity
            Dim c As Single = CSng(Math.Cos(angle)), s As Single = CSng(Math.Sin(angle))
            m.M11 = c : m.M12 = s
            m.M21 = -s : m.M22 = c
            Return m
        End Function
    End Structure

End Namespace

' Stand-in for SlimDX's BoundingBox: a working replacement (an axis-aligned box).
Namespace SlimDX

    Public Structure BoundingBox
        Public Minimum As Vector3
        Public Maximum As Vector3

        Public Sub New(minimum As Vector3, maximum As Vector3)
            Me.Minimum = minimum
            Me.Maximum = maximum
        End Sub

        ''' <summary>The smallest box that holds both boxes.</summary>
        Public Shared Function Merge(value1 As BoundingBox, value2 As BoundingBox) As BoundingBox
            Return New BoundingBox(New Vector3(Math.Min(value1.Minimum.X, value2.Minimum.X), Math.Min(value1.Minimum.Y, value2.Minimum.Y), Math.Min(value1.Minimum.Z, value2.Minimum.Z)),
                                   New Vector3(Math.Max(value1.Maximum.X, value2.Maximum.X), Math.Max(value1.Maximum.Y, value2.Maximum.Y), Math.Max(value1.Maximum.Z, value2.Maximum.Z)))
        End Function
    End Structure

End Namespace

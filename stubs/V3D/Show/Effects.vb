' Plain stand-in for the engine's effects: colour gradients, waves (key points with a computed
' run-time curve) and XY paths. The curves are computed for real so the effect editors can draw
' them; no effect runs on any channel.
Imports System.Drawing

Namespace V3D

    ''' <summary>A point of a wave or path, both coordinates 0..1.</summary>
    Partial Public Class TKeyPoint
        Public Property x As Single
        Public Property y As Single

        Public Sub New()
        End Sub

        Public Sub New(x As Single, y As Single)
            Me.x = x
            Me.y = y
        End Sub
    End Class

    ''' <summary>The common part of all effects.</summary>
    Partial Public Class TFXBase
        Public Sub New()
        End Sub

        Public Property GUID As Guid = Guid.NewGuid
        Public Property Name As String = "Effect"
        Public Property Image As Image
        Public Property CutLeft As Single
        Public Property CutRight As Single = 1
        Public Property EffectCount As Integer = 1
        Public Property Width As Single = 1

        Public Overridable Sub InitDefault()
        End Sub

        Public Overridable Sub UpdateEffect()
        End Sub

        Public Overridable Function Clone(deep As Boolean) As TFXBase
            Return CType(MemberwiseClone(), TFXBase)
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>A colour gradient over the fixtures.</summary>
    Partial Public Class TFXColorGardient
        Private _positions As New List(Of Single)
        Private _colors As New List(Of Color)

        ''' <summary>Black to white.</summary>
        Public Overrides Sub InitDefault()
            _positions = New List(Of Single) From {0, 1}
            _colors = New List(Of Color) From {Color.Black, Color.White}
        End Sub

        Public Function GetPositions() As Single()
            Return _positions.ToArray
        End Function

        ''' <summary>Sets the gradient's stops: positions (0..1) and their colours, pair by pair.</summary>
        Public Sub SetGradient(positions As Single(), colors As Color())
            Dim n As Integer = Math.Min(positions.Length, colors.Length)
            _positions = positions.Take(n).ToList
            _colors = colors.Take(n).ToList
        End Sub

        Public ReadOnly Property GetColors As Color()
            Get
                Return _colors.ToArray
            End Get
        End Property

        Public Overrides Function Clone(deep As Boolean) As TFXBase
            Dim c As TFXColorGardient = CType(MyBase.Clone(deep), TFXColorGardient)
            c._positions = New List(Of Single)(_positions)
            c._colors = New List(Of Color)(_colors)
            Return c
        End Function
    End Class

    ''' <summary>The effect that does nothing.</summary>
    Partial Public Class TFXNothing
        Public Sub New()
            Name = "Nothing"
        End Sub

        Public Sub New(guid As Guid)
            Me.New()
            Me.GUID = guid
        End Sub
    End Class

    ''' <summary>A wave given by key points; the run-time curve is the key points, smoothed when IsSpline.</summary>
    Partial Public Class TFXWave
        Private _keys As New List(Of TKeyPoint)
        Private _runTime As New List(Of PointF)

        Public Sub New()
            Name = "Wave"
        End Sub

        Public Property IsSpline As Boolean

        Public Property KeyPointList As List(Of TKeyPoint)
            Get
                Return _keys
            End Get
            Set(value As List(Of TKeyPoint))
                _keys = If(value, New List(Of TKeyPoint))
            End Set
        End Property

        Public ReadOnly Property RunTimePointList As List(Of PointF)
            Get
                Return _runTime
            End Get
        End Property

        ''' <summary>A sine.</summary>
        Public Overrides Sub InitDefault()
            _keys = CreateSinus()._keys
            IsSpline = True
        End Sub

        ''' <summary>Recomputes the run-time curve: 100 samples of the key point curve.</summary>
        Public Overrides Sub UpdateEffect()
            _runTime = New List(Of PointF)
            If _keys.Count = 0 Then Return
            Dim keys As List(Of TKeyPoint) = _keys.OrderBy(Function(k) k.x).ToList
            For n As Integer = 0 To 100
                Dim t As Single = n / 100.0F
                _runTime.Add(New PointF(t, ValueAt(keys, t)))
            Next
        End Sub

        Private Function ValueAt(keys As List(Of TKeyPoint), t As Single) As Single
            If t <= keys(0).x Then Return keys(0).y
            For i As Integer = 1 To keys.Count - 1
                If t <= keys(i).x Then
                    Dim a As TKeyPoint = keys(i - 1), b As TKeyPoint = keys(i)
                    If b.x = a.x Then Return b.y
                    Dim f As Single = (t - a.x) / (b.x - a.x)
                    If IsSpline Then f = f * f * (3 - 2 * f)
                    Return a.y + f * (b.y - a.y)
                End If
            Next
            Return keys(keys.Count - 1).y
        End Function

        ''' <summary>The run-time curve mapped into the rectangle between min and max (0..1), shifted by offset.</summary>
        Public Function ComputePointsForEditorViews(bounds As Rectangle, min As Single, max As Single, offset As Single) As List(Of Point)
            If _runTime.Count = 0 Then UpdateEffect()
            Dim res As New List(Of Point)
            Dim keys As List(Of TKeyPoint) = _keys.OrderBy(Function(k) k.x).ToList
            If keys.Count = 0 Then Return res
            For n As Integer = 0 To 100
                Dim t As Single = n / 100.0F
                Dim src As Single = t + offset
                src -= CSng(Math.Floor(src))
                Dim v As Single = min + ValueAt(keys, src) * (max - min)
                res.Add(New Point(bounds.Left + CInt(t * bounds.Width), bounds.Bottom - CInt(v * bounds.Height)))
            Next
            Return res
        End Function

        Public Sub InvertHorizontal()
            For Each k As TKeyPoint In _keys
                k.x = 1 - k.x
            Next
            _keys.Reverse()
            UpdateEffect()
        End Sub

        Public Sub InvertVertical()
            For Each k As TKeyPoint In _keys
                k.y = 1 - k.y
            Next
            UpdateEffect()
        End Sub

        Public Overrides Function Clone(deep As Boolean) As TFXBase
            Dim c As TFXWave = CType(MyBase.Clone(deep), TFXWave)
            c._keys = _keys.Select(Function(k) New TKeyPoint(k.x, k.y)).ToList
            c._runTime = New List(Of PointF)(_runTime)
            Return c
        End Function

        Private Shared Function FromPoints(spline As Boolean, ParamArray xy() As Single) As TFXWave
            Dim w As New TFXWave With {.IsSpline = spline}
            For i As Integer = 0 To xy.Length - 2 Step 2
                w._keys.Add(New TKeyPoint(xy(i), xy(i + 1)))
            Next
            w.UpdateEffect()
            Return w
        End Function

        Public Shared Function CreateSinus() As TFXWave
            Return FromPoints(True, 0, 0.5F, 0.25F, 1, 0.75F, 0, 1, 0.5F)
        End Function

        Public Shared Function CreateCosin() As TFXWave
            Return FromPoints(True, 0, 1, 0.5F, 0, 1, 1)
        End Function

        Public Shared Function CreateRect() As TFXWave
            Return FromPoints(False, 0, 1, 0.5F, 1, 0.5F, 0, 1, 0)
        End Function

        Public Shared Function CreateSaw() As TFXWave
            Return FromPoints(False, 0, 0, 0.5F, 1, 1, 0)
        End Function

        Public Shared Function CreateSawUp() As TFXWave
            Return FromPoints(False, 0, 0, 1, 1)
        End Function

        Public Shared Function CreateSawDown() As TFXWave
            Return FromPoints(False, 0, 1, 1, 0)
        End Function
    End Class

    ''' <summary>A movement path in the XY plane given by key points; the run-time path joins them.</summary>
    Partial Public Class TFXPathXY
        Private _keys As New List(Of TKeyPoint)
        Private _runTime As New List(Of PointF)

        Public ReadOnly Property KeyPointList As List(Of TKeyPoint)
            Get
                Return _keys
            End Get
        End Property

        Public ReadOnly Property RunTimePointList As List(Of PointF)
            Get
                Return _runTime
            End Get
        End Property

        ''' <summary>Recomputes the run-time path: 10 steps between each pair of key points, closed.</summary>
        Public Overrides Sub UpdateEffect()
            _runTime = New List(Of PointF)
            If _keys.Count = 0 Then Return
            For i As Integer = 0 To _keys.Count - 1
                Dim a As TKeyPoint = _keys(i), b As TKeyPoint = _keys((i + 1) Mod _keys.Count)
                For n As Integer = 0 To 9
                    Dim f As Single = n / 10.0F
                    _runTime.Add(New PointF(a.x + f * (b.x - a.x), a.y + f * (b.y - a.y)))
                Next
            Next
        End Sub
    End Class

End Namespace

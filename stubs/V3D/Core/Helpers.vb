' Plain stand-in for the engine's small helpers (V3D.Helper, G3D, TDebug, THashing, TEditor,
' Command, TMeshTools, V3D.EngineCore). The value maths is real; BassAudio plays nothing; the
' command interpreter only logs what it is given.
Imports System.Security.Cryptography

Namespace V3D.Helper
    Partial Public Class MyHelper
        Private Sub New()
        End Sub

        Public Enum TViewAxis
            X
            Y
            Z
        End Enum

        ''' <summary>value limited to [min, max].</summary>
        Public Shared Function Clamp(ByVal min As Single, ByVal max As Single, ByVal value As Single) As Single
            If value < min Then Return min
            If value > max Then Return max
            Return value
        End Function

        Public Shared Function DegToRad(ByVal degree As Single) As Single
            Return CSng(degree * Math.PI / 180.0)
        End Function

        ''' <summary>Moves value towards target by speed/framesPerSecond (one frame); an angle goes the
        ''' short way round. The value lands exactly on the target at the last step.</summary>
        Public Shared Sub FadeValue(ByRef value As Single, ByVal target As Single, ByVal speed As Single, ByVal framesPerSecond As Integer, ByVal isAngle As Boolean)
            Dim diff As Single = target - value
            If isAngle Then
                diff = CSng(diff - 360.0 * Math.Round(diff / 360.0))
            End If
            Dim stepSize As Single = Math.Abs(speed) / Math.Max(1, framesPerSecond)
            If Math.Abs(diff) <= stepSize Then
                value = target
            Else
                value += Math.Sign(diff) * stepSize
            End If
        End Sub

        ''' <summary>Signed angle in degrees from a to b, seen along the given axis.</summary>
        Public Shared Function GetAngleBetweenVectors(ByVal a As Global.SlimDX.Vector3, ByVal b As Global.SlimDX.Vector3, ByVal axis As TViewAxis) As Double
            Dim a1, a2, b1, b2 As Double
            Select Case axis
                Case TViewAxis.X : a1 = a.Y : a2 = a.Z : b1 = b.Y : b2 = b.Z
                Case TViewAxis.Y : a1 = a.Z : a2 = a.X : b1 = b.Z : b2 = b.X
                Case Else : a1 = a.X : a2 = a.Y : b1 = b.X : b2 = b.Y
            End Select
            Return (Math.Atan2(b2, b1) - Math.Atan2(a2, a1)) * 180.0 / Math.PI
        End Function

        Public Shared Function VectorIsNAN(ByVal v As Global.SlimDX.Vector3) As Boolean
            Return Single.IsNaN(v.X) OrElse Single.IsNaN(v.Y) OrElse Single.IsNaN(v.Z)
        End Function

        ''' <summary>Component-wise product.</summary>
        Public Shared Function VectorMultiply(ByVal a As Global.SlimDX.Vector3, ByVal b As Global.SlimDX.Vector3) As Global.SlimDX.Vector3
            Return New Global.SlimDX.Vector3(a.X * b.X, a.Y * b.Y, a.Z * b.Z)
        End Function
    End Class

    Partial Public Class BassAudio
        Private Sub New()
        End Sub

        ''' <summary>No audio device is opened: the stand-in plays nothing.</summary>
        Public Shared Sub Initialize(ByVal windowHandle As IntPtr)
        End Sub

        Public Shared Sub Dispose()
        End Sub
    End Class
End Namespace

Namespace V3D
    Partial Public Class G3D
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Keyboard As KeyboardState = New KeyboardState()

        ''' <summary>The modifier keys as they are now.</summary>
        Public Class KeyboardState
            Public ReadOnly Property CtrlKeyDown As Boolean
                Get
                    Return (Control.ModifierKeys And Keys.Control) = Keys.Control
                End Get
            End Property

            Public ReadOnly Property ShiftKeyDown As Boolean
                Get
                    Return (Control.ModifierKeys And Keys.Shift) = Keys.Shift
                End Get
            End Property
        End Class
    End Class

    Partial Public Class TDebug
        Private Sub New()
        End Sub

        Public Shared Sub WriteInfoLine(ByVal text As String)
            Debug.WriteLine(text)
        End Sub
    End Class

    ''' <summary>The engine's command interpreter. There is no script engine here: each non-empty
    ''' line is written to the log (as a cmd line) and nothing runs.</summary>
    Public Class Command
        Private Sub New()
        End Sub

        Public Shared Sub Execute(ByVal Text As String)
            If Text Is Nothing Then Return
            For Each line In Text.Split({vbCrLf, vbLf, vbCr}, StringSplitOptions.None)
                If line.Trim() <> "" Then Global.Rentelin.Shared.TCommand.Do(Global.Rentelin.Shared.TCommand.TCommandTypes.cmd, line)
            Next
        End Sub
    End Class

    ''' <summary>Mesh tools. The stand-in's meshes hold only their size, no vertices or normals.</summary>
    Public Class TMeshTools
        Private Sub New()
        End Sub

        ''' <summary>Would compute the models' surface normals; there are none to compute here.</summary>
        Public Shared Sub CalculateNormals(ByVal models As List(Of Global.V3D.Objects.T3DModel))
        End Sub
    End Class

    Partial Public Class THashing
        Private Sub New()
        End Sub

        ''' <summary>Hex MD5 of the UTF-8 text.</summary>
        Public Shared Function GetMD5OfString(ByVal text As String) As String
            Using md5 As MD5 = MD5.Create()
                Dim hash = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(If(text, "")))
                Return BitConverter.ToString(hash).Replace("-", "").ToLowerInvariant()
            End Using
        End Function
    End Class

    Partial Public Class TEditor
        Private Sub New()
        End Sub

        ''' <summary>Centre of the current project's selection.</summary>
        Public Shared ReadOnly Property SelectionCenter As Global.SlimDX.Vector3
            Get
                Dim engine = TV3DEngine.Current
                If engine Is Nothing OrElse engine.MyProject Is Nothing Then Return New Global.SlimDX.Vector3()
                Return engine.MyProject.SelectionCenter
            End Get
        End Property
    End Class
End Namespace

Namespace V3D.EngineCore
    Public Module EngineCoreModule
        ''' <summary>The program's main form.</summary>
        Public Property MainForm As Form
    End Module

    Partial Public Class Engine
        Private Sub New()
        End Sub

        ''' <summary>Frees the engine that was created last.</summary>
        Public Shared Sub Dispose()
            If TV3DEngine.Current IsNot Nothing Then TV3DEngine.Current.Dispose()
        End Sub
    End Class
End Namespace

' Plain stand-in for the engine's licence layer (Globals.D2Dng). It always refuses: no module is
' licensed, there is no serial number, and no security code passes CheckSecure.

Namespace Globals

    Partial Public Class D2Dng

        ' The dongle layer; there is none.
        Public Class TLinet
            Public Sub Init()
            End Sub
        End Class

        ' The program's own cursors; the system cursors are used.
        Public Class TCursors
            Public Sub Load()
            End Sub
        End Class

        Public Shared ReadOnly Property Linet As New TLinet
        Public Shared ReadOnly Property MyCursors As New TCursors
        Public Shared ReadOnly Property HighPerformanceTimer As New Stopwatch

        Public Shared Sub Init()
        End Sub

        ' No module is licensed.
        Public Shared ReadOnly Property Modules As Modules
            Get
                Return 0
            End Get
        End Property

        ' No serial number.
        Public Shared ReadOnly Property SN As String
            Get
                Return ""
            End Get
        End Property

        Public Shared ReadOnly Property CNum As Integer
            Get
                Return 0
            End Get
        End Property

        Public Shared ReadOnly Property NFR As Boolean
            Get
                Return False
            End Get
        End Property

        ' No security code to stamp into a project.
        Public Shared ReadOnly Property GetSecure As String
            Get
                Return ""
            End Get
        End Property

        ' No code passes.
        Public Shared Function CheckSecure(code As Object) As Boolean
            Return False
        End Function

        ' The version of the running program.
        Public Shared ReadOnly Property GetAppVersion As FileVersionInfo
            Get
                Return FileVersionInfo.GetVersionInfo(If(Reflection.Assembly.GetEntryAssembly, Reflection.Assembly.GetExecutingAssembly).Location)
            End Get
        End Property

    End Class

End Namespace

' Stands in for DControls' FourFramingShutters, the value that the framing shutter editor hands
' back. Plain stand-in.
Namespace DControls

    ''' <summary>The A and B values of four framing shutters, index 0 to 3.</summary>
    Public Class FourFramingShutters
        Public A(3) As Single
        Public B(3) As Single
    End Class


End Namespace

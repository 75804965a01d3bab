' Stands in for the remaining members the gap list places in DControls (FourFramingShutters and two
' unqualified members of unknown owner). Plain stand-ins.
Namespace DControls

    ''' <summary>The A and B values of four framing shutters, index 0 to 3.</summary>
    Public Class FourFramingShutters
        Public A(3) As Single
        Public B(3) As Single
    End Class

    Public Module DControlsTexts
        ''' <summary>Text of the menu entries that close the program.</summary>
        Public ReadOnly Property CloseApplicationText As String
            Get
                Return "Exit"
            End Get
        End Property

        ''' <summary>Plain stand-in: there is no build version to set.</summary>
        Public Sub SetBuildningVersion()
        End Sub
    End Module

End Namespace

' Flags that record a mouse release on the fader or checkbox and stay True until other code resets
' them.
Imports System.Windows.Forms

Public Class ctFadeDelayPathItem
    Public FaderChanged As Boolean = False
    Public CheckedChanged As Boolean = False

    ''' <summary>
    ''' Set on MouseUp rather than on a value change.
    ''' </summary>
    Private Sub vFader_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles vFader.MouseUp
        FaderChanged = True
    End Sub

    Private Sub CheckBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBox1.MouseUp
        CheckedChanged = True
    End Sub
End Class

''' <summary>
''' Keeps a single value, nominally 0 to 1, shown both on VerticalFader1 and as a percentage on
''' InputLabel1. Edits in the label are divided by 100 and clamped. Fader changes are copied as they
''' are. Both user paths raise UserChangeValue. Setting nValue from code updates both controls
''' without raising it.
''' </summary>
Public Class ctrBoardFader

    Public Event UserChangeValue(ByVal sender As Object, ByVal nValue As Single)

    Private sngVal As Single
    Public Property Maximum_TextValue As Single = 100

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
    End Sub

    Public Property nValue As Single
        Get
            Return sngVal
        End Get
        Set(ByVal value As Single)
            ' This updates the fader and the label but raises no event.
            If sngVal <> value Then
                sngVal = value
                VerticalFader1.Value = sngVal
                SetInputLabel()
            End If
        End Set
    End Property

    Private Sub InputLabel1_AfterChangeValue(ByVal sender As Object) Handles InputLabel1.AfterChangeValue
        ' A typed percentage is scaled and clamped. For example, 42 gives 0.42, 150 gives 1 and
        ' -20 gives 0.
        Dim sngTmpVal As Single = CSng(0.01F * InputLabel1.Value)

        If sngTmpVal < 0 Then sngTmpVal = 0
        If sngTmpVal > 1 Then sngTmpVal = 1
        sngVal = sngTmpVal
        VerticalFader1.Value = sngVal
        RaiseUserChangeValue()
    End Sub

    Private Sub VerticalFader1_MouseUp(sender As Object, e As MouseEventArgs) Handles VerticalFader1.MouseUp
        ' The fader's mouse-up is forwarded with its own event arguments, so the coordinates are
        ' the ones the fader reported.
        Me.OnMouseUp(e)
    End Sub

    Private Sub VerticalFader1_OnChangeValue(sender As Object, ByVal nValue As Single) Handles VerticalFader1.OnChangeValue
        sngVal = nValue
        SetInputLabel()
        RaiseUserChangeValue()
    End Sub

    Private Sub SetInputLabel()
        ' For example, 0.42 is shown as 42.
        InputLabel1.Value = sngVal * 100
    End Sub

    Private Sub RaiseUserChangeValue()
        RaiseEvent UserChangeValue(Me, sngVal)
    End Sub
End Class

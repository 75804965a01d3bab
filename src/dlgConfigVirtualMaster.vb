''' <summary>
''' A modal dialog that edits a V3D.TVirtualMaster in place. ShowDialog stores the object and
''' RefreshViaVirtualMaster copies its static value and master type into the controls. Each radio
''' button's CheckedChanged handler then writes the chosen type straight back to the object, so
''' edits take effect as they are made, not when the dialog closes.
''' </summary>
Public Class dlgConfigVirtualMaster

    Private VirtualMaster As V3D.TVirtualMaster

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Translate
        V3D.Translator.TranslateForm(Me)
    End Sub

    Public Overloads Function ShowDialog(owner As Form, VMaster As V3D.TVirtualMaster) As DialogResult
        VirtualMaster = VMaster
        ' Loads before the form is shown; checking a radio button here raises its handler, which
        ' writes the same type back to the object.
        RefreshViaVirtualMaster()
        Return MyBase.ShowDialog(owner)
    End Function

    Private Sub RefreshViaVirtualMaster()
        If VirtualMaster Is Nothing Then
            PanelbaseSettings.Enabled = False
            Exit Sub
        Else
            PanelbaseSettings.Enabled = True

            ' Stays disabled unless rbStaticValue_CheckedChanged runs with the static-value option
            ' checked.
            NumericUpDown1.Enabled = False

            ' StaticValue is held on a 0 to 1 scale and shown on a 0 to 255 scale, so 0.5 appears
            ' as 127.5. It is set before the radio buttons so that the static-value handler reads
            ' the loaded value when it writes it back.
            NumericUpDown1.Value = Val(VirtualMaster.StaticValue * 255)

            Select Case VirtualMaster.MasterType
                Case V3D.TVirtualMaster.VIRTUALMASTERTYPES.PROPORTIONAL
                    rbProportional.Checked = True
                Case V3D.TVirtualMaster.VIRTUALMASTERTYPES.MAXIMIZER
                    rbMaximizer.Checked = True
                Case V3D.TVirtualMaster.VIRTUALMASTERTYPES.MINIMIZER
                    rbMinimizer.Checked = True
                Case V3D.TVirtualMaster.VIRTUALMASTERTYPES.STATIC_VALUE
                    rbStaticValue.Checked = True
            End Select

        End If
    End Sub

    Private Sub rbProportional_CheckedChanged(sender As Object, e As EventArgs) Handles rbProportional.CheckedChanged
        If VirtualMaster Is Nothing Then
            Exit Sub
        Else
            If sender.checked Then
                VirtualMaster.MasterType = V3D.TVirtualMaster.VIRTUALMASTERTYPES.PROPORTIONAL
            End If

        End If ' Virtual Master ist Nothing
    End Sub

    Private Sub rbMaximizer_CheckedChanged(sender As Object, e As EventArgs) Handles rbMaximizer.CheckedChanged
        If VirtualMaster Is Nothing Then
            Exit Sub
        Else
            If sender.checked Then
                VirtualMaster.MasterType = V3D.TVirtualMaster.VIRTUALMASTERTYPES.MAXIMIZER
            End If
        End If ' Virtual Master ist Nothing
    End Sub

    Private Sub rbMinimizer_CheckedChanged(sender As Object, e As EventArgs) Handles rbMinimizer.CheckedChanged
        If VirtualMaster Is Nothing Then
            Exit Sub
        Else
            If sender.checked Then
                VirtualMaster.MasterType = V3D.TVirtualMaster.VIRTUALMASTERTYPES.MINIMIZER
            End If
        End If ' Virtual Master ist Nothing
    End Sub

    Private Sub rbStaticValue_CheckedChanged(sender As Object, e As EventArgs) Handles rbStaticValue.CheckedChanged
        ' Runs before the Nothing check, so the label and number box follow the option even
        ' without an object.
        Label2.Enabled = sender.checked
        NumericUpDown1.Enabled = sender.checked
        If VirtualMaster Is Nothing Then
            Exit Sub
        Else
            If sender.checked Then
                VirtualMaster.MasterType = V3D.TVirtualMaster.VIRTUALMASTERTYPES.STATIC_VALUE
                ' Converts back to the 0 to 1 scale, so 255 becomes 1.0.
                VirtualMaster.StaticValue = CSng(NumericUpDown1.Value) / 255
            End If
        End If ' Virtual Master ist Nothing
    End Sub

End Class

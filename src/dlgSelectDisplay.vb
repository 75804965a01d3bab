' Lets the user pick one of the given DXGI outputs, marking the current choice with a borderless,
' 20%-opaque highlight form stretched over that output's desktop bounds. Use the ShowDialog
' overload: it builds the overlay and stores the outputs before selecting the first entry, which
' fires the selection handler. Each button, and a user close, disposes the overlay before setting
' the dialog result.
Imports System.Windows.Forms
Imports SlimDX
Imports SlimDX.DXGI

Public Class dlgSelectDisplay
    Inherits Form

    Dim MyForm As Form
    Dim outputs As DXGI.Output()

    Public Sub New()
        InitializeComponent()

        V3D.Translator.TranslateForm(Me)
    End Sub

    Public Overloads Function ShowDialog(owner As Form, _outputs As DXGI.Output()) As DialogResult
        MyForm = New Form()

        With MyForm
            .BackColor = SystemColors.Highlight
            .Opacity = 0.2
            .FormBorderStyle = Windows.Forms.FormBorderStyle.None
            .AllowTransparency = True
        End With

        outputs = _outputs

        For i As Integer = 0 To outputs.Count - 1 Step 1
            cbDisplay.Items.Add(outputs(i).Description.Name)
        Next

        ' Assigning index 0 raises SelectedIndexChanged, so MyForm and outputs must already be
        ' set; an empty outputs array leaves no item 0 to select.
        cbDisplay.SelectedIndex = 0

        cbResolution.SelectedIndex = 0

        Return ShowDialog(owner)
    End Function

    Private Sub cbDisplay_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDisplay.SelectedIndexChanged
        Dim bounds As Rectangle = outputs(cbDisplay.SelectedIndex).Description.DesktopBounds

        MyForm.SetDesktopBounds(bounds.X, bounds.Y, bounds.Width, bounds.Height)

        MyForm.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MyForm.Dispose()
        MyForm = Nothing

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        MyForm.Dispose()
        MyForm = Nothing

        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

    Private Sub dlgSelectDisplay_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' After a button click MyForm is already Nothing, so this branch is skipped and that
        ' button's result stays.
        If e.CloseReason = CloseReason.UserClosing AndAlso MyForm IsNot Nothing Then
            MyForm.Dispose()
            MyForm = Nothing

            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End If
    End Sub
End Class

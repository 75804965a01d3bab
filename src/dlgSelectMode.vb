' Modal prompt that lists the given mode names in a combo box with the first one preselected;
' after ShowDialog returns OK or Cancel from its two buttons, the caller reads SelectedModeIndex,
' the chosen position in that list.
Partial Public Class dlgSelectMode
    Inherits Form

    Public Sub New()
        InitializeComponent()

        V3D.Translator.TranslateForm(Me)
    End Sub

    Public ReadOnly Property SelectedModeIndex As Integer
        Get
            Return ComboBox1.SelectedIndex
        End Get
    End Property

    Public Overloads Function ShowDialog(Owner As Form, Modes As List(Of String)) As DialogResult
        ComboBox1.Items.AddRange(Modes.ToArray)

        ComboBox1.SelectedIndex = 0

        Return ShowDialog(Owner)
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class

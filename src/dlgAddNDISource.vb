''' <summary>
''' Lists the NDI sources the engine's NDI receiver finds and hands back the name the user picks
''' (or types) as SelectedSource; the caller connects its NDI video source to it.
''' </summary>
Public Class dlgAddNDISource

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Public ReadOnly Property SelectedSource As String
        Get
            Return cbSources.Text.Trim
        End Get
    End Property

    ''' <summary>
    ''' NDIVideo is the engine's NDI receiver; without one (Nothing) the list stays empty and a name
    ''' can still be typed.
    ''' </summary>
    Public Overloads Function ShowDialog(Owner As IWin32Window, NDIVideo As Object) As DialogResult
        If NDIVideo IsNot Nothing Then
            For Each sourceName As String In NDIVideo.SourceNames
                cbSources.Items.Add(sourceName)
            Next
        End If
        If cbSources.Items.Count > 0 Then cbSources.SelectedIndex = 0
        Return ShowDialog(Owner)
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Without a source name the dialog stays open.
        If SelectedSource <> "" Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class

''' <summary>
''' Asks for the SPNet or PSN object trackers to add: a name, the first tracker ID, how many and
''' whether they send (output). The caller builds the trackers; with a count above 1 it numbers the
''' names and counts the IDs up from trackerID.
''' </summary>
Public Class dlgAddSPNetTracker

    ''' <summary>
    ''' The suggested name is NamePrefix, with Number appended when it is above 0 ("PSN Net Tracker "
    ''' and 5 give "PSN Net Tracker 5"). Protocol ("SPNet", "PSN") is shown in the title.
    ''' </summary>
    Public Sub New(NamePrefix As String, Number As Integer, Protocol As String)
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        txtName.Text = If(Number > 0, NamePrefix & CStr(Number), NamePrefix).Trim
        Me.Text &= " (" & Protocol & ")"
    End Sub

    Public ReadOnly Property trackerName As String
        Get
            Return txtName.Text.Trim
        End Get
    End Property

    Public ReadOnly Property trackerID As Integer
        Get
            Return CInt(nudID.Value)
        End Get
    End Property

    Public ReadOnly Property count As Integer
        Get
            Return CInt(nudCount.Value)
        End Get
    End Property

    Public ReadOnly Property isOutput As Boolean
        Get
            Return cbOutput.Checked
        End Get
    End Property

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' A tracker needs a name; without one the dialog stays open.
        If trackerName <> "" Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class

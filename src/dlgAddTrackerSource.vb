Imports V3D

''' <summary>
''' Lists the trackers (or cameras) a position protocol (PSN, SPNet) receives, by tracker ID, and
''' hands back the one the user picks as SelectedSource: a *PositionInfo for object trackers, a
''' *CameraInfo for cameras.
''' </summary>
Public Class dlgAddTrackerSource

    ''' <summary>
    ''' The listed sources, at the same index as their rows in lbSources.
    ''' </summary>
    Private Sources As New List(Of Object)

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    ''' <summary>
    ''' The picked source, or Nothing when none is selected.
    ''' </summary>
    Public ReadOnly Property SelectedSource As Object
        Get
            If lbSources.SelectedIndex < 0 Then Return Nothing
            Return Sources(lbSources.SelectedIndex)
        End Get
    End Property

    ''' <summary>
    ''' Cameras True lists the protocol's cameras, False its object trackers.
    ''' </summary>
    Public Overloads Function ShowDialog(Owner As IWin32Window, Protocol As TPositionProtocol, Cameras As Boolean) As DialogResult
        Dim found As System.Collections.IEnumerable
        If Cameras Then
            found = Protocol.CameraInfos
        Else
            found = Protocol.TrackerInfos
        End If
        For Each info As Object In found
            Sources.Add(info)
            lbSources.Items.Add("Tracker ID " & CStr(info.TrackerID))
        Next
        Return ShowDialog(Owner)
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' With nothing selected OK does nothing, so the dialog stays open.
        If lbSources.SelectedIndex >= 0 Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub lbSources_DoubleClick(sender As Object, e As EventArgs) Handles lbSources.DoubleClick
        btnOK_Click(sender, e)
    End Sub
End Class

''' <summary>
''' Asks what was changed before an edited asset is uploaded. OK writes the text into the history
''' event's Description, which the caller then stores in the asset's history; without a text OK does
''' nothing.
''' </summary>
Public Class dlgAddAssetHistory

    Private HistoryEvent As THistoryEvent

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Public Overloads Function ShowDialog(Owner As IWin32Window, HistoryEvent As THistoryEvent) As DialogResult
        Me.HistoryEvent = HistoryEvent
        txtDescription.Text = If(HistoryEvent.Description, "")
        Return ShowDialog(Owner)
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If txtDescription.Text.Trim = "" Then Exit Sub
        HistoryEvent.Description = txtDescription.Text.Trim
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class

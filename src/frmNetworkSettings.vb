' Lets the user assign a network adapter to each protocol in the global network settings through a
' grid. On load it lists the available interfaces as text built from description and IP, maps that
' text back to interfaces, and fills one row per protocol. Edits write straight into
' GlobalSettings.setting_Network.Protocols while recording each protocol's first prior value.
' Button1 saves the settings, and Button2 writes the recorded values back.
Imports System.Net.NetworkInformation
Imports Globals
Imports Rentelin.Shared

Public Class frmNetworkSettings

    Private networkInterfaces As List(Of NetworkInterface)
    ''' <summary>
    ''' Keyed by the display text, so two adapters producing the same text would make Add throw
    ''' during load.
    ''' </summary>
    Private adapterLookup As New Dictionary(Of String, NetworkInterface)
    ''' <summary>
    ''' Holds each edited protocol's adapter from before its first change in this dialog.
    ''' </summary>
    Private originalAdapters As New Dictionary(Of String, NetworkInterface)

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Private Function GetAdapterText(adapter As NetworkInterface) As String
        Return adapter.Description + "(" + TNetworkTools.GetIPFromAdapter(adapter).ToString() + ")"
    End Function

    Private Sub frmNetworkSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        networkInterfaces = TNetworkTools.GetNetworkInterfaces(True)

        For Each item In networkInterfaces
            Dim text = GetAdapterText(item)
            adapterLookup.Add(text, item)
            colAdapter.Items.Add(text)
        Next
        ' This entry stands for an adapter with no match among the listed interfaces.
        colAdapter.Items.Add("Undefined")
        colAdapter.FlatStyle = FlatStyle.Flat

        FillGrid()
    End Sub
    ''' <summary>
    ''' Set while FillGrid writes cells, so CellValueChanged ignores those programmatic writes.
    ''' </summary>
    Private isFilling As Boolean = False
    Private Sub FillGrid()

        isFilling = True

        For Each item In GlobalSettings.setting_Network.Protocols
            Dim index As Integer = DGV.Rows.Add()
            Dim currentRow As DataGridViewRow = DGV.Rows(index)
            currentRow.Tag = item.Key
            currentRow.Cells(0).Value = item.Key
            Dim text As String = GetAdapterText(item.Value)
            ' A saved adapter whose current text (including its IP) matches no listed adapter is
            ' shown as Undefined.
            If adapterLookup.ContainsKey(text) Then
                currentRow.Cells(1).Value = GetAdapterText(item.Value)
            Else
                currentRow.Cells(1).Value = "Undefined"
            End If
        Next

        isFilling = False
    End Sub

    Private Sub DGV_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellValueChanged
        If isFilling Then Return
        If e.ColumnIndex = 1 And e.RowIndex >= 0 Then
            Dim str As String = CStr(DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            ' Picking Undefined leaves the stored adapter unchanged.
            If str <> "Undefined" Then
                Dim value As NetworkInterface = adapterLookup(str)

                Dim key As String = CStr(DGV.Rows(e.RowIndex).Tag)
                ' Only the first change is recorded, so after choosing A then B, cancelling still
                ' restores the initial adapter.
                If Not originalAdapters.ContainsKey(key) Then
                    originalAdapters.Add(key, GlobalSettings.setting_Network.Protocols(key))
                End If
                GlobalSettings.setting_Network.Protocols(key) = value


            End If
        End If
    End Sub

    <V3D.LocalizedField()>
    Private Const RestartMessage As String = "You need to restart the Software to apply the changes"

    <V3D.LocalizedField()>
    Private Const RestartCaption As String = "Restart needed"

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        GlobalSettings.Save()
        SSMsgBox.ShowMsgBox(RestartMessage, RestartCaption, MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The edits already live in the global settings, so cancelling must write the recorded
        ' originals back.
        For Each pair In originalAdapters
            GlobalSettings.setting_Network.Protocols(pair.Key) = pair.Value
        Next
        originalAdapters.Clear()
        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
    End Sub
End Class

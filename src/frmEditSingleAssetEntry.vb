Imports Rentelin.Shared

''' <summary>
''' Edits one asset's entry in the asset library: name, type, edit state, Carallon ID, tags,
''' priority, the two quality marks and the internal information. OK saves the entry to the
''' database and returns OK only when the save worked; the caller then refreshes its list (or, for a
''' new or cloned entry, deletes it again on anything but OK).
''' </summary>
Public Class frmEditSingleAssetEntry

    Private Database As DBEngine
    Private Asset As TDatabaseAsset
    ''' <summary>
    ''' The GUIDs of the asset types and edit states, at the same index as their rows in cbType and
    ''' cbState.
    ''' </summary>
    Private TypeGUIDs As New List(Of String)
    Private StateGUIDs As New List(Of String)

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    ''' <summary>
    ''' The entry is loaded by LibraryGUID; an unknown GUID returns Cancel without showing the form.
    ''' </summary>
    Public Overloads Function ShowDialog(Owner As IWin32Window, Database As DBEngine, LibraryGUID As String) As DialogResult
        Me.Database = Database
        Asset = DataBaseAction.LoadAsset(Database, LibraryGUID)
        If Asset Is Nothing Then Return Windows.Forms.DialogResult.Cancel

        FillCombo(cbType, TypeGUIDs, Database.ReadTable("SELECT GUID, TypeName FROM tblAssetTypes"), "TypeName", Asset.AssetTypeGUID)
        FillCombo(cbState, StateGUIDs, DataBaseAction.ReadEditStatusTable(Database), "EditStateName", Asset.EditStateGUID)
        txtName.Text = Asset.AssetName
        txtCarallon.Text = Asset.CarallonIdent
        txtTags.Text = Asset.TAGS
        txtInfo.Text = Asset.Informations
        nudPriority.Value = Math.Max(nudPriority.Minimum, Math.Min(nudPriority.Maximum, Asset.PriorityLevel))
        cbDetailed3DModel.Checked = Asset.Detailed3DModel <> 0
        cbCorrectPhotometrics.Checked = Asset.CorrectPhotometrics <> 0

        Return ShowDialog(Owner)
    End Function

    Private Shared Sub FillCombo(Combo As ComboBox, GUIDs As List(Of String), Table As DataTable, TextColumn As String, CurrentGUID As String)
        If Table Is Nothing Then Exit Sub
        For Each row As DataRow In Table.Rows
            GUIDs.Add(row("GUID").ToString)
            Combo.Items.Add(row(TextColumn).ToString)
        Next
        Combo.SelectedIndex = GUIDs.IndexOf(CurrentGUID)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' An asset needs a name; without one the form stays open.
        If txtName.Text.Trim = "" Then Exit Sub

        Asset.AssetName = txtName.Text.Trim
        If cbType.SelectedIndex >= 0 Then Asset.AssetTypeGUID = TypeGUIDs(cbType.SelectedIndex)
        If cbState.SelectedIndex >= 0 Then Asset.EditStateGUID = StateGUIDs(cbState.SelectedIndex)
        Asset.CarallonIdent = txtCarallon.Text.Trim
        Asset.TAGS = txtTags.Text.Trim
        Asset.Informations = txtInfo.Text
        Asset.PriorityLevel = CInt(nudPriority.Value)
        Asset.Detailed3DModel = If(cbDetailed3DModel.Checked, 1, 0)
        Asset.CorrectPhotometrics = If(cbCorrectPhotometrics.Checked, 1, 0)

        If DataBaseAction.SaveAsset(Database, Asset) Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class

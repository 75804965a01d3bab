' Binds a panel of terrain sculpting controls to the V3D.TTerrainTool given to the constructor. On
' load it fills the mode button group and copies the tool's current mode, size, strength, hardness
' and height limits into the controls. From then on each control's change handler writes its value
' straight back to the tool, so the tool holds the state and the panel only mirrors it. Resetting
' and loading a heightmap both ask for a yes/no confirmation first, and loading also takes a
' height range from a modal import dialog.
Imports V3D
Public Class TerrainSurfaceTool

    Private tterrainTool As V3D.TTerrainTool
    <LocalizedField()> Private Const str_Reset As String = "Are you sure you want to reset the Terrain to zero?"
    <LocalizedField()> Private Const str_caption_reset As String = "Reset to Zero"
    <LocalizedField()> Private Const str_Delete As String = "Are you sure you want to override the current heightfield?"
    <LocalizedField()> Private Const str_Delete_caption As String = "Load Heighfield"

    Sub New(tterrainTool As V3D.TTerrainTool)
        ' This call is required by the designer.
        InitializeComponent()
        Translator.TranslateControl(Me)
        ' tterrainTool is still Nothing here, so if this raises OnChangeSelectedIndex the handler
        ' exits early and the tool's mode is not overwritten.
        btnToolType.SelectedIndex = 0
        Me.tterrainTool = tterrainTool
    End Sub

    Private Sub TerrainSurfaceTool_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnToolType.DrawText = False
        ' The order of these items sets the index for each mode and must match both Select Case
        ' blocks below, for example index 2 is Unevern.
        btnToolType.Items.Add(New DControls.ButtonGroupItem("Lower", My.Resources.Terrain_dec_2))
        btnToolType.Items.Add(New DControls.ButtonGroupItem("Raise", My.Resources.Terrain_inc_2))
        btnToolType.Items.Add(New DControls.ButtonGroupItem("Unevern", My.Resources.Terrain_jitter))
        btnToolType.Items.Add(New DControls.ButtonGroupItem("Smooth", My.Resources.Terrain_smooth))
        btnToolType.Items.Add(New DControls.ButtonGroupItem("Flatten", My.Resources.Terrain_flatten))
        Select Case tterrainTool.Mode
            Case TerrainToolMode.Lower
                btnToolType.SelectedIndex = 0
            Case TerrainToolMode.Raise
                btnToolType.SelectedIndex = 1
            Case TerrainToolMode.Unevern
                btnToolType.SelectedIndex = 2
            Case TerrainToolMode.Smooth
                btnToolType.SelectedIndex = 3
            Case TerrainToolMode.Flatten
                btnToolType.SelectedIndex = 4
            ' For this mode the selection is left as it already stands and nothing is written back
            ' to the tool.
            Case TerrainToolMode.TerrainToolmode_none
                'Nothing
        End Select
        ' edPosX_Line holds ToolSize, InputLabel2 holds Strength and InputLabel1 holds Hardness;
        ' the AfterChangeValue handlers below use the same pairing.
        edPosX_Line.Value = tterrainTool.ToolSize
        InputLabel2.Value = tterrainTool.Strength
        InputLabel1.Value = tterrainTool.Hardness
        edMaxHeight.Value = tterrainTool.MaxHeight
        edMinHeight.Value = tterrainTool.MinHeight
        cbLimits.Checked = tterrainTool.UseLimits
        ' The height fields can be edited only while limits are on, and cbLimits_CheckedChanged
        ' keeps this rule after load.
        edMinHeight.Enabled = cbLimits.Checked
        edMaxHeight.Enabled = cbLimits.Checked

    End Sub


    Private Sub inputLabel1_AfterChangeValue(sender As Object) Handles edPosX_Line.AfterChangeValue
        ' ToolSize takes a Single, so the control value is converted here.
        tterrainTool.ToolSize = CType(edPosX_Line.Value, Single)
    End Sub

    Private Sub InputLabel2_AfterChangeValue(sender As Object) Handles InputLabel2.AfterChangeValue
        tterrainTool.Strength = InputLabel2.Value
    End Sub

    Private Sub InputLabel1_AfterChangeValue_1(sender As Object) Handles InputLabel1.AfterChangeValue
        tterrainTool.Hardness = InputLabel1.Value
    End Sub


    Private Sub btnToolType_OnChangeSelectedIndex(sender As Object, e As EventArgs) Handles btnToolType.OnChangeSelectedIndex
        ' Guards against selection changes raised before the constructor has stored the tool.
        If tterrainTool Is Nothing Then Exit Sub
        ' An index outside 0 to 4 leaves the mode unchanged.
        Select Case btnToolType.SelectedIndex
            Case 0
                tterrainTool.Mode = TerrainToolMode.Lower
            Case 1
                tterrainTool.Mode = TerrainToolMode.Raise
            Case 2
                tterrainTool.Mode = TerrainToolMode.Unevern
            Case 3
                tterrainTool.Mode = TerrainToolMode.Smooth
            Case 4
                tterrainTool.Mode = TerrainToolMode.Flatten
        End Select
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The terrain is reset only when the user explicitly answers Yes.
        If Translator.MessageBox(str_Reset, str_caption_reset, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            tterrainTool.ResetTerrain()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim d As New OpenFileDialog
        d.Filter = Defines.FileSupport.SupportedTextureExt
        d.Title = "Load Heightmap"

        ' Steps run in order: pick a file, confirm the overwrite, then enter a height range;
        ' cancelling at any step leaves the heightfield untouched.
        If d.ShowDialog() = DialogResult.OK Then
            If Translator.MessageBox(str_Delete, str_Delete_caption, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                Dim ddlg As New dlgHeightmapImport
                ' Owning the import dialog by the parent form keeps it above the host window.
                ddlg.Owner = Me.ParentForm
                If ddlg.ShowDialog = DialogResult.OK Then
                    ' The chosen path is passed with the minimum and maximum heights entered in
                    ' the import dialog.
                    tterrainTool.LoadHeightField(d.FileName, ddlg.edMinHeight.Value, ddlg.edMaxHeight.Value)
                End If
                ' The import dialog is disposed whether it was accepted or cancelled.
                ddlg.Dispose()
            End If
        End If
    End Sub

    Private Sub cbLimits_CheckedChanged(sender As Object, e As EventArgs) Handles cbLimits.CheckedChanged
        edMinHeight.Enabled = cbLimits.Checked
        edMaxHeight.Enabled = cbLimits.Checked
        ' Besides toggling the height fields, the flag is written to the tool at once.
        tterrainTool.UseLimits = cbLimits.Checked
    End Sub

    Private Sub edMinHeight_AfterChangeValue(sender As Object) Handles edMinHeight.AfterChangeValue
        tterrainTool.MinHeight = edMinHeight.Value
    End Sub

    Private Sub edMaxHeight_AfterChangeValue(sender As Object) Handles edMaxHeight.AfterChangeValue
        tterrainTool.MaxHeight = edMaxHeight.Value
    End Sub
End Class

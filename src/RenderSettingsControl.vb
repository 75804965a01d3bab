' Lets the user choose, create, copy, rename and delete the project's render-settings sets, and
' edit one category of the chosen set in a property grid. _renderSettings holds the set being
' edited. Handlers that switch to another set also make it the engine's current render settings,
' then call UpdateDropdown to rebuild the set list and UpdateSettings to refresh the grid. The
' button group's selected index decides which of five sub-objects the grid shows. SetObjects must
' run before any menu action, since every handler dereferences _renderSettings.
Imports V3D
Public Class RenderSettingsControl
    Implements ISettingsControl

    ''' <summary>
    ''' The set shown and edited; UpdateDropdown checks the menu entry that is this exact instance.
    ''' </summary>
    Private _renderSettings As TRenderSettings

    <LocalizedField()> Private Const TXT_NAME As String = "Name"
    <LocalizedField()> Private Const TXT_DELETE_QUESTION As String = "Do you want to delete the current Render Settings?"
    <LocalizedField()> Private Const TXT_DELETE_TITLE As String = "Delete Settings"


    Public Sub New()
        InitializeComponent()
        ' The order of these items must match the Select Case indices in UpdateSettings, from 0
        ' for Scene to 4 for Post-FX.
        buttonGroup.Items.Add(New DControls.ButtonGroupItem("Scene"))
        buttonGroup.Items.Add(New DControls.ButtonGroupItem("Lighting"))
        buttonGroup.Items.Add(New DControls.ButtonGroupItem("Laser"))
        buttonGroup.Items.Add(New DControls.ButtonGroupItem("Fountain"))
        buttonGroup.Items.Add(New DControls.ButtonGroupItem("Post-FX"))
    End Sub

    Public Sub SetObjects(ObjList As IEnumerable(Of Object)) Implements ISettingsControl.SetObjects
        ' Only the first object is used; any further objects in the list are ignored.
        _renderSettings = ObjList(0)
        UpdateDropdown()
        UpdateSettings()
    End Sub


    Private Sub Contextmenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The Tag holds the settings object, assigned when UpdateDropdown built this item.
        Dim renderSettings As TRenderSettings = DirectCast(sender, ToolStripMenuItem).Tag
        _renderSettings = renderSettings
        btnList.Text = _renderSettings.ToString
        Core.Session.V3DEngine.CurrentRenderSettings = _renderSettings
        UpdateDropdown()
        UpdateSettings()
    End Sub


    Private Sub UpdateDropdown()
        ' The list is cleared and rebuilt on each call so that added, renamed or removed sets
        ' appear; each new item gets its own Click handler.
        btnList.DropDownItems.Clear()
        For Each rs As TRenderSettings In Core.Session.Project.RenderSettings
            Dim item As New ToolStripMenuItem
            item.Text = rs.ToString
            ' Compared by reference, so a copy with identical values is not checked.
            item.Checked = (_renderSettings Is rs)
            item.Tag = rs
            AddHandler item.Click, AddressOf Contextmenu_Click
            btnList.DropDownItems.Add(item)
        Next
        btnList.Text = _renderSettings.ToString
    End Sub


    Private Sub New_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewRenderSettingsToolStripMenuItem.Click
        Dim name As String = ShowInputBox("Name: ", TXT_NAME, "My Settings", False)
        Dim renderSettings As New TRenderSettings With {.Name = name}
        Core.Session.Project.RenderSettings.Add(renderSettings)
        Core.Session.V3DEngine.CurrentRenderSettings = renderSettings
        _renderSettings = renderSettings
        UpdateDropdown()
        UpdateSettings()
    End Sub


    Private Sub NewAsCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NewAsCopyToolStripMenuItem.Click
        ' The copy keeps the current set's values, and its name is offered as the default in the
        ' input box.
        Dim renderSettings As TRenderSettings = _renderSettings.Clone
        renderSettings.Name = ShowInputBox("Name: ", TXT_NAME, renderSettings.Name, False)
        Core.Session.Project.RenderSettings.Add(renderSettings)
        Core.Session.V3DEngine.CurrentRenderSettings = renderSettings
        _renderSettings = renderSettings
        UpdateDropdown()
        UpdateSettings()
    End Sub


    Private Sub Rename_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RenameToolStripMenuItem.Click
        _renderSettings.Name = ShowInputBox("Name : ", TXT_NAME, _renderSettings.Name, False)
        UpdateDropdown()
    End Sub


    Private Sub Delete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteToolStripMenuItem.Click
        If ShowMessage(TXT_DELETE_QUESTION, TXT_DELETE_TITLE, _
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Core.Session.Project.RenderSettings.Remove(_renderSettings)
            ' After removal the first remaining set becomes current; Delete is enabled only when
            ' more than one set exists, so index 0 is present.
            Core.Session.V3DEngine.CurrentRenderSettings = Core.Session.Project.RenderSettings(0)
            _renderSettings = Core.Session.Project.RenderSettings(0)
            UpdateDropdown()
            UpdateSettings()
        End If
    End Sub


    Private Sub UpdateSettings()
        Dim obj As Object = Nothing
        ' For an index outside 0 to 4, obj stays Nothing and the grid shows nothing.
        Select Case buttonGroup.SelectedIndex
            Case 0
                obj = _renderSettings.Scene
            Case 1
                obj = _renderSettings.Lighting
            Case 2
                obj = _renderSettings.Laser
            Case 3
                obj = _renderSettings.Fountain
            Case 4
                obj = _renderSettings.PostFX
        End Select

        ' Both selections are cleared and the rows refreshed before assigning, so the grid is
        ' reset before the new object is loaded.
        SnPropertyGrid1.Grid.SelectedObjects = Nothing
        SnPropertyGrid1.Grid.SelectedObject = Nothing
        SnPropertyGrid1.Grid.UpdateRows()
        SnPropertyGrid1.Grid.SelectedObject = obj
    End Sub


    Private Sub buttonGroup_OnChangeSelectedIndex(sender As Object, e As EventArgs) Handles buttonGroup.OnChangeSelectedIndex
        UpdateSettings()
    End Sub

    Private Sub ToolStripDropDown_DropDownOpening(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.DropDownOpening
        ' Evaluated each time the menu opens, so the last remaining set can never be deleted.
        DeleteToolStripMenuItem.Enabled = (Core.Session.Project.RenderSettings.Count > 1)

    End Sub


End Class

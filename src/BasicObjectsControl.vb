''' <summary>
''' Shows the current selection in a property grid with a caption and type icon, and exports or
''' imports settings for a single selected object. SetObjects stores the selection in MultiObj,
''' which the export and import handlers later read, so it must run before those menu items are
''' used. Grid edits raise a settings-changed event carrying MemSender.
''' </summary>
Public Class BasicObjectsControl
    Implements ISettingsControl

    Dim MultiObj As IEnumerable(Of Object)
    Public MemSender

    Public Sub New()
        InitializeComponent()
        SnPropertyGrid1.AllowDrop = True
    End Sub

    Public Sub SetObjects(ObjList As IEnumerable(Of Object)) Implements ISettingsControl.SetObjects
        Dim objName As String = ""
        MultiObj = ObjList
        If ObjList.Count = 0 Then
            objName = "Nothing Selected."
        ElseIf ObjList.Count = 1 Then
            ' A single Nothing entry leaves the caption empty.
            If ObjList(0) IsNot Nothing Then objName = ObjList(0).ToString
        Else
            objName = ObjList.Count & " Objects selected"

        End If
        lbObjectType.Text = objName

        ' With an empty selection or a Nothing first entry, the icon is cleared.
        If ObjList.Count > 0 AndAlso ObjList(0) IsNot Nothing Then PictureBox1.BackgroundImage = V3D.Objects.ObjectImages.GetImageForType(ObjList(0).GetType) Else PictureBox1.BackgroundImage = Nothing


        ' Clearing both selection properties and refreshing rows first rebuilds the grid from an
        ' empty state before the new array is assigned.
        SnPropertyGrid1.Grid.SelectedObjects = Nothing
        SnPropertyGrid1.Grid.SelectedObject = Nothing
        SnPropertyGrid1.Grid.UpdateRows()

        SnPropertyGrid1.Grid.SelectedObjects = ObjList.ToArray

        ' Export and import act on the first element only, so they are enabled for exactly one
        ' object; with three selected, both are disabled.
        Me.ExportObjectSettingsToXMLToolStripMenuItem.Enabled = ObjList.Count = 1
        Me.ImportObjectSettingsToolStripMenuItem.Enabled = ObjList.Count = 1

    End Sub
    Private Sub ExportObjectSettingsToXMLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportObjectSettingsToXMLToolStripMenuItem.Click
        ' ElementAtOrDefault(0) yields Nothing on an empty selection instead of throwing.
        Core.GUIAction3D.ExportObjSettingsToFile(CType(MultiObj.ElementAtOrDefault(0), V3D.Objects.TNullObject))
    End Sub

    Private Sub ImportObjectSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportObjectSettingsToolStripMenuItem.Click
        Core.GUIAction3D.ImportObjSettingsFromFile(CType(MultiObj.ElementAtOrDefault(0), V3D.Objects.TNullObject))
    End Sub

    Private Sub SnPropertyGrid1_PropertyWasChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SnPropertyGrid1.PropertyWasChanged
        ' The event carries MemSender, not the grid, as its sender.
        V3D.TEvent.Raise_ObjectSettingsPropertyChanged(MemSender)
    End Sub
End Class

''' <summary>
''' Abstract base for mouse tools that work on one schematic page, which is given at construction.
''' Subclasses implement press, move and release, and set Handled to True when they act.
''' </summary>
Public MustInherit Class TSchematicViewEditorBaseTool
    Protected Friend _CurrentPage As V3D.TSchematic_Page 'Nur dieser Schematic Seite
    Public Handled As Boolean = False

    Public MustOverride Sub MouseDown(sender As Object, e As MouseEventArgs)
    Public MustOverride Sub MouseMove(sender As Object, e As MouseEventArgs)
    Public MustOverride Sub MouseUp(sender As Object, e As MouseEventArgs)

    Public Sub New(ByVal CurPage As V3D.TSchematic_Page)
        _CurrentPage = CurPage
    End Sub

End Class

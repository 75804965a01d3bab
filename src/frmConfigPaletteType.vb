''' <summary>
''' Sets which kind of parameters a palette folder stores (colour, position, ...). OK writes the
''' choice into the folder's AllowStoreParameterType; for anything but a palette folder the form is
''' not shown and Cancel is returned.
''' </summary>
Public Class frmConfigPaletteType

    Private Folder As TPaletteButtonFolder

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        For Each value As Global.Globals.PARAMETER_TYPES In [Enum].GetValues(GetType(Global.Globals.PARAMETER_TYPES))
            cbType.Items.Add(value)
        Next
    End Sub

    Public Overloads Function ShowDialog(Owner As IWin32Window, Item As TBaseRepositoryObject) As DialogResult
        If Not TypeOf Item Is TPaletteButtonFolder Then Return Windows.Forms.DialogResult.Cancel
        Folder = DirectCast(Item, TPaletteButtonFolder)
        Me.Text &= " - " & Folder.Name
        ' A folder without a type yet starts with nothing selected.
        If TypeOf Folder.AllowStoreParameterType Is Global.Globals.PARAMETER_TYPES Then cbType.SelectedItem = Folder.AllowStoreParameterType
        Return ShowDialog(Owner)
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' With nothing selected OK does nothing, so the form stays open.
        If cbType.SelectedItem Is Nothing Then Exit Sub
        Folder.AllowStoreParameterType = CType(cbType.SelectedItem, Global.Globals.PARAMETER_TYPES)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class

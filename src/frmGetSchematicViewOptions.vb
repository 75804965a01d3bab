''' <summary>
''' Dialog with tab pages that are switched from a separate lined tab selector instead of the tab
''' headers, and confirmed with OK.
''' </summary>
Public Class frmGetSchematicViewOptions

    Dim m_SchematicPage As V3D.TSchematic_Page
    Dim selectedSubFixture_ As List(Of V3D.TSubFixture)
    Dim pnt As Point

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        V3D.Translator.TranslateForm(Me)

        ' Flat buttons with a fixed 0 by 1 item size shrink the tab headers to about one pixel.
        TabControl1.Appearance = TabAppearance.FlatButtons
        TabControl1.ItemSize = New Size(0, 1)
        TabControl1.SizeMode = TabSizeMode.Fixed

    End Sub

    Private Sub LinedTabSelector1_OnSelectionChanged(sender As Object, idx As Integer) Handles LinedTabSelector1.OnSelectionChanged
        ' Selector indices are used directly as tab page indices.
        TabControl1.SelectedIndex = idx
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK

        Me.Close()

    End Sub
End Class

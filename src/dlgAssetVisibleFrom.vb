Imports Rentelin.Cloud.AssetLibrary

''' <summary>
''' Shows for which products an asset is visible, Realizzer and ShowTime, as two check boxes; the
''' caller reads cbRealizzer and cbShowTime after OK and builds the new visibility from them.
''' </summary>
Public Class dlgAssetVisibleFrom

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    ''' <summary>
    ''' A non-empty Caption replaces the window title. The boxes start from Visibility.
    ''' </summary>
    Public Overloads Function ShowDialog(Owner As IWin32Window, Caption As String, Visibility As AssetVisibleFor) As DialogResult
        If Caption <> "" Then Me.Text = Caption
        cbRealizzer.Checked = (Visibility And AssetVisibleFor.vis_Realizer) = AssetVisibleFor.vis_Realizer
        cbShowTime.Checked = (Visibility And AssetVisibleFor.vis_Show) = AssetVisibleFor.vis_Show
        Return ShowDialog(Owner)
    End Function
End Class

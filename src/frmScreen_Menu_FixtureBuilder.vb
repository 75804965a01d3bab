''' <summary>
''' The fixture builder's tool menu: the move, rotate, scale and hot track tools, the button of
''' the current tool checked. (The builder's template commands are on the main tool bar.)
''' </summary>
Public Class frmScreen_Menu_FixtureBuilder

    Sub New()
        MyBase.New()
        InitializeComponent()
        ' Must run after InitializeComponent so the controls exist to be translated.
        V3D.Translator.TranslateForm(Me)

        AddHandler V3D.TEvent.ToolWasChanged, AddressOf TEvent_ToolWasChanged
    End Sub

    ''' <summary>
    ''' Each button's Tag is its TToolType value as a string; the button of the new tool is
    ''' checked and every other one cleared.
    ''' </summary>
    Private Sub TEvent_ToolWasChanged(sender As Object, e As V3D.TToolType)
        For Each it In ToolStrip1.Items
            Dim btn = TryCast(it, ToolStripButton)
            If btn IsNot Nothing Then
                btn.Checked = (CInt(btn.Tag) = e)
            End If
        Next
    End Sub

    Private Sub frmScreen_Menu_FixtureBuilder_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
    End Sub

    Private Sub btnMoveTool_Click(sender As Object, e As EventArgs) Handles btnMoveTool.Click
        Core.GUIAction3D.SelectPivot_Move()
    End Sub

    Private Sub btnRotateTool_Click(sender As Object, e As EventArgs) Handles btnRotateTool.Click
        Core.GUIAction3D.SelectPivot_Rotate()
    End Sub

    Private Sub btnScaleTool_Click(sender As Object, e As EventArgs) Handles btnScaleTool.Click
        Core.GUIAction3D.SelectPivot_Scale()
    End Sub

    Private Sub btnHotTrackTool_Click(sender As Object, e As EventArgs) Handles btnHotTrackTool.Click
        Core.GUIAction3D.HotTrackTool()
    End Sub

    ''' <summary>
    ''' The engine's events are shared, so a disposed window (the layout reset makes new ones)
    ''' must stop listening.
    ''' </summary>
    Private Sub frmScreen_Menu_FixtureBuilder_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler V3D.TEvent.ToolWasChanged, AddressOf TEvent_ToolWasChanged
    End Sub

End Class

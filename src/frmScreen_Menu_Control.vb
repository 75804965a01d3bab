''' <summary>
''' A tool palette form in which every button click is passed to a Core.GUIAction3D call, and the
''' checked buttons follow the active tool through the shared V3D.TEvent.ToolWasChanged event. The
''' click handlers never set Checked; the handler for that event marks only the buttons whose Tag
''' matches the new tool. Show and hide changes are reported to Core.
''' </summary>
Public Class frmScreen_Menu_Control
    Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Runs after InitializeComponent so that the controls created by the designer exist when
        ' the form is translated.
        V3D.Translator.TranslateForm(Me)

        ' The event is shared, so a tool change made anywhere, not only from this toolbar, updates
        ' the buttons.
        AddHandler V3D.TEvent.ToolWasChanged, AddressOf TEvent_ToolWasChanged
    End Sub

    ''' <summary>
    ''' Each ToolStripButton needs a Tag that CInt can convert. For example, a Tag of "3" checks
    ''' that button when e has the value 3. A Tag of Nothing converts to 0.
    ''' </summary>
    Private Sub TEvent_ToolWasChanged(sender As Object, e As V3D.TToolType)
        For Each it In ToolStrip1.Items
            ' Separators and other item types are skipped, and their state is left as it is.
            If TypeOf it Is ToolStripButton Then
                Dim btn = CType(it, ToolStripButton)

                If CInt(btn.Tag()) = e Then
                    btn.Checked = True
                Else
                    btn.Checked = False
                End If
            End If
        Next
    End Sub

    Private Sub frmScreen_Menu_Control_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Passes the form itself to Core on each show and each hide.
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

    Private Sub btnTerrainSurfaceTool_Click(sender As Object, e As EventArgs) Handles btnTerrainSurfaceTool.Click
        Core.GUIAction3D.SelectTerrainTool()
    End Sub

    Private Sub btnTerrainPainterTool_Click(sender As Object, e As EventArgs) Handles btnTerrainPainterTool.Click
        Core.GUIAction3D.SelectTerrainPainterTool()
    End Sub

    Private Sub btnTerrainPlaceTool_Click(sender As Object, e As EventArgs) Handles btnTerrainPlaceTool.Click
        Core.GUIAction3D.SelectTerrainMeshPainter()
    End Sub

    Private Sub btnSplineTool_Click(sender As Object, e As EventArgs) Handles btnSplineTool.Click
        Core.GUIAction3D.SelectSplineTool()
    End Sub

    Private Sub btnSplineCircleTool_Click(sender As Object, e As EventArgs) Handles btnSplineCircleTool.Click
        ' The spline shape buttons call Place methods, not the Select methods that the other
        ' buttons use.
        Core.GUIAction3D.PlaceCircle()
    End Sub

    Private Sub btnSplineRectTool_Click(sender As Object, e As EventArgs) Handles btnSplineRectTool.Click
        Core.GUIAction3D.PlaceRectangle()
    End Sub

    Private Sub btnSplineStarTool_Click(sender As Object, e As EventArgs) Handles btnSplineStarTool.Click
        Core.GUIAction3D.PlaceStar()
    End Sub

    Private Sub btnSplineFormularTool_Click(sender As Object, e As EventArgs) Handles btnSplineFormularTool.Click
        Core.GUIAction3D.PlaceFormulaSpline()
    End Sub

    Private Sub btnHotTrackTool_Click(sender As Object, e As EventArgs) Handles btnHotTrackTool.Click
        Core.GUIAction3D.HotTrackTool()
    End Sub

    Private Sub btnFixtureHang_Click(sender As Object, e As EventArgs) Handles btnFixtureHang.Click
        Core.GUIAction3D.FixtureHangTool()
    End Sub
End Class

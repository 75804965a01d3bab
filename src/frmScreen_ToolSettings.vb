''' <summary>
''' The tool pane: shows the settings control of the current tool (ArrangeTool, FixtureHangTool,
''' FrontalMappingTool, the terrain tools, FixtureSelectionTool), which the actions hand over with
''' TEvent.ShowToolSetting. The control's Name is the pane's heading.
''' </summary>
Public Class frmScreen_ToolSettings

    Private CurrentTool As Control = Nothing

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        AddHandler V3D.TEvent.ShowToolSetting, AddressOf ShowToolSetting
    End Sub

    Private Sub frmScreen_ToolSettings_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
    End Sub

    ''' <summary>
    ''' Nothing (or anything that is not a control) clears the pane. Each tool control is made new
    ''' for one showing, so the one it replaces is disposed.
    ''' </summary>
    Private Sub ShowToolSetting(ByVal sender As Object, ByVal control As Object)
        If CurrentTool IsNot Nothing Then
            pnlTool.Controls.Remove(CurrentTool)
            CurrentTool.Dispose()
            CurrentTool = Nothing
        End If

        CurrentTool = TryCast(control, Control)
        If CurrentTool Is Nothing Then
            lblTool.Text = ""
            lblNoTool.Visible = True
            Return
        End If

        lblNoTool.Visible = False
        lblTool.Text = CurrentTool.Name
        CurrentTool.Dock = DockStyle.Fill
        pnlTool.Controls.Add(CurrentTool)

        ' A pane that is docked and open brings the tool's tab to the front.
        If Me.Pane IsNot Nothing AndAlso Not Me.IsHidden Then Me.Pane.ActiveContent = Me
    End Sub

    ''' <summary>
    ''' The engine's events are shared, so a disposed window (the layout reset makes new ones)
    ''' must stop listening.
    ''' </summary>
    Private Sub frmScreen_ToolSettings_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler V3D.TEvent.ShowToolSetting, AddressOf ShowToolSetting
    End Sub

End Class

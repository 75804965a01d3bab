Imports V3D

''' <summary>
''' The programmer's effect page: shows the effect editor that fits the selected parameter type
''' (colour gradient, form moves or wave) for the selected DMX sources.
''' </summary>
Public Class ctrFXContainer
    Inherits UserControl

    Private ReadOnly WaveTool As New ctrFXWaveTool_R2 With {.Dock = DockStyle.Fill}
    Private ReadOnly GradientTool As New ctrFXGradientTool With {.Dock = DockStyle.Fill}
    Private ReadOnly FormsEditor As New ctrFormsEditor With {.Dock = DockStyle.Fill}

    Public Sub New()
        Controls.AddRange(New Control() {WaveTool, GradientTool, FormsEditor})
        ShowTool(WaveTool)
    End Sub

    Public Sub ShowFX_Wave(ByVal Sources As List(Of TSource_DMX))
        ShowTool(WaveTool)
        WaveTool.UpdateValue(Sources)
    End Sub

    Public Sub ShowFX_Color(ByVal Sources As List(Of TSource_DMX))
        ShowTool(GradientTool)
        GradientTool.UpdateValue(Sources)
    End Sub

    ''' <summary>
    ''' The form move of the first source in the programmer chase is edited.
    ''' </summary>
    Public Sub ShowFX_Forms(ByVal Sources As List(Of TSource_DMX))
        ShowTool(FormsEditor)
        Dim Effect As TFXPathXY = Nothing
        If Sources.Count > 0 AndAlso Core.Session IsNot Nothing Then
            Effect = TryCast(Core.Session.Project.ProgrammerTools.GetProgrammerChase().GetEffect(Sources(0)), TFXPathXY)
        End If
        FormsEditor.SetUserEffect(Effect)
    End Sub

    Private Sub ShowTool(ByVal Tool As Control)
        For Each c As Control In Controls
            c.Visible = c Is Tool
        Next
    End Sub

End Class

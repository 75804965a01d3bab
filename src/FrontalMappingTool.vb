Imports V3D
Imports Rentelin.Shared.Common
Imports Rentelin.Shared.UndoRedo

''' <summary>
''' Gives two buttons one shared TFrontalTextureMapper, supplied to the constructor before
''' InitializeComponent runs, and each click forwards straight to that mapper.
''' </summary>
Public Class FrontalMappingTool

    ''' <summary>
    ''' Assigned only in the constructor, so both click handlers always act on the same mapper
    ''' instance.
    ''' </summary>
    Private frontalTextureMapper As TFrontalTextureMapper
    Public Sub New(ByVal _tool As TFrontalTextureMapper)
        ' Must not be Nothing: both buttons call the mapper directly, with no check.
        frontalTextureMapper = _tool
        InitializeComponent()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        frontalTextureMapper.AutoMapToBoundaries()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        frontalTextureMapper.ResetMappingToDefault()
    End Sub

 
End Class

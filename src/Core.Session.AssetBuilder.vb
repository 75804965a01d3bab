' Session variant that, once base initialization succeeds, replaces its asset analyzer with a new
' one and starts it. On close it stops and drops that analyzer before the base close runs. A
' failed base init leaves the field-initialized analyzer unstarted.
Imports System.IO
Imports Depence_2.AssetAnalyzing

Public Class TSession_AssetBuilder
    Inherits TSession

    Public AssetAnalyzer As New AssetAnalyzing.TAssetAnalyzer

    Public Overrides Function Init(ByVal ProjectFile As FileInfo, ByVal StartMode As Core.SessionStartModes) As Boolean

        If MyBase.Init(ProjectFile, StartMode) Then


            AssetAnalyzer = New AssetAnalyzing.TAssetAnalyzer
            AssetAnalyzer.Start()

            Return True
        Else
            Return False
        End If

    End Function

    Public Overrides Sub Close()
        If Not AssetAnalyzer Is Nothing Then
            AssetAnalyzer.Stop()
            AssetAnalyzer = Nothing
        End If
        MyBase.Close()
    End Sub

End Class

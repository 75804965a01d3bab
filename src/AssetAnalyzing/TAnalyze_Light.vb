Imports Rentelin.V3D
Imports Rentelin.V3D.Objects
Imports Rentelin.V3D.Photometrics


Namespace AssetAnalyzing


    ''' <summary>
    ''' Any non-zero coordinate on the root fixture counts, with no tolerance, so even a tiny offset
    ''' raises the warning.
    ''' </summary>
    Public Class TAnalyze_FixtureNotCentered
        Inherits TBaseAssetAnalyzer

        Public Overrides Function Check_Other(Fixture As TFixture) As TBaseAssetAnalyzerResult
            If (Fixture.Position_X <> 0) Or (Fixture.Position_Y <> 0) Or (Fixture.Position_Z <> 0) Then
                Return New TAnalyzer_Warning(Me, "Fixture", "Fixture is not centered")
            End If
            Return Nothing
        End Function

    End Class


    Public Class TAnalyze_PhotometricChanged
        Inherits TBaseAssetAnalyzer

        ''' <summary>
        ''' This scans every light in the project, not only the passed fixture, so the result is the
        ''' same for each fixture checked in a pass.
        ''' </summary>
        Public Overrides Function Check_Other(Fixture As TFixture) As TBaseAssetAnalyzerResult
            For Each O As TDepenceObject In Core.Session.Project.AllObjects
                If TypeOf O Is TLight Then
                    Dim Light As TLight = CType(O, TLight)
                    For Each Entry In Light.Photometric.Entries
                        ' One entry whose PeakCandela is exactly 15000 is enough; the first match
                        ' ends the scan.
                        If Entry.PeakCandela = 15000 Then
                            Return New TAnalyzer_Information(Me, "Light Object", "Photometric not edited!")
                        End If
                    Next
                End If
            Next
            Return Nothing
        End Function

    End Class

    Public Class TAnalyze_LightNoLense
        Inherits TBaseAssetAnalyzer

        Public Overrides Function Check_Other(Fixture As TFixture) As TBaseAssetAnalyzerResult
            Dim MatchedObjects As New List(Of TNullObject)
            Fixture.GetAllChildsRecursive(MatchedObjects, False)

            For Each l As TNullObject In MatchedObjects
                If TypeOf l Is TLight Then
                    ' Only the direct parent is tested; a model further up the chain does not
                    ' count.
                    If TypeOf l.ParentObject IsNot T3DModel Then
                        Return New TAnalyzer_Error(Me, l.Name, "Spotlight requires a LENSE Mesh as parent")
                    End If
                End If
            Next
            Return Nothing
        End Function

    End Class

    Public Class TAnalyze_CheckInputConnectorsLight
        Inherits TBaseAssetAnalyzer

#Region "Attributes"

#End Region

#Region "Constructors"

        Public Sub New()

            MyBase.New()

        End Sub

#End Region

#Region "Destructors"

#End Region

#Region "Properties"

#End Region

#Region "Methods"

        ''' <summary>
        ''' The project loop only decides whether any TFountainObject exists. The connector test
        ''' looks at the fixture's own connectors, so it gives the same answer for every fountain
        ''' and stops at the first.
        ''' </summary>
        Public Overrides Function Check_Other(Fixture As TFixture) As TBaseAssetAnalyzerResult
            For Each Obj In Core.Session.Project.AllObjects
                If TypeOf Obj Is TFountainObject Then
                    Dim HasLightInputConnector As Boolean = False
                    For Each c In Fixture.Connectors
                        If (TypeOf (c) Is TLightConnector) And (c.ConnectorType = V3D.Objects.ConnectorType.Input) Then
                            HasLightInputConnector = True
                            Exit For
                        End If
                    Next
                    If HasLightInputConnector = False Then
                        Return New TAnalyzer_Information(Me, Fixture.Name, "Light Input Connector missing.")
                    End If
                End If
            Next
            Return Nothing
        End Function

#End Region

    End Class

    Public Class TAnalyze_LenseMaterialIsNotLightEmitter
        Inherits TBaseAssetAnalyzer

        Public Overrides Function Check_Other(Fixture As TFixture) As TBaseAssetAnalyzerResult
            For Each o In Core.Session.Project.AllObjects
                If TypeOf o Is TLight Then
                    ' Lights whose parent is not a T3DModel are skipped here;
                    ' TAnalyze_LightNoLense reports those.
                    Dim fo = CType(o, TLight).ParentObject
                    If TypeOf fo Is T3DModel Then
                        If TypeOf (CType(fo, T3DModel).Material) IsNot TBulbMaterial Then
                            Return New TAnalyzer_Error(Me, "Light Bulb", "Lense Material is not a Light Emitter")
                        End If
                    End If
                End If
            Next
            Return Nothing
        End Function

    End Class

End Namespace

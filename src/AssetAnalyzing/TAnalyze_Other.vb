Imports Rentelin.V3D
Imports Rentelin.V3D.Objects


Namespace AssetAnalyzing


    Public Class TAnalyze_ScaleUsed
        Inherits TBaseAssetAnalyzer

        Public Overrides Function Check_Other(Fixture As TFixture) As TBaseAssetAnalyzerResult
            'Check for SCALE usage'
            Dim MatchedObjects As New List(Of TNullObject)
            Fixture.GetAllChildsRecursive(MatchedObjects, False)
            ' The root is added after its children so its own scale is checked too. The first
            ' object with any axis other than exactly 1 is reported, and the rest are not.
            MatchedObjects.Add(Fixture)

            For Each no As TNullObject In MatchedObjects
                If ((no.Scale_X <> 1) Or (no.Scale_Y <> 1) Or (no.Scale_Z <> 1)) Then
                    Return New TAnalyzer_Warning(Me, no.Name, "Scale was used! Should be avoided!")
                End If
            Next
            Return Nothing
        End Function

    End Class

    Public Class TAnalyze_CheckObjectInRoot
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

        Public Overrides Function Check_Other(Fixture As TFixture) As TBaseAssetAnalyzerResult
            ' Fixtures are exempt because the root fixture has no parent. Any other object without
            ' a parent anywhere in the project is an error.
            For Each o As TNullObject In Core.Session.Project.AllNullObjectsNoBackground
                If TypeOf (o) IsNot TFixture Then
                    If (o.ParentObject Is Nothing) Then
                        Return New TAnalyzer_Error(Me, o.Name, "All objects must be a child of the root fixture!")
                    End If
                End If
            Next
            Return Nothing
        End Function

#End Region

    End Class

    Public Class TAnalyze_CheckManufacturerName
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

        Public Overrides Function Check_Other(Fixture As TFixture) As TBaseAssetAnalyzerResult
            ' Only an exactly empty name is reported; whitespace passes. The value comes from the
            ' package info, not from the fixture.
            If Core.Session.CurrentAssetPackageInfo.AssetManufacturer = "" Then
                Return New TAnalyzer_Information(Me, Fixture.Name, "No Manufacturer Name")
            End If
            Return Nothing
        End Function

#End Region

    End Class

    Public Class TAnalyze_CheckFixtureWeight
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

        Public Overrides Function Check_Other(Fixture As TFixture) As TBaseAssetAnalyzerResult
            ' Only exactly 0 is reported; any other value, negative included, passes.
            If Fixture.Weight = 0 Then
                Return New TAnalyzer_Warning(Me, Fixture.Name, "Fixture Weight is 0 kg")
            End If
            Return Nothing
        End Function

#End Region

    End Class

End Namespace

''' <summary>
''' Holds one fixture key's import choice: a definition per distinct key, starting open with mode
''' index 0, and a count of how often each key occurs in the list given to TFixtureMatching.
''' </summary>
Public Class FixtureMatchDefinition
    Public Property Name As String = ""
    Public Property Filename As String = ""
    Public Property ModeIndex As Integer = 0
    Public Property Open As Boolean = True

    Public Property RevisionDate As Date

    Public Property AllowImport As Boolean = True
End Class

Public Class TFixtureMatching
    Public Dictionary As New Dictionary(Of String, FixtureMatchDefinition)
    Public Counts As New Dictionary(Of String, Integer)

    ''' <summary>
    ''' Duplicate names share one definition, and Counts tallies them, so the list Spot, Wash, Spot
    ''' gives Spot = 2 and Wash = 1.
    ''' </summary>
    Public Sub New(FixturesToImport As List(Of String))
        For Each fxname In FixturesToImport
            If Not Me.Dictionary.ContainsKey(fxname) Then
                Me.Dictionary.Add(fxname, New FixtureMatchDefinition)
            End If

            If Not Me.Counts.ContainsKey(fxname) Then
                Me.Counts.Add(fxname, 1)
            Else
                Me.Counts.Item(fxname) += 1
            End If

        Next
    End Sub
End Class

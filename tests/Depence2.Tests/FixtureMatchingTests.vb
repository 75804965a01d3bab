Imports Depence_2
Imports Xunit

' The importers (MVR, grandMA patch, glTF, legacy projects) hand their fixture names to
' TFixtureMatching, so that one match in frmFixtureMatch serves every identical fixture.
Public Class FixtureMatchingTests

    <Fact>
    Public Sub IdenticalFixturesShareOneMatchAndAreCounted()
        Dim matching As New TFixtureMatching(New List(Of String) From {"Spot, Mode 1", "Wash", "Spot, Mode 1"})

        Assert.Equal(2, matching.Dictionary.Count)
        Assert.Equal(2, matching.Counts("Spot, Mode 1"))
        Assert.Equal(1, matching.Counts("Wash"))
        Assert.True(matching.Dictionary("Wash").Open)
        Assert.NotSame(matching.Dictionary("Wash"), matching.Dictionary("Spot, Mode 1"))
    End Sub

End Class

''' <summary>
''' Holds one fixture's run of consecutive grid cells: StartByCell is the 0-based first cell,
''' NumberOfCells the run length, Text_Row1 the fixture's ID and Text_Row2 the caption. Both
''' constructors read FixtureID, so the fixture passed in can't be Nothing; only the second sets
''' BaseColor, otherwise it stays blue.
''' </summary>
Public Class PatchGridItems

    Public Sub New(ByVal Text As String, ByVal NumCells As Integer, ByVal StartCell As Integer, ByVal m_Fixture As V3D.Objects.TFixture)
        Text_Row1 = m_Fixture.FixtureID
        Text_Row2 = Text
        NumberOfCells = NumCells
        StartByCell = StartCell
        Fixture = m_Fixture
    End Sub

    Public Sub New(ByVal Text As String, ByVal NumCells As Integer, ByVal StartCell As Integer, ByVal m_Fixture As V3D.Objects.TFixture, ByVal CColor As Color)
        Text_Row1 = m_Fixture.FixtureID
        Text_Row2 = Text
        NumberOfCells = NumCells
        StartByCell = StartCell
        Fixture = m_Fixture
        Me.BaseColor = CColor
    End Sub

    Public Property Text_Row1() As String
    Public Property Text_Row2() As String
    Public Property NumberOfCells() As Integer = 1
    Public Property BaseColor() As Color = Color.Blue
    Public Property StartByCell() As Integer = 0
    Public Property Fixture() As V3D.Objects.TFixture
    Public Property Selected() As Boolean
    Public Property CellBeforeMove() As Integer

End Class

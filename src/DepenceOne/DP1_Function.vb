' Plain data holders with no behaviour: a fixture function's channels and values, a dependency
' linking a function UID to connected fixtures, and two records that pair source fixtures with
' destination fixtures and a distributor type.
Namespace DepenceOne

Public Class DP1_Function
	Public UID As Integer
	Public FunctionType As DP1_FunctionTypes
	Public Channel As Integer
	Public ChannelFine As Integer
	Public Snap As Boolean

	Public Name As String

	Public Home As Integer
	Public UseHighLight As Boolean
	Public HighLightDMXValue As Integer
End Class

Public Class DP1_Dependency
	Public ConnectWith_UID As Integer
	Public AllowFunctionType As Integer
	Public ParentFixture As DP1_Fixture
    Public AllConnectedFixtures As New List(Of DP1_Fixture)
End Class

Public Class TDummyConnection
	Public SourceFixture As DP1_Fixture
	Public DestFixture As DP1_Fixture
	Public ConType As V3D.Objects.DistributorType
End Class

Public Class FixtureConnectedWith
	Public SourceFixture As DP1_Fixture
	Public DestinationFixtures As New List(Of DP1_Fixture)
	Public CNType As V3D.Objects.DistributorType
End Class

End Namespace

' Holds one group member: a fixture GUID as text and its selection index.
Namespace DepenceOne
Public Class DP1_GroupItem
	Public FixtureGUID As String
	Public SelectionIndex As Integer
End Class
End Namespace

' Holds a fixture's patch data (DMX line and channel, mode, patched flag, library GUID) together
' with its parsed functions and dependencies, built on a null object.
Namespace DepenceOne
Public Class DP1_Fixture
	Inherits V3D.Objects.TNullObject

	Public Property PatchID As Integer
	Public Property DMXLine As Integer = 0
	Public Property DMXChan As Integer = 1

	Public Property PatchedMode As Integer = 0
	Public Property IsPatched As Boolean = False

	Public Property LibGUID As String
	Public Functions As New List(Of DP1_Function)
	Public Dependencies As New List(Of DP1_Dependency)
	
	Public Overrides Function ToString() As String
		Return Name & " " & DMXLine & "." & DMXChan
	End Function
End Class
End Namespace

' Reads a group from XML (GUID, name, parent and an Items list of fixture GUID and selection index
' pairs) and turns it into a V3D group. FromXML fills the fields that GetDepence2Group reads, so
' it must run first. A group with items becomes a selection group whose fixtures are looked up in
' the current session project. An empty group becomes a plain folder.
Imports VB = Microsoft.VisualBasic

Namespace DepenceOne
Public Class DP1Group
	Dim GUID As Guid
	Dim Name As String
	Dim Parent As Guid
	Dim Items As New List(Of DP1_GroupItem)

	Public Sub FromXML(ByVal n As Xml.XmlNode)
		Rentelin.[Shared].XMLIO.GetAttribute(n, "GUID", Me.GUID)
		Rentelin.[Shared].XMLIO.GetAttribute(n, "Name", Me.Name)
		Rentelin.[Shared].XMLIO.GetAttribute(n, "Parent", Me.Parent)
		Dim nItems As Xml.XmlNode = Rentelin.[Shared].XMLIO.GetNode(n, "Items")
		If nItems IsNot Nothing Then
			For Each sItem As Xml.XmlNode In nItems
				Dim NewItem As New DP1_GroupItem
				Rentelin.[Shared].XMLIO.GetAttribute(sItem, "FixGUID", NewItem.FixtureGUID)
				Rentelin.[Shared].XMLIO.GetAttribute(sItem, "SelectionIndex", NewItem.SelectionIndex)
				Items.Add(NewItem)
			Next
		End If
	End Sub

	Public Function GetDepence2Group() As V3D.TBaseGroup

		Dim ng As V3D.TBaseGroup

		' An empty item list makes this group a folder that holds only other groups.
		If Items.Count > 0 Then
			ng = New V3D.TSelectionGroup
		Else
			ng = New V3D.TGroupFolder
		End If
		ng.GUID = Me.GUID
		ng.Name = Me.Name
		ng.ParentFolderGUID = Me.Parent

		If TypeOf ng Is V3D.TSelectionGroup Then
			Dim nz As V3D.TSelectionGroup = ng
			Dim HighestIndex As Integer = 0
			For Each sItem As DP1_GroupItem In Me.Items
				Dim NewSelItem As New V3D.TFixtureGroupItem
				' Guid.Parse throws on text that is not a GUID, so one malformed FixGUID attribute
				' aborts the whole conversion.
				NewSelItem.FixtureGUID = Guid.Parse(sItem.FixtureGUID)
				NewSelItem.SelectionIndex = sItem.SelectionIndex
				If sItem.SelectionIndex > HighestIndex Then
					HighestIndex = sItem.SelectionIndex
				End If
				nz.Items.Add(NewSelItem)
			Next
			If HighestIndex = 0 Then HighestIndex = 1
			' Fixtures are resolved only after every item has been added, each by its parsed GUID
			' in the session project.
			For Each sItem As V3D.TFixtureGroupItem In nz.Items
				sItem.Fixture = Core.Session.Project.FindFixtureByGUID(sItem.FixtureGUID)
			Next
		End If

		Return ng
	End Function

End Class
End Namespace

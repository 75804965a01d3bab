Imports VB = Microsoft.VisualBasic

Namespace DepenceOne

Public Class DP1UserEffect
	Public GUID As Guid
	Public IsSpline As Boolean
	Public Name As String
	Public Items As New List(Of DP1UserEffectKeyPoints)
	Sub FromXML(ByVal n As Xml.XmlNode)

		Dim Version As String = ""
		Rentelin.[Shared].XMLIO.GetAttribute(n, "GUID", Me.GUID)
		Rentelin.[Shared].XMLIO.GetAttribute(n, "IsSpline", Me.IsSpline)
		Rentelin.[Shared].XMLIO.GetAttribute(n, "Name", Me.Name)
		Rentelin.[Shared].XMLIO.GetAttribute(n, "Version", Version)

		If Version = "2.0" Then
			Dim nKeys As Xml.XmlNode = Rentelin.[Shared].XMLIO.GetNode(n, "KeyPoints")
			' A missing KeyPoints node leaves the effect with no points.
			If nKeys Is Nothing Then Exit Sub
			For Each sNode As Xml.XmlNode In nKeys
				Dim nItem As New DP1UserEffectKeyPoints
				nItem.FromXML(sNode)
				Me.Items.Add(nItem)
			Next
		Else
			Dim s As String = ""
			Rentelin.[Shared].XMLIO.GetAttribute(n, "Data", s)
			Dim kp() As String = VB.Split(s, ",")
			' Only every tenth entry is read, so 25 entries give points from indices 0, 10 and 20.
			' Entries not of the form x:y are skipped, and CSng parses them with the current
			' culture.
			For i As Integer = 0 To kp.Count - 1 Step +10
				Dim kps() As String = VB.Split(kp(i), ":")
				If kps.Length = 2 Then
					Dim nx As Single = CSng(kps(0))
					Dim ny As Single = CSng(kps(1))
					Dim NewKP As New DP1UserEffectKeyPoints
					NewKP.x = nx
					NewKP.y = ny
					Me.Items.Add(NewKP)
				End If
			Next
		End If
	End Sub

	Public Function ToDp2Effect() As V3D.TFXWave

		Dim df As New V3D.TFXWave

		df.GUID = Me.GUID
		df.Name = Me.Name
		df.IsSpline = Me.IsSpline
		For Each sPnt As DP1UserEffectKeyPoints In Me.Items
			Dim NewWaveFormPoint As New V3D.TKeyPoint(sPnt.x, sPnt.y)
			df.KeyPointList.Add(NewWaveFormPoint)
		Next
		' Runs once, after the whole keypoint list has been filled.
		df.UpdateEffect()
		Return df
	End Function
End Class

Public Class DP1UserEffectKeyPoints
	Public x As Single
	Public y As Single

	Sub FromXML(ByVal n As Xml.XmlNode)
		Rentelin.[Shared].XMLIO.GetAttribute(n, "x", Me.x)
		Rentelin.[Shared].XMLIO.GetAttribute(n, "y", Me.y)
		' Maps y from -1..1 to 0..1, so -1 becomes 0 and 0 becomes 0.5. Points from the legacy
		' Data path keep their stored y.
		Me.y = (1.0F + Me.y) / 2.0F
	End Sub
End Class

End Namespace

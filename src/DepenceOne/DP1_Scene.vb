' Reads a scene and its items from XML and converts them into a V3D scene. Each scene item refers
' to a DMX channel by a numeric UID. Conversion finds the patched fixture data source tagged with
' that UID in the current project and emits one V3D item for each value that was set: center,
' amplitude range, phases, speed and effect. Values are handled in a 16-bit range and end up as
' 0..1 on the new item. Items whose channel cannot be found are dropped, so the project's fixtures
' must be patched and tagged before converting.
Imports VB = Microsoft.VisualBasic
Imports Globals
Namespace DepenceOne
Public Class DP1_Scene
	Public GUID As Guid
	Public Name As String
	Public Items As New List(Of DP1_SceneItem)

	Sub FromXML(ByVal n As Xml.XmlNode)
		Rentelin.[Shared].XMLIO.GetAttribute(n, "GUID", Me.GUID)
		Rentelin.[Shared].XMLIO.GetAttribute(n, "Name", Me.Name)
		Dim nItems As Xml.XmlNode = Rentelin.[Shared].XMLIO.GetNode(n, "Items")
		If nItems IsNot Nothing Then
			For Each nx As Xml.XmlNode In nItems
				Dim ni As New DP1_SceneItem
				ni.FromXML(nx)
				Me.Items.Add(ni)
			Next
		End If
	End Sub

	''' <summary>
	''' Each source item can yield several V3D items, and they are appended in source order.
	''' </summary>
	Public Function ToDP2_Scene() As V3D.TScene
		Dim ns As New V3D.TScene
		ns.GUID = Me.GUID
		ns.Name = Me.Name
		
		For Each sdp1i As DP1_SceneItem In Me.Items
			Dim NewList As List(Of V3D.TSceneItem) = sdp1i.ToDP2_SceneItem
			ns.Items.AddRange(NewList.ToArray)
		Next

		Return ns
	End Function
End Class

Public Class DP1_SceneItem
    Public UID As Integer
    ''' <summary>
    ''' Fields that default to -1 mark values that were not set, and conversion skips them.
    ''' </summary>
    Public Center As Integer = -1

	Public EffectGUID As Guid
	Public Amplitude As Integer = -1
    Public MaxPhase As Single = -1.0F
    Public RealPhase As Single = -1.0F
    Public RPM As Single = -1.0F

    Public CutAfter As Integer = -1
    Public VisibleWaves As Integer = -1
    Public SelectionIndex As Integer
    Sub FromXML(ByVal n As Xml.XmlNode)
        Rentelin.[Shared].XMLIO.GetAttribute(n, "UID", Me.UID)
		Rentelin.[Shared].XMLIO.GetAttribute(n, "Center", Me.Center)

		Rentelin.[Shared].XMLIO.GetAttribute(n, "SelectionIndex", Me.SelectionIndex)

		Rentelin.[Shared].XMLIO.GetAttribute(n, "EffectGUID", Me.EffectGUID)
		Rentelin.[Shared].XMLIO.GetAttribute(n, "Amplitude", Me.Amplitude)
        Rentelin.[Shared].XMLIO.GetAttribute(n, "MaxPhase", Me.MaxPhase)
        ' The Phase attribute fills RealPhase, while MaxPhase is read from its own attribute.
        Rentelin.[Shared].XMLIO.GetAttribute(n, "Phase", Me.RealPhase)
        Rentelin.[Shared].XMLIO.GetAttribute(n, "RpM", Me.RPM)
        Rentelin.[Shared].XMLIO.GetAttribute(n, "CutAfter", Me.CutAfter)
        Rentelin.[Shared].XMLIO.GetAttribute(n, "VisibleWaves", Me.VisibleWaves)
    End Sub

	Public Function ToDP2_SceneItem() As List(Of V3D.TSceneItem)
		' Rückgabe mehrer scene items 
		Dim res As New List(Of V3D.TSceneItem)
		' Center is a 16-bit value, so zero is valid and only negative values are skipped.
		If Me.Center > -1 Then
			Dim NCenter As V3D.TSceneItem = CreateSceneItem(0, Me.Center)
			If NCenter IsNot Nothing Then res.Add(NCenter)
		End If
		If Me.Amplitude > -1 And Me.Center > -1 Then
			' Amplitude is a half-width around the center. Both are mapped to 0..1, the band from
			' center minus amplitude to center plus amplitude is clamped, and its ends are scaled
			' back. For example, Center 32768 with Amplitude 16384 gives min 16384 and max 49152.
			' Center 60000 with Amplitude 10000 would reach 70000, so max is clamped to 65535.
			Dim nCPercent As Single = (1.0F / CSng(2 ^ 16 - 1)) * Me.Center
			Dim nAPercent As Single = (1.0F / CSng(2 ^ 16 - 1)) * (Me.Amplitude * 2.0F)
			Dim MinValue As Single = nCPercent - nAPercent / 2.0F
			Dim MaxValue As Single = nCPercent + nAPercent / 2.0F
			MinValue = V3D.Helper.MyHelper.Clamp(0, 1.0F, MinValue)
			MaxValue = V3D.Helper.MyHelper.Clamp(0, 1.0F, MaxValue)
			Dim nAMin As V3D.TSceneItem = CreateSceneItem(5, CInt(MinValue * (CSng(2 ^ 16 - 1))))
			Dim nAMax As V3D.TSceneItem = CreateSceneItem(6, CInt(MaxValue * (CSng(2 ^ 16 - 1))))
			If nAMin IsNot Nothing Then res.Add(nAMin)
			If nAMax IsNot Nothing Then res.Add(nAMax)
		End If
		If Me.MaxPhase > -1.0 Then
			' Degrees from 0 to 360 map to 0..65535. For example, 180 gives 32767.5, which CInt
			' rounds to even as 32768.
			Dim nPhase As V3D.TSceneItem = CreateSceneItem(1, CInt(65535 / 360 * Me.MaxPhase))
			If nPhase IsNot Nothing Then res.Add(nPhase)
		End If
		If Me.RealPhase > -1.0 Then
			Dim nPhase As V3D.TSceneItem = CreateSceneItem(20, CInt(65535 / 360 * Me.RealPhase))
			If nPhase IsNot Nothing Then res.Add(nPhase)
		End If
		If Me.RPM > -1.0 Then
			' Speed is multiplied by 257, so 255 maps to 65535.
			Dim nRPM As V3D.TSceneItem = CreateSceneItem(3, CInt(257.0R * Me.RPM))
			If nRPM IsNot Nothing Then res.Add(nRPM)
		End If
		If Me.EffectGUID <> Guid.Empty Then
			Dim nFX As V3D.TSceneItem = CreateFxItem(Me.EffectGUID)
			If nFX IsNot Nothing Then res.Add(nFX)
		End If
		Return res
	End Function

	''' <summary>
	''' Returns Nothing when no channel carries this item's UID. Otherwise the 16-bit input becomes
	''' the 0..1 center value, so 65535 gives 1.0.
	''' </summary>
	Private Function CreateSceneItem(ByVal ChanelID As Integer, ChannelValue As Integer) As V3D.TSceneItem
		' eingangswert channelvalue 0 .. 65535
		Dim res As New V3D.TSceneItem
		res.Source = GetChannelByID(Me.UID)
		If res.Source Is Nothing Then
			Return Nothing
		End If
		res.Fixture = GetFixtureByUID(Me.UID)
		' GetFixtureByUID runs the same search as GetChannelByID, so a fixture is found whenever
		' the source was.
		res.FixtureGUID = res.Fixture.GUID
		res.IdentifyGUID = res.Source.IdentifyGUID
		res.ChannelValue.Center = (1.0F / CSng(2 ^ 16 - 1)) * ChannelValue
		Return res
	End Function

	Private Function CreateFxItem(ByVal pGUID As Guid) As V3D.TSceneItem
		Dim res As New V3D.TSceneItem
		res.Source = GetChannelByID(Me.UID)
		If res.Source Is Nothing Then
			Return Nothing
		End If
		res.ChannelValue.Effect = GetFXByGUID(pGUID)
		If res.ChannelValue.Effect Is Nothing Then Return Nothing
		res.ChannelValue.FXTypeGUID = res.ChannelValue.Effect.GUID
		res.Fixture = GetFixtureByUID(Me.UID)
		res.FixtureGUID = res.Fixture.GUID
		res.IdentifyGUID = res.Source.IdentifyGUID
		Return res
	End Function

	''' <summary>
	''' A GUID that matches no effect in the project falls back to a do-nothing effect instead of
	''' Nothing.
	''' </summary>
	Private Function GetFXByGUID(ByVal pGUID As Guid) As V3D.TFXBase
		For Each sFX As V3D.TFXBase In Core.Session.Project.AllEffectTypes
			If sFX.GUID = pGUID Then
				Return sFX
			End If
		Next
		' A Static local in an instance method keeps one fallback per scene item, created on the
		' first miss and reused after that.
		Static NothingEffect As V3D.TFXNothing = New V3D.TFXNothing(Guid.NewGuid)
		Return NothingEffect
	End Function

	''' <summary>
	''' Linear scan over every fixture's patched data sources. Fixtures without a patched mode are
	''' skipped, UIDs of zero or below never match, and the first match wins.
	''' </summary>
	Private Function GetFixtureByUID(ByVal pUID As Integer) As V3D.Objects.TFixture
		If pUID <= 0 Then Return Nothing
		For Each sFix As V3D.Objects.TFixture In Core.Session.Project.AllFixtures
			If sFix.PatchedMode IsNot Nothing Then
				For Each sDMXS As V3D.TSource_DMX In sFix.PatchedMode.DataSources
					If sDMXS.TEMP_DP1_UID = pUID Then
						Return sFix
					End If
				Next
			End If
		Next
		Return Nothing
	End Function
	''' <summary>
	''' Same search as GetFixtureByUID, but it returns the matching data source itself.
	''' </summary>
	Private Function GetChannelByID(ByVal pUID As Integer) As V3D.TSource_DMX
		If pUID <= 0 Then Return Nothing
		For Each sFix As V3D.Objects.TFixture In Core.Session.Project.AllFixtures
			If sFix.PatchedMode IsNot Nothing Then
				For Each sDMXS As V3D.TSource_DMX In sFix.PatchedMode.DataSources
					If sDMXS.TEMP_DP1_UID = pUID Then
						Return sDMXS
					End If
				Next
			End If
		Next
		Return Nothing
	End Function
End Class
End Namespace

Imports System.IO
Imports Depence_2
Imports V3D.Objects
Imports Xunit

' A light's photometric curve, imported from an IES file in the photometric dialog.
Public Class PhotometricTests

    ''' <summary>
    ''' The light gets a new curve from btnAdd, then Button1 reads spot.ies into it.
    ''' BehindTheCheck.Answer is set only around Button1, so it answers the file dialog that the
    ''' import opens and no other.
    ''' </summary>
    <Fact>
    Public Sub AnIESFileGivesTheLightsCurveItsPeakAndFieldAngle()
        BehindTheCheck.Start()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim light As TLight = Core.GUIAction3D.AddSceneObject(GetType(V3D.TOmniLight), True, True)
        Dim file As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "IES", "spot.ies")
        Using dlg As New frmPhotometricDialog
            dlg.Init(New List(Of TLight) From {light})
            dlg.Show()
            dlg.btnAdd.PerformClick()
            ' PickFile answers a file dialog by choosing the given path with its "Open" button.
            ' Answer is cleared right after the click so that later dialogs in the session are not
            ' answered with this file.
            BehindTheCheck.Answer = Function(f) PickFile(f, file, "Open")
            dlg.Button1.PerformClick()
            BehindTheCheck.Answer = Nothing
        End Using
        ' Last() takes the curve that btnAdd appended. The save-and-open test below counts two
        ' entries after one add, so a new light already holds one curve before the import.
        Dim curve = light.Photometric.Entries.Last()
        ' The peak is 1000 cd; the widest angle still above 1 % of it is 30°, so the cone is 60°.
        Assert.Equal(1000.0F, curve.PeakCandela)
        Assert.Equal(60.0F, curve.MaxFieldAngle)
        ' CandelaValues are fractions of the peak: the first is 1000 / 1000 = 1.0 and the last is
        ' 100 / 1000 = 0.1. They are compared to three decimal places.
        Assert.Equal(1.0F, curve.CandelaValues(0), 3)
        ' The curve ends at the field's edge: 100 cd at 30°.
        Assert.Equal(0.1F, curve.CandelaValues.Last(), 3)
        ' CloseSession ends the project's session, so the next test's Start begins without it.
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub AnIESCurveImportedInTheLightsSettingsIsKeptWhenTheProjectIsSavedAndOpened()
        BehindTheCheck.Start()
        Dim project = BehindTheCheck.NewProjectFile()
        Assert.True(Core.GUIActionControl.OpenRecentProject(project))
        Core.GUIAction3D.AddSceneObject(GetType(V3D.TOmniLight), True, True)
        ' In the light's settings the user opens the Photometric row, adds a curve and reads the IES file into it.
        Dim file As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "IES", "spot.ies")
        ' The Answer function is called for each form shown while it is set, including the
        ' photometric dialog again while its own file dialog is open. The flag makes only the
        ' first call add a curve and import.
        Dim answered As Boolean = False
        BehindTheCheck.Answer = Function(f)
                                    ' PickFile is tried first, so the file dialog that Button1
                                    ' opens from inside this function is answered by this branch.
                                    ' Any form that is neither a file dialog nor the photometric
                                    ' dialog returns False and is left unanswered.
                                    If PickFile(f, file, "Open") Then Return True
                                    Dim dlg = TryCast(f, frmPhotometricDialog)
                                    If dlg Is Nothing Then Return False
                                    ' The dialog stays open while its file dialog is answered: it is answered once.
                                    If answered Then Return True
                                    answered = True
                                    dlg.btnAdd.PerformClick()
                                    dlg.Button1.PerformClick()
                                    ' The dialog is closed only after its curve has been added and
                                    ' read, so the import is done before OpenRow returns.
                                    dlg.Close()
                                    Return True
                                End Function
        Dim window = BehindTheCheck.Screen(Of frmScreen_ObjectSettings)()
        window.Show()
        ' OpenRow opens the Photometric row of the settings' property grid. That row shows the
        ' photometric dialog, which the Answer function above drives.
        OpenRow(window.Controls.Find("SnPropertyGrid1", True).Cast(Of SNPropertyGrid)().Single(), "Photometric")
        window.Hide()
        BehindTheCheck.Answer = Nothing
        ' After the reload, the light is read again from the reopened project through
        ' AllSpotlights, not from the object that was added earlier.
        BehindTheCheck.SaveAndOpenAgain(project)
        Dim curves = Core.Session.Project.AllSpotlights.Single().Photometric.Entries
        Assert.Equal(2, curves.Count)
        ' Peak and field angle are compared together as one two-element array.
        Assert.Equal({1000.0F, 60.0F}, {curves(1).PeakCandela, curves(1).MaxFieldAngle})
        Assert.Equal(0.1F, curves(1).CandelaValues.Last(), 3)
        Core.CloseSession()
    End Sub

    ''' <summary>
    ''' The curves are cleared and btnAdd is not clicked, so Button1 alone must create the curve the
    ''' file is read into.
    ''' </summary>
    <Fact>
    Public Sub AnIESFileReadIntoALightWithoutCurvesGivesItACurve()
        BehindTheCheck.Start()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim light As TLight = Core.GUIAction3D.AddSceneObject(GetType(V3D.TOmniLight), True, True)
        light.Photometric.Entries.Clear()
        Dim file As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "IES", "spot.ies")
        Using dlg As New frmPhotometricDialog
            dlg.Init(New List(Of TLight) From {light})
            dlg.Show()
            BehindTheCheck.Answer = Function(f) PickFile(f, file, "Open")
            ' Finally clears Answer even if the click throws, so a later dialog is never answered
            ' with spot.ies.
            Try
                dlg.Button1.PerformClick()
            Finally
                BehindTheCheck.Answer = Nothing
            End Try
        End Using
        ' Assert.Single checks that the import made exactly one entry and returns that entry.
        Dim curve = Assert.Single(light.Photometric.Entries)
        Assert.Equal(1000.0F, curve.PeakCandela)
        Assert.Equal(60.0F, curve.MaxFieldAngle)
        Core.CloseSession()
    End Sub

End Class

Imports Depence_2
Imports Xunit

' The 3D fullscreen window asks on which display it opens; the displays are the ones the
' graphics adapters report (SlimDX's DXGI, here the screens Windows Forms sees).
Public Class DisplayTests

    <Fact>
    Public Sub TheFullscreenWindowOffersEachDisplay()
        BehindTheCheck.Start()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim offered As New List(Of String)
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is dlgSelectDisplay Then Return False
                                    offered.AddRange(BehindTheCheck.Find(Of ComboBox)(f, "cbDisplay").Items.Cast(Of String)())
                                    f.DialogResult = DialogResult.Cancel
                                    Return True
                                End Function
        Core.Session.ScreenManager.Create3DFullScreenWindow()
        BehindTheCheck.Answer = Nothing
        Assert.Equal(Windows.Forms.Screen.AllScreens.Select(Function(s) s.DeviceName), offered)
        Assert.Null(Core.Session.ScreenManager.FullScreenWindow)
        Core.CloseSession()
    End Sub

End Class

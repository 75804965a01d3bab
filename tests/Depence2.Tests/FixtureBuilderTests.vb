Imports System.IO
Imports Depence_2
Imports SlimDX
Imports V3D
Imports V3D.Objects
Imports Xunit

' The fixture builder's jobs, in the session that File (Asset) > New Fixture opens (the asset
' builder version, behind the licence check): features dropped from the feature library onto a
' channel, the saved fixture opened again, the asset analyzer's findings, and the commands this
' build can't do.
Public Class FixtureBuilderTests
    Implements IDisposable

    Private ReadOnly main As frmMain

    Public Sub New()
        main = BehindTheCheck.Start()
        Core.CloseSession()
        Globals.TGlobal.IsFixtureBuilder = True
        Click(main.FileAssetToolStripMenuItem, main.FixtureAssetToolStripMenuItem)
        Core.Session.CurrentFixture.Name = "Spot X"
        BehindTheCheck.Dialogs.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        BehindTheCheck.Answer = Nothing
        Globals.TGlobal.IsFixtureBuilder = False
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub TheAnalyzerListsTheFaultsOfTheFixtureBeingBuilt()
        Core.Session.CurrentFixture.Position = New Vector3(2, 0, 0)
        Dim grid = Screen(Of screen_AssetAnalyzerResult)().dgv1
        ' The analyzer checks every 5 seconds, and its window reads the findings every 2.
        Dim texts As New List(Of String)
        Dim until As Date = Date.Now.AddSeconds(20)
        Do While Not texts.Contains(" | Fixture | Fixture is not centered") AndAlso Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            texts = grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)).ToList()
        Loop
        Assert.Contains(" | Fixture | Fixture is not centered", texts)
        Assert.Contains(" | Spot X | No Manufacturer Name", texts)
        Assert.Contains(" | Spot X | Fixture Weight is 0 kg", texts)
    End Sub

    ' ---- Helpers ----

    Private Shared Function Screen(Of T As Form)() As T
        Return Core.Session.ScreenManager.LoockUpScreenList.OfType(Of T)().Single()
    End Function

    ''' <summary>Opens the menu (and the submenu on the way) and clicks the item, as a user.</summary>
    Private Shared Sub Click(ByVal menu As ToolStripMenuItem, ByVal item As ToolStripMenuItem)
        BehindTheCheck.Invoke(menu, "OnDropDownShow", EventArgs.Empty)
        Dim owner = TryCast(item.OwnerItem, ToolStripMenuItem)
        If owner IsNot Nothing AndAlso owner IsNot menu Then BehindTheCheck.Invoke(owner, "OnDropDownShow", EventArgs.Empty)
        Assert.True(item.Enabled, item.Text & " is disabled.")
        item.PerformClick()
    End Sub

End Class

Imports System.IO
Imports Depence_2
Imports Xunit

' Dialogs the program opens, filled as a user would, with what their callers receive.
Public Class DialogTests

    Public Sub New()
        BehindTheCheck.Start()
    End Sub

    <Fact>
    Public Sub TheTimeCodeInputHandsBackTheEnteredTime()
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is dlgInputTimeCode Then Return False
                                    BehindTheCheck.Find(Of NumericUpDown)(f, "numMinutes").Value = 2
                                    BehindTheCheck.Find(Of Button)(f, "btnOK").PerformClick()
                                    Return True
                                End Function
        Dim time = Core.GUIActionControl.ShowTimecodeInputBox(Nothing, New Globals.TTimeCode(10.5, Globals.TimeCodeResolution.TC_30))
        BehindTheCheck.Answer = Nothing
        Assert.Equal(130.5, time.TotalSeconds, 3)
    End Sub

    <Fact>
    Public Sub ANewProjectGetsItsOwnFolderAndNeverOverwritesOne()
        Dim location As String = Path.GetDirectoryName(BehindTheCheck.NewProjectFile().FullName)
        Using dlg As New frmNewProject
            dlg.Show()
            BehindTheCheck.Find(Of TextBox)(dlg, "txtLocation").Text = location
            BehindTheCheck.Find(Of TextBox)(dlg, "txtName").Text = "Arena"
            BehindTheCheck.Find(Of Button)(dlg, "btnOK").PerformClick()
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
            Assert.True(Directory.Exists(dlg.ProjectFolder))
            Assert.Equal("Arena", Path.GetFileName(dlg.ProjectFolder))
        End Using
        File.WriteAllText(Path.Combine(location, "Arena", "Arena.depence"), "")
        Using dlg As New frmNewProject
            dlg.Show()
            BehindTheCheck.Find(Of TextBox)(dlg, "txtLocation").Text = location
            BehindTheCheck.Find(Of TextBox)(dlg, "txtName").Text = "Arena"
            BehindTheCheck.Answer = Function(f) f IsNot dlg AndAlso f.Modal AndAlso f.Text <> "" AndAlso CloseIt(f)
            BehindTheCheck.Find(Of Button)(dlg, "btnOK").PerformClick()
            BehindTheCheck.Answer = Nothing
            Assert.Equal("", dlg.ProjectFolder)
        End Using
    End Sub

    ''' <summary>Answers the next dialog of the type with the button, as a user would.</summary>
    Private Shared Sub Press(Of T As Form)(ByVal button As String)
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is T Then Return False
                                    BehindTheCheck.Find(Of Button)(f, button).PerformClick()
                                    Return True
                                End Function
    End Sub

    <Fact>
    Public Sub ClosingAProjectAsksFirstAndCancelKeepsItOpen()
        Dim main As frmMain = BehindTheCheck.Start()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Press(Of dlgExitDepence)("btnCancel")
        BehindTheCheck.Invoke(main, "CloseProjectToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.NotNull(Core.Session.Project)
        Press(Of dlgExitDepence)("btnNo")
        BehindTheCheck.Invoke(main, "CloseProjectToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        BehindTheCheck.Answer = Nothing
        Assert.True(Core.Session Is Nothing OrElse Core.Session.Project Is Nothing)
        Assert.Empty(BehindTheCheck.Dialogs)
        Core.CloseSession()
    End Sub

    <Fact>
    Public Sub AnUnlicensedTerrainToolNamesTheMissingModuleAndLeavesTheMoveTool()
        Assert.True(Core.GUIActionControl.OpenRecentProject(BehindTheCheck.NewProjectFile()))
        Dim modules As String() = Nothing
        BehindTheCheck.Answer = Function(f)
                                    If Not TypeOf f Is dlgMissingModule Then Return False
                                    modules = BehindTheCheck.Find(Of ListBox)(f, "ListBox1").Items.Cast(Of String)().ToArray()
                                    f.DialogResult = DialogResult.OK
                                    Return True
                                End Function
        Core.GUIAction3D.SelectTerrainTool()
        BehindTheCheck.Answer = Nothing
        Assert.Equal({Globals.Modules.Terrains.ToString()}, modules)
        Assert.Equal(V3D.TToolType.Move, Core.Session.V3DEngine.Toolset.CurrentToolType)
        Core.CloseSession()
    End Sub

    Private Shared Function CloseIt(ByVal f As Form) As Boolean
        f.DialogResult = DialogResult.OK
        Return True
    End Function

End Class

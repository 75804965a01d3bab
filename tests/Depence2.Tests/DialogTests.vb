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

    Private Shared Function CloseIt(ByVal f As Form) As Boolean
        f.DialogResult = DialogResult.OK
        Return True
    End Function

End Class

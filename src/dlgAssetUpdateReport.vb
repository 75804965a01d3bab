' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Lists what an asset library update changed, one entry of the library's update report a line.
''' </summary>
Public Class dlgAssetUpdateReport

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Public Overloads Function ShowDialog(Owner As IWin32Window, Report As IEnumerable) As DialogResult
        ListBox1.Items.Clear()
        If Report IsNot Nothing Then
            For Each entry As Object In Report
                ListBox1.Items.Add(If(entry Is Nothing, "", entry.ToString))
            Next
        End If
        Return ShowDialog(Owner)
    End Function

End Class

' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Lists the modules that a loaded project or a command uses and the licence does not include.
''' </summary>
Public Class dlgMissingModule

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    ''' <summary>
    ''' Modules holds the flags of the missing modules; each set flag is listed by name.
    ''' </summary>
    Public Overloads Function ShowDialog(Owner As IWin32Window, Modules As Globals.Modules) As DialogResult
        ListBox1.Items.Clear()
        For Each m As Globals.Modules In [Enum].GetValues(GetType(Globals.Modules))
            If CInt(m) <> 0 AndAlso (Modules And m) = m Then ListBox1.Items.Add(m.ToString)
        Next
        Return ShowDialog(Owner)
    End Function

    ''' <summary>
    ''' Tells the user which modules a command needs that the licence does not include.
    ''' </summary>
    Public Shared Sub ShowMe(Owner As IWin32Window, Modules As Globals.Modules)
        Using dlg As New dlgMissingModule
            dlg.ShowDialog(Owner, Modules)
        End Using
    End Sub

End Class

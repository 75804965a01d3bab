''' <summary>
''' Picks the module an asset category (and everything below it) requires; the caller reads
''' SelectedModules after OK and writes it as the category level.
''' </summary>
Public Class dlgCategoryLevel

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        For Each value As Global.Globals.Modules In [Enum].GetValues(GetType(Global.Globals.Modules))
            cbModules.Items.Add(value)
        Next
    End Sub

    Public ReadOnly Property SelectedModules As Global.Globals.Modules
        Get
            Return CType(cbModules.SelectedItem, Global.Globals.Modules)
        End Get
    End Property

    ''' <summary>
    ''' Level is the category's current module, preselected.
    ''' </summary>
    Public Overloads Function ShowDialog(Owner As IWin32Window, Level As Global.Globals.Modules) As DialogResult
        cbModules.SelectedItem = Level
        If cbModules.SelectedIndex < 0 AndAlso cbModules.Items.Count > 0 Then cbModules.SelectedIndex = 0
        Return ShowDialog(Owner)
    End Function
End Class

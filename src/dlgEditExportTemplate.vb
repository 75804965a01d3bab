''' <summary>
''' Declares the export-template dialog class; its body adds no members.
''' </summary>
Public Class dlgEditExportTemplate

End Class

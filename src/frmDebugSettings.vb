''' <summary>
''' Declares the frmDebugSettings class with no members of its own.
''' </summary>
Public Class frmDebugSettings
End Class

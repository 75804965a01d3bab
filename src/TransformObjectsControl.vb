''' <summary>
''' Declares a control class that has no members of its own.
''' </summary>
Public Class TransformObjectsControl

End Class

Imports V3D

''' <summary>
''' A small view of a fixture function's fade profile in the channel patch: the profile editor's
''' drawing, without editing.
''' </summary>
Public Class ctProfilePreview
    Inherits ProfileEditWindow

    Public Sub New()
        Enabled = False
    End Sub

End Class

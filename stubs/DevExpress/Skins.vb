' Stands in for DevExpress.LookAndFeel, DevExpress.Skins and DevExpress.UserSkins. Plain stand-in:
' skins are accepted and remembered by name, and nothing changes on screen.
Imports System.ComponentModel
Imports System.Reflection

Namespace DevExpress.LookAndFeel

    ''' <summary>The skin settings of one control or of the whole program.</summary>
    Public Class UserLookAndFeel
        Public Property SkinName As String = ""
        Public Property UseDefaultLookAndFeel As Boolean = True
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property EnableBonusSkins As Boolean
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
    End Class

End Namespace

Namespace DevExpress.Skins

    Public Class SkinManager
        Public Shared ReadOnly Property [Default] As New SkinManager

        ''' <summary>Accepts an assembly of skins; the stand-in draws no skins.</summary>
        Public Sub RegisterAssembly(skinAssembly As Assembly)
        End Sub
    End Class

End Namespace

Namespace DevExpress.UserSkins

    ''' <summary>The program's own dark skin; only its assembly is asked for.</summary>
    Public Class D2Black
    End Class

End Namespace

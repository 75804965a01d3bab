' Creating this component registers every skin in D2Black's assembly with the default DevExpress
' skin manager.
Imports DevExpress.Skins
Imports DevExpress.UserSkins
Public Class SkinRegistration
    Inherits System.ComponentModel.Component

    Public Sub New()
        SkinManager.Default.RegisterAssembly(GetType(D2Black).Assembly)
    End Sub

End Class

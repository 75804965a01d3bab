' Stands in for the Visual Studio-generated My Project\Settings.Designer.vb (Settings.settings is
' missing). Working replacement: the user-scoped settings the program reads and writes, kept by the
' .NET settings provider; Save comes from ApplicationSettingsBase.
Option Strict On
Option Explicit On

Namespace My

  Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    Private Shared ReadOnly defaultInstance As MySettings =
      CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

    Private Shared saveOnExitHooked As Boolean

    Public Shared ReadOnly Property [Default]() As MySettings
      Get
        ' With the application framework on, the settings are saved at shutdown when
        ' SaveMySettingsOnExit is set.
        If Not saveOnExitHooked Then
          saveOnExitHooked = True
          AddHandler Global.Depence_2.My.MyProject.Application.Shutdown, AddressOf SaveOnExit
        End If
        Return defaultInstance
      End Get
    End Property

    Private Shared Sub SaveOnExit(ByVal sender As Object, ByVal e As Global.System.EventArgs)
      If Global.Depence_2.My.MyProject.Application.SaveMySettingsOnExit Then defaultInstance.Save()
    End Sub

    ' The ten most recently opened session files, newest first; an empty text is a free slot.
    <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
    Public Property Last1() As String
      Get
        Return CStr(Me("Last1"))
      End Get
      Set(ByVal value As String)
        Me("Last1") = value
      End Set
    End Property

    <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
    Public Property Last2() As String
      Get
        Return CStr(Me("Last2"))
      End Get
      Set(ByVal value As String)
        Me("Last2") = value
      End Set
    End Property

    <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
    Public Property Last3() As String
      Get
        Return CStr(Me("Last3"))
      End Get
      Set(ByVal value As String)
        Me("Last3") = value
      End Set
    End Property

    <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
    Public Property Last4() As String
      Get
        Return CStr(Me("Last4"))
      End Get
      Set(ByVal value As String)
        Me("Last4") = value
      End Set
    End Property

    <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
    Public Property Last5() As String
      Get
        Return CStr(Me("Last5"))
      End Get
      Set(ByVal value As String)
        Me("Last5") = value
      End Set
    End Property

    <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
    Public Property Last6() As String
      Get
        Return CStr(Me("Last6"))
      End Get
      Set(ByVal value As String)
        Me("Last6") = value
      End Set
    End Property

    <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
    Public Property Last7() As String
      Get
        Return CStr(Me("Last7"))
      End Get
      Set(ByVal value As String)
        Me("Last7") = value
      End Set
    End Property

    <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
    Public Property Last8() As String
      Get
        Return CStr(Me("Last8"))
      End Get
      Set(ByVal value As String)
        Me("Last8") = value
      End Set
    End Property

    <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
    Public Property Last9() As String
      Get
        Return CStr(Me("Last9"))
      End Get
      Set(ByVal value As String)
        Me("Last9") = value
      End Set
    End Property

    <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("")>
    Public Property Last10() As String
      Get
        Return CStr(Me("Last10"))
      End Get
      Set(ByVal value As String)
        Me("Last10") = value
      End Set
    End Property

  End Class

  <Global.Microsoft.VisualBasic.HideModuleName()>
  Friend Module MySettingsProperty

    Friend ReadOnly Property Settings() As Global.Depence_2.My.MySettings
      Get
        Return Global.Depence_2.My.MySettings.Default
      End Get
    End Property

  End Module

End Namespace

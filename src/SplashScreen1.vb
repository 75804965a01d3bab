''' <summary>
''' Splash form that translates its controls, then fills a transparent label with the version, the
''' executable's last-write date as build date, and the process bitness.
''' </summary>
Public Class SplashScreen1

    Public Sub New()


        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        V3d.Translator.TranslateForm(Me)
        ' Fügen Sie nach dem InitializeComponent()-Aufruf Initialisierungen hinzu.
        Me.lbVersion.BackColor = Color.Transparent

        ' Stays empty if the executable file is not found, so nothing follows "Build: ".
        Dim strDate As String = ""
        Dim exeFile As New IO.FileInfo(Application.ExecutablePath)
        If exeFile.Exists Then
            strDate = exeFile.LastWriteTime.ToShortDateString
        End If

        Dim strV As String = My.Application.Info.Version.ToString & "  Build: " & strDate


        ' Pointer size is 8 bytes in a 64-bit process, otherwise 4.
        If IntPtr.Size = 8 Then
            Me.lbVersion.Text = strV & "      64-bit"
        Else
            Me.lbVersion.Text = strV & "      32-bit"
        End If

    End Sub



    Public Enum SplashScreenCommand
        SomeCommandId
    End Enum
    Public Overrides Sub ProcessCommand(cmd As [Enum], arg As Object)
        MyBase.ProcessCommand(cmd, arg)
    End Sub
End Class

' Stands in for the Visual Studio-generated My Project\Application.Designer.vb (the application
' framework settings). Working replacement: frmStart starts the program and shows frmMain, the main window, which shows its own splash screen.
Option Strict On
Option Explicit On

Namespace My

  Partial Friend Class MyApplication

    <Global.System.Diagnostics.DebuggerStepThrough()>
    Public Sub New()
      MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
      Me.IsSingleInstance = False
      Me.EnableVisualStyles = True
      Me.SaveMySettingsOnExit = True
      Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()>
    Protected Overrides Sub OnCreateMainForm()
      Me.MainForm = Global.Depence_2.frmStart
    End Sub

  End Class

End Namespace

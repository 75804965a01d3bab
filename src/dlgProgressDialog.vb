' The program's own dialog, missing from the sources: a working replacement.
Imports System.Threading

''' <summary>
''' A small progress window. A caller may show an instance itself and set Label1 and
''' ProgressBar1. The waiting service uses the shared StartProgress and CloseProgress instead:
''' they run one instance on a thread of its own, so it keeps painting while the main thread is
''' busy, and it shows the engine's current progress text and percent (below 0: no percent).
''' </summary>
Public Class dlgProgressDialog

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Private Shared ReadOnly s_Lock As New Object
    Private Shared s_Running As Boolean = False
    Private Shared s_Dialog As dlgProgressDialog = Nothing

    ''' <summary>
    ''' Shows the shared progress window unless it is shown already. Safe to call from any thread,
    ''' and repeatedly.
    ''' </summary>
    Public Shared Sub StartProgress()
        SyncLock s_Lock
            If s_Running Then Exit Sub
            s_Running = True
        End SyncLock

        Dim t As New Thread(AddressOf RunProgress) With {.IsBackground = True, .Name = "Progress"}
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
    End Sub

    ''' <summary>
    ''' Closes the shared progress window if it is shown. Safe to call from any thread, and
    ''' repeatedly; a window that is still starting is closed by a later call.
    ''' </summary>
    Public Shared Sub CloseProgress()
        Dim dlg As dlgProgressDialog
        SyncLock s_Lock
            dlg = s_Dialog
            If dlg Is Nothing OrElse Not dlg.IsHandleCreated Then Exit Sub
            s_Dialog = Nothing
        End SyncLock
        Try
            dlg.BeginInvoke(New MethodInvoker(AddressOf dlg.Close))
        Catch
            ' The window went away by itself meanwhile.
        End Try
    End Sub

    Private Shared Sub RunProgress()
        Try
            Dim dlg As New dlgProgressDialog
            dlg.TopMost = True
            dlg.UpdateFromCommand()
            dlg.Timer1.Enabled = True
            AddHandler dlg.Shown, Sub()
                                      SyncLock s_Lock
                                          s_Dialog = dlg
                                      End SyncLock
                                  End Sub
            Application.Run(dlg)
        Catch
            ' A progress window that can't be shown is left out.
        Finally
            SyncLock s_Lock
                s_Dialog = Nothing
                s_Running = False
            End SyncLock
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        UpdateFromCommand()
    End Sub

    Private Sub UpdateFromCommand()
        Dim text As String = Rentelin.Shared.TCommand.CurrentProgress
        Label1.Text = If(String.IsNullOrEmpty(text), "Please wait...", text)

        Dim percent As Integer = CInt(Rentelin.Shared.TCommand.CurrentProgressPercent)
        If percent < 0 Then
            ProgressBar1.Style = ProgressBarStyle.Marquee
        Else
            ProgressBar1.Style = ProgressBarStyle.Continuous
            ProgressBar1.Value = Math.Min(100, percent)
        End If
    End Sub

End Class

''' <summary>
''' Shows a progress dialog while the UI thread seems busy. A 1 ms Forms timer stamps mLastTime
''' whenever it gets to tick, and a background thread checks every 50 ms. The dialog starts when
''' TCommand.CurrentProgressShow is set, or when no tick arrived for over 2 seconds while Enabled is
''' set. Otherwise it closes, and Close ends both loops.
''' </summary>
Public Class WaitingService
    Shared mLastTime As Long
    Shared mCurTimer As System.Windows.Forms.Timer
    Shared mKill As Boolean = False
    Public Shared Enabled As Boolean = True

    Public Shared Sub Init()

        mKill = False
        mLastTime = Now.Ticks
        mCurTimer = New System.Windows.Forms.Timer
        AddHandler mCurTimer.Tick, AddressOf t_Tick
        mCurTimer.Interval = 1
        mCurTimer.Enabled = True

        Dim nt As New System.Threading.Thread(AddressOf ThreadMain) With {.IsBackground = True}
        nt.Start()
        mLastTime = Now.Ticks
    End Sub

    Private Shared Sub t_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mLastTime = Now.Ticks
    End Sub

    Private Shared Sub ThreadMain()
        While mKill = False
            If Rentelin.Shared.TCommand.CurrentProgressShow = True Then
                dlgProgressDialog.StartProgress()
            Else
                ' 20000000 ticks of 100 ns is 2 seconds; if the timer is stale but Enabled is off,
                ' the dialog is neither started nor closed.
                If Now.Ticks - mLastTime > 20000000L Then
                    If Enabled = True Then
                        dlgProgressDialog.StartProgress()
                    End If
                Else
                    dlgProgressDialog.CloseProgress()
                End If
            End If
            System.Threading.Thread.Sleep(50)
        End While
    End Sub

    Public Shared Sub Close()
        mKill = True
        mCurTimer.Enabled = False
    End Sub
End Class

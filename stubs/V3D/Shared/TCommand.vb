' Working replacement for the engine's command log and message helpers (Rentelin.Shared.TCommand,
' TError, SSMsgBox, ucSearchbox, the Rentelin.Shared dialog functions, Rentelin.Messaging.Message):
' log lines go to a file under the log folder; messages are Windows Forms message boxes.
Imports System.IO

Namespace Rentelin.Shared

    Partial Public Class TCommand

        Public Enum TCommandTypes
            Core
            Debug
            [Error]
            Fyi
            MenuClick
            Screen_Logging
            Trace
            UI_Doing
            cmd
        End Enum

        Private Shared ReadOnly mLock As New Object
        Private Shared mLogFile As String

        ' The text of the running job, shown by the progress dialog.
        Public Shared Property CurrentProgress As String = ""

        ' Percent done of the running job; below 0 when it is not known.
        Public Shared Property CurrentProgressPercent As Integer = -1

        ' True while a job of the engine's own forces the progress dialog. The program's jobs set
        ' only the text and percent above (and leave them set when they end): they are shown while
        ' the interface is busy. The stand-in runs no jobs of its own.
        Public Shared ReadOnly Property CurrentProgressShow As Boolean
            Get
                Return False
            End Get
        End Property

        ' Starts the log: one file a day, named after the program, in the given folder.
        Public Shared Sub Init(logFolder As DirectoryInfo, appName As String)
            SyncLock mLock
                If Not logFolder.Exists Then logFolder.Create()
                mLogFile = Path.Combine(logFolder.FullName, appName & "_" & Date.Now.ToString("yyyyMMdd") & ".log")
            End SyncLock
        End Sub

        ' Writes one log line (nothing before Init).
        Public Shared Sub [Do](type As TCommandTypes, text As String, Optional detail As String = "")
            SyncLock mLock
                If mLogFile Is Nothing Then Return
                Dim line = Date.Now.ToString("yyyy-MM-dd HH:mm:ss.fff") & vbTab & type.ToString & vbTab & text
                If Not String.IsNullOrEmpty(detail) Then line &= vbTab & detail
                Try
                    File.AppendAllText(mLogFile, line & Environment.NewLine)
                Catch ex As IOException
                End Try
            End SyncLock
        End Sub

        ' Logs the message and shows it (the last argument is accepted and not needed).
        Public Shared Sub MessageDlg(type As TCommandTypes, caption As String, text As String, unused As Boolean)
            [Do](type, caption, text)
            MessageBox.Show(text, caption, MessageBoxButtons.OK, If(type = TCommandTypes.Error, MessageBoxIcon.Error, MessageBoxIcon.Information))
        End Sub

    End Class

    Partial Public Class TError
        ' Shows a message box; the callers compare the answer with DialogResult.Yes.
        Public Shared Function ShowMessage(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

    Public Class SSMsgBox
        Public Shared Function ShowMsgBox(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

    ' A small text input dialog.
    Public Class ucSearchbox
        ' Hands back the text entered, or "" when the dialog is cancelled (the last argument is
        ' accepted and not needed).
        Public Shared Function InputBox(prompt As String, title As String, defaultText As String, unused As Boolean) As String
            Using f As New Form, l As New Label, t As New TextBox, ok As New Button, cancel As New Button
                f.Text = title
                f.FormBorderStyle = FormBorderStyle.FixedDialog
                f.StartPosition = FormStartPosition.CenterParent
                f.ClientSize = New Size(320, 100)
                f.MinimizeBox = False
                f.MaximizeBox = False
                l.SetBounds(10, 8, 300, 20)
                l.Text = prompt
                t.SetBounds(10, 32, 300, 22)
                t.Text = defaultText
                ok.SetBounds(150, 66, 75, 25)
                ok.Text = "OK"
                ok.DialogResult = DialogResult.OK
                cancel.SetBounds(235, 66, 75, 25)
                cancel.Text = "Cancel"
                cancel.DialogResult = DialogResult.Cancel
                f.Controls.AddRange({l, t, ok, cancel})
                f.AcceptButton = ok
                f.CancelButton = cancel
                If f.ShowDialog() = DialogResult.OK Then Return t.Text
                Return ""
            End Using
        End Function
    End Class

    ' Texts in the user's language (no translations are available: texts stay as written) and
    ' message boxes.
    Public Class TLanguage
        Public Shared Function Tra(text As String) As String
            Return text
        End Function

        Public Shared Function ShowMessage(text As String, style As MsgBoxStyle, title As Object) As MsgBoxResult
            Return MsgBox(text, style, title)
        End Function

        Public Shared Function ShowMessage(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

    Public Module SharedDialogs
        Public Function ShowMessageBox(text As String) As MsgBoxResult
            Return MsgBox(text)
        End Function

        Public Function ShowMessageBox(text As String, style As MsgBoxStyle, title As Object) As MsgBoxResult
            Return MsgBox(text, style, title)
        End Function

        Public Function ShowMessageBox(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function

        Public Sub MsgBoxStyleEx(text As String, caption As String)
            MessageBox.Show(text, caption)
        End Sub

        Public Sub MsgBoxStyleEx(text As String, style As MsgBoxStyle)
            MsgBox(text, style)
        End Sub

        Public Sub MsgBox_(text As String)
            MessageBox.Show(text)
        End Sub

        Public Function AskDepenceMsgDlg(text As Object) As MsgBoxResult
            Return MsgBox(text)
        End Function

        ' Asks for a text; hands back what was entered ("" when cancelled).
        Public Function AskDepenceMsgDlg(prompt As String, title As String, defaultText As String, unused As Boolean) As String
            Return ucSearchbox.InputBox(prompt, title, defaultText, unused)
        End Function
    End Module

End Namespace

Namespace Rentelin.Messaging
    Public Class Message
        Public Shared Function Show(text As Object, style As MsgBoxStyle, title As Object) As MsgBoxResult
            Return MsgBox(text, style, title)
        End Function
    End Class
End Namespace

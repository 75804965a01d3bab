' Wraps input and message dialogs. Input prompts go to InputBox untranslated, while message text
' and captions pass through V3D.Translator.GetTranslation before display. The four ShowMessage
' overloads fill in an empty caption, an OK button and no icon as defaults, and all of them funnel
' into ShowTranslatedMessage.
Imports Depence_2
Namespace Global.Helpers
Module DialogFunctions
    ''' <summary>
    ''' The flag parameter is accepted but not used, and the prompt is shown without translation.
    ''' </summary>
    Function ShowInputBox(ByVal prompt As String, Optional ByVal title As String = "", Optional ByVal defaultResponse As String = "", Optional flag As Boolean = False) As String
        Return InputBox(prompt, title, defaultResponse)
    End Function
    ''' <summary>
    ''' Returns False when the entry is empty, cancelled or not an integer, and Integer.TryParse
    ''' then sets value to 0, so the caller's original value is lost.
    ''' </summary>
    Function InputInteger(ByVal prompt As String, ByRef value As Integer) As Boolean
        Dim ret As String
        ret = InputBox(prompt, , value.ToString())
        If Integer.TryParse(ret, value) Then Return True Else Return False
    End Function


    Public Function ShowMsgBox(ByVal prompt As String, Optional style As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal title As Object = Nothing) As DialogResult
        ' The MsgBoxResult is cast straight to DialogResult, which works because both enums use
        ' the same numbers for OK, Cancel, Yes, No and so on.
        Dim dr As DialogResult = (CType((MsgBox(V3D.Translator.GetTranslation(prompt), style, V3D.Translator.GetTranslation(CStr(title)))), DialogResult))
        Return dr
    End Function

    Public Function ShowMessage(ByVal text As String) As DialogResult
        Return ShowTranslatedMessage(text, "", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Function
    Public Function ShowMessage(ByVal text As String, ByVal caption As String) As DialogResult
        Return ShowTranslatedMessage(text, caption, MessageBoxButtons.OK, MessageBoxIcon.None)
    End Function


    Public Function ShowMessage(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons) As DialogResult
        Return ShowTranslatedMessage(text, caption, buttons, MessageBoxIcon.None)
    End Function
    Public Function ShowMessage(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
        Return ShowTranslatedMessage(text, caption, buttons, icon)
    End Function

    Private Function ShowTranslatedMessage(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
        Dim result As DialogResult
        result = MessageBox.Show(V3D.Translator.GetTranslation(text), V3D.Translator.GetTranslation(caption), buttons, icon)
        Return result
    End Function
End Module
End Namespace

' An editor for a TScript whose text is kept in step with the rich text box. ShowScript loads the
' script into the box, and every edit writes back into that same script object. When the user
' closes the form it is only hidden, so it keeps its state for the next showing. Start runs the
' box's text as a command and raises events that refresh the programmer page. Import and Export
' load and save the box as .dsr files.
Imports DControls
Imports V3D

Public Class frmScriptEditor

  Private m_Script As New TScript

  Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Translator.TranslateForm(Me)
  End Sub

  ''' <summary>
  ''' The parameter shadows the field, so Me. is needed to store it; later edits go into the object
  ''' passed here.
  ''' </summary>
  Sub ShowScript(m_Script As TScript)
    Me.m_Script = m_Script
    ShowText()
  End Sub

  Private Sub ShowText()
    CRTB1.Text = m_Script.ScripText
  End Sub


  ''' <summary>
  ''' Also fires when ShowText sets the text, writing the same text back.
  ''' </summary>
  Private Sub CRTB1_TextChanged(sender As System.Object, e As System.EventArgs) Handles CRTB1.TextChanged
    m_Script.ScripText = CRTB1.Text
  End Sub


  Private Sub frmScriptEditor_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' Only a close by the user becomes a hide; closes from code or at shutdown go through.
    If e.CloseReason = CloseReason.UserClosing Then
      Me.Hide()
      e.Cancel = True
    End If
  End Sub

  Private Sub btnStart_Click(sender As System.Object, e As System.EventArgs) Handles btnStart.Click
    Command.Execute(CRTB1.Text)
    TEvent.Raise_ProgrammerValueChanged(Me, New EventArgs())
    TEvent.Raise_RefreshProgrammerPage(Me)
  End Sub

  Private Sub btnImport_Click(sender As System.Object, e As System.EventArgs) Handles btnImport.Click
    Using ofd As New OpenFileDialog
    ofd.Filter = "Depence Scripts (*.dsr)|*dsr"
    If ofd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
      Try
        CRTB1.LoadFile(ofd.FileName)
        ' If LoadFile throws, this line is skipped and the script keeps its old text.
        m_Script.ScripText = CRTB1.Text
      Catch ex As Exception
        ShowMsgBox(ex.Message, MsgBoxStyle.Critical, Nothing)
      End Try

    End If
    End Using
  End Sub

  Private Sub btnExport_Click(sender As System.Object, e As System.EventArgs) Handles btnExport.Click
    Using sfd As New SaveFileDialog
    sfd.Filter = "Depence Scripts (*.dsr)|*.dsr"
    If sfd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
      Try
        Dim sFileName As String = sfd.FileName
        ' Adds .dsr only when there is no extension at all, so "show" becomes "show.dsr" but
        ' "show.txt" stays as typed.
        If Not System.IO.Path.HasExtension(sFileName) Then sFileName = System.IO.Path.ChangeExtension(sFileName, "dsr")
        CRTB1.SaveFile(sFileName)
      Catch ex As Exception
        ShowMsgBox(ex.Message, MsgBoxStyle.Critical, Nothing)
      End Try

    End If
    End Using
  End Sub
End Class

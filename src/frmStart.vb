Public Class frmStart
    Private m_frm As Form = Nothing
    Public Sub New()
        Me.Visible = False

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        V3d.Translator.TranslateForm(Me)
        ' The start form stays hidden behind the main window, which closes it when it closes.
        Globals.TGlobal.StartForm = Me
        m_frm = New frmMain

        Me.Visible = False

    End Sub
    Private Sub frmStart_Load(sender As Object, e As EventArgs) Handles Me.Load
        Application.DoEvents()

        ' Hides this minimized helper window first so only the shown form stays visible.
        Me.Hide()
        m_frm.Show()
    End Sub
End Class

' A dialog for editing a TProfile through ProfileEditWindow1, with a context menu for spline mode
' and for importing and exporting .prf files. Show or ShowDialog must be called with a profile
' first: both store it in m_Prof and hand it to the edit window. The menu handlers then change
' that same profile object, recompute the window and repaint it. Profile changes reported by the
' edit window are raised again as OnChangeProfile, with the dialog as sender.
Imports System.ComponentModel
Imports V3D
Imports System.Xml
Imports Rentelin.Shared

Public Class dlgPropertyProfileEditor

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Runs after InitializeComponent, so the designer-created controls already exist when the
        ' form is translated.
        V3D.Translator.TranslateForm(Me)

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        AddHandler ProfileEditWindow1.OnProfileChanged, AddressOf ProfileEditWindow1_OnProfileChanged

    End Sub

    Public Event OnChangeProfile(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub ProfileEditWindow1_OnProfileChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent OnChangeProfile(Me, e)
    End Sub


    ''' <summary>
    ''' Set only by the Show and ShowDialog overloads; the menu handlers use it directly, so one of
    ''' those overloads must be called first.
    ''' </summary>
    Dim m_Prof As TProfile

    Public Overloads Sub Show(ByVal Owner As Form, ByVal p As TProfile)
        m_Prof = p
        ProfileEditWindow1.SetProfile(p)

        Me.Show(Owner)
    End Sub

    Public Overloads Function ShowDialog(ByVal Owner As Form, ByVal p As TProfile) As DialogResult
        m_Prof = p
        ProfileEditWindow1.SetProfile(p)

        Return Me.ShowDialog()

    End Function

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Refreshes the check mark from the profile each time the menu opens, so it reflects the
        ' profile's current spline state.
        SplineToolStripMenuItem.Checked = m_Prof.IsSpline
    End Sub

    Private Sub SplineToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SplineToolStripMenuItem.Click
        ' Copies the item's check state into the profile, then recomputes and repaints so the
        ' curve is shown in the new mode.
        m_Prof.IsSpline = SplineToolStripMenuItem.Checked
        ProfileEditWindow1.Compute()
        ProfileEditWindow1.Invalidate()
    End Sub

    Private Sub ImportFromFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportFromFileToolStripMenuItem.Click
        Dim opd As New OpenFileDialog
        opd.Filter = "Profile|*.prf"

        If opd.ShowDialog(Me) = DialogResult.OK Then
            Dim xmldata As New XmlDocument
            ' With no resolver, loading does not fetch external resources that the file refers to.
            xmldata.XmlResolver = Nothing
            Try
                xmldata.Load(opd.FileName)
                ' The file must contain a D2_Profile node; otherwise a message is shown and the
                ' profile is left unchanged. Errors from Load are not caught here, because the Try
                ' block has only a Finally.
                Dim node As XmlNode = XMLIO.GetNode(xmldata, "D2_Profile")
                If node IsNot Nothing Then
                    m_Prof.FromXML(node)
                    ProfileEditWindow1.Compute()
                    ProfileEditWindow1.Invalidate()
                Else
                    ShowMsgBox("Wrong file format!", MsgBoxStyle.Critical)
                End If
            Finally
                xmldata = Nothing
            End Try
        End If
    End Sub

    Private Sub ExportToFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportToFileToolStripMenuItem.Click
        Dim opd As New SaveFileDialog
        opd.Filter = "Profile|*.prf"

        If opd.ShowDialog(Me) = DialogResult.OK Then
            Dim xmldata As New XmlDocument
            Try
                ' Writes the profile under a D2_Profile node, the same node name the import looks
                ' for.
                Dim node As XmlNode = XMLIO.CreateFirstNode(xmldata, "D2_Profile")
                m_Prof.ToXML(node)
                xmldata.AppendChild(node)
                xmldata.Save(opd.FileName)
            Finally
                xmldata = Nothing
            End Try
        End If
    End Sub
End Class

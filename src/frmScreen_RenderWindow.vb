Imports System.ComponentModel
Imports System.Windows.Forms

Public Class frmScreen_RenderWindow

    Inherits WeifenLuo.WinFormsUI.Docking.DockContent
    Implements Rentelin.Shared.IXML

    Private bInit As Boolean = False

    Public Sub New()


        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        V3D.Translator.TranslateForm(Me)
        ' InitializeComponent must run first, because QuadView1 is created there.
        QuadView1.InitializeViews(Core.Session.V3DEngine)
        AddHandler V3D.TEvent.AfterChangeLayout, AddressOf Me.AfterChangeLayout
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Frees the views set up in the constructor.
    ''' </summary>
    Public Sub Release()
        RemoveHandler V3D.TEvent.AfterChangeLayout, AddressOf Me.AfterChangeLayout
        QuadView1.ReleaseViews()
    End Sub


    ' The layout file names the window by its Name, so the CAD View stays apart from this window.
    Protected Overrides Function GetPersistString() As String
        Return "Depence_2." & Name
    End Function

    Private Sub AfterChangeLayout(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' The layout is read and written by QuadView1 alone, so the project file holds the views' own
    ''' format.
    ''' </summary>
    Public Sub FromXML(ByVal n As System.Xml.XmlNode) Implements Rentelin.Shared.IXML.FromXML
        QuadView1.FromXML(n)
    End Sub

    Public Sub ToXML(ByVal n As System.Xml.XmlNode) Implements Rentelin.Shared.IXML.ToXML
        QuadView1.ToXML(n)
    End Sub

    ''' <summary>
    ''' Runs on both showing and hiding, so the views' active state follows the window.
    ''' </summary>
    Private Sub frmScreen_RenderWindow_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Dim b = Me.Visible
        Me.QuadView1.SetActive(b)
    End Sub

End Class

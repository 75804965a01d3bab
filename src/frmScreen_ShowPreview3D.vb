' Hosts a 3D view control that is translated and bound to the session's V3D engine when the form
' is built. Its view state is saved and restored through IXML inside a "Show3DPreview" node. When
' that node is absent, it falls back to shaded rendering. Resizing passes the render panel size on
' to the view, and showing or hiding the form sets the view's Active flag.
Imports Rentelin.Shared

Public Class frmScreen_ShowPreview3D
  Implements Rentelin.Shared.IXML


  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()
    V3D.Translator.TranslateForm(Me)

    Me.View.AlphaImgButton4.Visible = False
    ' View is created by InitializeComponent, so binding it to the engine has to come after that
    ' call.
    Me.View.InitView(Core.Session.V3DEngine)
  End Sub

  Public Sub ToXML(ByVal n As System.Xml.XmlNode) Implements Rentelin.Shared.IXML.ToXML
    Dim nView = XMLIO.AddNode(n, "Show3DPreview")
    Me.View.View.ToXML(nView)
  End Sub

  Public Sub FromXML(ByVal n As System.Xml.XmlNode) Implements Rentelin.Shared.IXML.FromXML
    Dim nView As System.Xml.XmlNode = XMLIO.GetNode(n, "Show3DPreview")
    If nView IsNot Nothing Then
      Me.View.View.FromXML(nView)
    Else
      ' Without a saved node, only RenderMode is set, and other view settings keep their current
      ' values.
      InitDefaultValues()
    End If
  End Sub

  Private Sub InitDefaultValues()
    Me.View.View.RenderMode = V3D.Defines.RenderMode.Shaded
  End Sub

  Private Sub frmScreen_ShowPreview3D_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
    ' No resize is passed on while the screen manager is disposing forms.
    If Core.Session IsNot Nothing AndAlso Core.Session.ScreenManager IsNot Nothing AndAlso Core.Session.ScreenManager.DisposingForms Then
      Exit Sub
    End If

    If Me.View IsNot Nothing AndAlso Me.View.View IsNot Nothing Then
      ' The view is resized only on a real mismatch, for example a view of 800x600 in a panel of
      ' 800x650.
      If Me.View.View.Width <> Me.View.RenderPanel.Width _
Or Me.View.View.Height <> Me.View.RenderPanel.Height Then
        ' While the left button is held, as in a drag, the resize is skipped. The size is applied
        ' by a Resize event raised with the button released.
        If Not System.Windows.Forms.Control.MouseButtons.HasFlag(System.Windows.Forms.MouseButtons.Left) Then
          Me.View.View.DoResize(New SlimDX.Vector2(Me.View.RenderPanel.Width, Me.View.RenderPanel.Height), False)
        End If
      End If
    End If
  End Sub

  Private Sub frmScreen_ShowPreview3D_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
    Dim active As Boolean = Me.Visible

    ' A hidden form leaves its view inactive, and showing it again reactivates the view.
    If Me.View IsNot Nothing AndAlso Me.View.View IsNot Nothing Then Me.View.View.Active = active
  End Sub
End Class

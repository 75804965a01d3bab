' Hosts four render view controls, either in a 2x2 grid or with one of them filling the whole
' area, and saves and restores that arrangement and each view's settings as XML. FullScreenIndex
' is the shared state: the window button of any view toggles it, and AdjustLayout recomputes
' positions, visibility and render sizes from it. Views must receive an engine through
' InitializeViews before ToXML or FromXML, which use each View without checking it.
Imports Rentelin.[Shared]
Imports V3D
Imports V3D.Defines

Public Class QuadView
    Implements Rentelin.[Shared].IXML

    Private renderViewControls() As TRenderViewControl
    ''' <summary>
    ''' -1 shows the grid; 0 to 3 names the maximized view.
    ''' </summary>
    Public FullScreenIndex As Integer = -1


    Sub New()

        ' The views are created before InitializeComponent and laid out at the control's initial
        ' size; resize events redo the layout later.
        ReDim renderViewControls(3)

        For i As Integer = 0 To 3
            renderViewControls(i) = New TRenderViewControl
            renderViewControls(i).Parent = Me
            AddHandler renderViewControls(i).OnWindowBtnClick, AddressOf MaximizeView
        Next

        AdjustLayout()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        Translator.TranslateControl(Me)

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' After this call the slots are Nothing, which SetActive skips.
    ''' </summary>
    Public Sub ReleaseViews()

        For i As Integer = 0 To 3
            renderViewControls(i).Release()
            renderViewControls(i).Dispose()
            renderViewControls(i) = Nothing
        Next

    End Sub

    Public Sub SetActive(b As Boolean)

        If renderViewControls Is Nothing OrElse renderViewControls.Count = 0 Then Exit Sub

        ' While a view is maximized, only that visible view is switched, and the hidden ones keep
        ' their state.
        If FullScreenIndex >= 0 Then
            If renderViewControls(FullScreenIndex) IsNot Nothing AndAlso renderViewControls(FullScreenIndex).View IsNot Nothing Then
                renderViewControls(FullScreenIndex).View.Active = b
            End If
            Return
        End If

        For i As Integer = 0 To 3
            If renderViewControls(i) Is Nothing Then Continue For
            If renderViewControls(i).View Is Nothing Then Continue For
            renderViewControls(i).View.Active = b
        Next

    End Sub


    ''' <summary>
    ''' Toggles the layout: from the grid, the clicking view is maximized, and while a view is
    ''' maximized any click returns to the grid. A sender that is not one of the four leaves the
    ''' index at -1, so the grid stays.
    ''' </summary>
    Private Sub MaximizeView(sender As Object, e As MouseEventArgs)

        Dim senderIndex As Integer = -1

        For i As Integer = 0 To 3
            If sender Is renderViewControls(i) Then
                senderIndex = i
            End If
        Next

        If FullScreenIndex >= 0 Then
            FullScreenIndex = -1
        Else
            FullScreenIndex = senderIndex
        End If

        AdjustLayout()


    End Sub

    Public Sub InitializeViews(Engine As TV3DEngine)

        For Each view In renderViewControls
            view.InitView(Engine)
        Next

    End Sub

    Private Sub AdjustLayout()

        For i As Integer = 0 To 3
            renderViewControls(i).SuspendLayout()
        Next

        Dim rapidBarBreite As Integer = 4
        Dim borderBreite As Integer = 2
        Dim w, h As Integer

        If FullScreenIndex < 0 Then

            ' Each cell gets half the size minus half the 4 px gap and the 2 px border: 800x600
            ' gives 396x296 cells, and the right column starts at 2 + 396 + 4 = 402 and ends at
            ' 798.
            w = Me.Width / 2 - rapidBarBreite / 2 - borderBreite
            h = Me.Height / 2 - rapidBarBreite / 2 - borderBreite

            renderViewControls(0).Left = borderBreite
            renderViewControls(0).Top = borderBreite
            renderViewControls(0).Width = w
            renderViewControls(0).Height = h

            renderViewControls(1).Left = renderViewControls(0).Left + w + rapidBarBreite
            renderViewControls(1).Top = borderBreite
            renderViewControls(1).Width = w
            renderViewControls(1).Height = h

            renderViewControls(2).Left = borderBreite
            renderViewControls(2).Top = renderViewControls(0).Top + h + rapidBarBreite
            renderViewControls(2).Width = w
            renderViewControls(2).Height = h

            renderViewControls(3).Left = renderViewControls(2).Left + w + rapidBarBreite
            renderViewControls(3).Top = renderViewControls(0).Top + h + rapidBarBreite
            renderViewControls(3).Width = w
            renderViewControls(3).Height = h

            For i As Integer = 0 To 3
                renderViewControls(i).Visible = True
            Next

        Else

            For i As Integer = 0 To 3
                ' Only the maximized view stays visible, and it fills the control inside the 2 px
                ' border.
                renderViewControls(i).Visible = i = FullScreenIndex
            Next
            renderViewControls(FullScreenIndex).Left = borderBreite
            renderViewControls(FullScreenIndex).Top = borderBreite
            renderViewControls(FullScreenIndex).Width = Me.Width - borderBreite * 2
            renderViewControls(FullScreenIndex).Height = Me.Height - borderBreite * 2

        End If

        For i As Integer = 0 To 3
            renderViewControls(i).ResumeLayout()
            ' A visible view whose render surface differs from its panel is resized to the panel,
            ' but not while the left mouse button is down, which leaves the old size until a later
            ' AdjustLayout call.
            If renderViewControls(i).View IsNot Nothing And renderViewControls(i).Visible Then
                If renderViewControls(i).View.Width <> renderViewControls(i).RenderPanel.Width Or
                        renderViewControls(i).View.Height <> renderViewControls(i).RenderPanel.Height Then
                    If Not Control.MouseButtons.HasFlag(MouseButtons.Left) Then renderViewControls(i).View.DoResize(New SlimDX.Vector2(renderViewControls(i).RenderPanel.Width, renderViewControls(i).RenderPanel.Height), True)
                End If
            End If
        Next


    End Sub

    ''' <summary>
    ''' Handles both Resize and SizeChanged, so one size change runs the layout twice; it is skipped
    ''' while the session's screen manager is disposing forms.
    ''' </summary>
    Private Sub QuadView_SizeChanged(sender As Object, e As EventArgs) Handles Me.Resize, Me.SizeChanged
        If Core.Session IsNot Nothing AndAlso Core.Session.ScreenManager IsNot Nothing AndAlso Core.Session.ScreenManager.DisposingForms Then Exit Sub
        AdjustLayout()

    End Sub


    Public Sub ToXML(n As System.Xml.XmlNode) Implements Rentelin.[Shared].IXML.ToXML

        ' Writes the layout index and then one child per view, named View0 to View3 in index
        ' order.
        XMLIO.AddAttribute(n, "FullScreenIndex", FullScreenIndex, Nothing)
        Dim viewSettings As Xml.XmlNode = XMLIO.AddNode(n, "ViewSettings")
        For i As Integer = 0 To 3
            Dim viewNode As Xml.XmlNode = XMLIO.AddNode(viewSettings, "View" & i)
            renderViewControls(i).View.ToXML(viewNode)
        Next

    End Sub

    Public Sub FromXML(n As System.Xml.XmlNode) Implements Rentelin.[Shared].IXML.FromXML

        XMLIO.GetAttribute(n, "FullScreenIndex", FullScreenIndex)
        AdjustLayout()

        Dim viewSettings As Xml.XmlNode
        viewSettings = XMLIO.GetNode(n, "ViewSettings")

        If viewSettings IsNot Nothing Then
            ' Children are matched to views by position, not by name, and ToXML writes exactly
            ' four; without a ViewSettings node, the default view modes are applied.
            Dim cnt As Integer = viewSettings.ChildNodes.Count - 1
            For i As Integer = 0 To cnt
                Dim viewNode As Xml.XmlNode = viewSettings.ChildNodes(i)
                renderViewControls(i).View.FromXML(viewNode)
            Next
        Else
            InitDefaultViews()
        End If

    End Sub

    Private Sub InitDefaultViews()
        renderViewControls(0).View.ViewMode = TViewMode.Untitled
        renderViewControls(0).View.RenderMode = RenderMode.intelligent
        renderViewControls(1).View.ViewMode = TViewMode.RT
        renderViewControls(1).View.RenderMode = RenderMode.Quad
        renderViewControls(2).View.ViewMode = TViewMode.OT
        renderViewControls(2).View.RenderMode = RenderMode.Quad
        renderViewControls(3).View.ViewMode = TViewMode.LT
        renderViewControls(3).View.RenderMode = RenderMode.Quad
    End Sub

    Private Sub QuadView_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

    End Sub
End Class

' Stands in for DockPanelSuite's theme packages: a small working replacement. The tab strip of a pane
' (document tabs on top, tool-window tabs below), the caption of a tool window with its close and
' auto-hide buttons, and the auto-hide strips along the panel's edges, drawn as plain rectangles in
' the skin's colours and fonts.
Namespace WeifenLuo.WinFormsUI.Docking

    Friend Class SkinPaneStrip
        Inherits DockPaneStripBase

        Private Const CloseSize As Integer = 12

        Public Sub New(pane As DockPane)
            MyBase.New(pane)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        Private ReadOnly Property IsDocument As Boolean
            Get
                Return Appearance = DockPane.AppearanceStyle.Document
            End Get
        End Property

        Private ReadOnly Property StripSkin As DockPaneStripSkin
            Get
                Return DockPanelSkinTheme.SkinOf(DockPane.DockPanel).DockPaneStripSkin
            End Get
        End Property

        Private ReadOnly Property Gradients As DockPaneStripGradient
            Get
                Return If(IsDocument, StripSkin.DocumentGradient, StripSkin.ToolWindowGradient)
            End Get
        End Property

        Protected Overrides Function MeasureHeight() As Integer
            If Not IsDocument AndAlso Tabs.Count <= 1 Then Return 0
            Return StripSkin.TextFont.Height + 8
        End Function

        ' Lays the tabs out left to right; when they don't fit they all shrink alike, so each stays visible.
        Private Sub LayoutTabs()
            Dim widths As New List(Of Integer)
            Dim total = 0
            For Each tab As Tab In Tabs
                Dim w = TextRenderer.MeasureText(DockPanelSkinTheme.TabText(tab.Content), StripSkin.TextFont).Width + 12
                If IsDocument Then w += CloseSize + 4
                widths.Add(w)
                total += w
            Next
            Dim room = Math.Max(1, Width - 4)
            Dim x = 2
            For i = 0 To Tabs.Count - 1
                Dim w = If(total > room, Math.Max(24, widths(i) * room \ total), widths(i))
                Tabs(i).Rectangle = If(IsDocument, New Rectangle(x, 3, w, Height - 3), New Rectangle(x, 0, w, Height - 3))
                x += w
            Next
        End Sub

        Private Function CloseRectangle(r As Rectangle) As Rectangle
            Return New Rectangle(r.Right - CloseSize - 4, r.Top + (r.Height - CloseSize) \ 2, CloseSize, CloseSize)
        End Function

        ''' <summary>
        ''' The content argument is ignored here: every tab is simply laid out again, because
        ''' LayoutTabs shrinks all tabs to fit and so none is ever scrolled out of view.
        ''' DockPanelSuite's strips instead move the tab offset so that the given content's tab
        ''' comes into view.
        ''' </summary>
        Protected Overrides Sub EnsureTabVisible(content As IDockContent)
            LayoutTabs()
            Invalidate()
        End Sub

        Public Overrides Function GetOutline(index As Integer) As Drawing2D.GraphicsPath
            Dim path As New Drawing2D.GraphicsPath()
            path.AddRectangle(DockPane.RectangleToScreen(DockPane.DisplayingRectangle))
            If index >= 0 AndAlso index < Tabs.Count Then path.AddRectangle(RectangleToScreen(GetTabBounds(Tabs(index))))
            Return path
        End Function

        Protected Overrides Function GetTabBounds(tab As Tab) As Rectangle
            If Not tab.Rectangle.HasValue Then LayoutTabs()
            Return tab.Rectangle.GetValueOrDefault()
        End Function

        Protected Overrides Function HitTest(point As Point) As Integer
            LayoutTabs()
            For i = 0 To Tabs.Count - 1
                If GetTabBounds(Tabs(i)).Contains(point) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            LayoutTabs()
            MyBase.OnLayout(levent)
        End Sub

        Protected Overrides Sub OnRefreshChanges()
            LayoutTabs()
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            Dim index = HitTest(e.Location)
            If IsDocument AndAlso e.Button = MouseButtons.Left AndAlso index >= 0 AndAlso
                    CloseRectangle(GetTabBounds(Tabs(index))).Contains(e.Location) Then
                TryCloseTab(index)
                Return
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            DockPanelSkinTheme.Fill(g, ClientRectangle, Gradients.DockStripGradient)
            LayoutTabs()
            For Each tab As Tab In Tabs
                Dim r = GetTabBounds(tab)
                Dim active = tab.Content Is DockPane.ActiveContent
                Dim gradient = If(active, Gradients.ActiveTabGradient, Gradients.InactiveTabGradient)
                DockPanelSkinTheme.Fill(g, r, gradient)
                g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1)
                Dim textRect = New Rectangle(r.X + 6, r.Y, r.Width - 12 - If(IsDocument, CloseSize + 4, 0), r.Height)
                TextRenderer.DrawText(g, DockPanelSkinTheme.TabText(tab.Content), StripSkin.TextFont, textRect,
                    DockPanelSkinTheme.TextColor(gradient), TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
                If IsDocument AndAlso active Then DrawCross(g, CloseRectangle(r), DockPanelSkinTheme.TextColor(gradient))
            Next
        End Sub

        Friend Shared Sub DrawCross(g As Graphics, r As Rectangle, color As Color)
            Using p As New Pen(color, 1.6F)
                g.DrawLine(p, r.Left + 3, r.Top + 3, r.Right - 3, r.Bottom - 3)
                g.DrawLine(p, r.Left + 3, r.Bottom - 3, r.Right - 3, r.Top + 3)
            End Using
        End Sub
    End Class

    Friend Class SkinPaneCaption
        Inherits DockPaneCaptionBase

        Private ReadOnly m_close As CaptionButton
        Private ReadOnly m_pin As CaptionButton

        Public Sub New(pane As DockPane)
            MyBase.New(pane)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            ' Only a close and an auto-hide button are made here; DockPanelSuite's own tool-window
            ' captions also carry an options button that drops down the content's menu.
            m_close = New CaptionButton(Me, False)
            m_pin = New CaptionButton(Me, True)
            AddHandler m_close.Click, Sub() DockPane.CloseActiveContent()
            AddHandler m_pin.Click, Sub() DockPane.DockState = DockHelper.ToggleAutoHideState(DockPane.DockState)
            Controls.Add(m_close)
            Controls.Add(m_pin)
        End Sub

        Private ReadOnly Property Gradient As TabGradient
            Get
                Dim tw = DockPanelSkinTheme.SkinOf(DockPane.DockPanel).DockPaneStripSkin.ToolWindowGradient
                Return If(DockPane.IsActivated, tw.ActiveCaptionGradient, tw.InactiveCaptionGradient)
            End Get
        End Property

        Friend ReadOnly Property ForeColorNow As Color
            Get
                Return DockPanelSkinTheme.TextColor(Gradient)
            End Get
        End Property

        Protected Overrides Function MeasureHeight() As Integer
            Return DockPanelSkinTheme.SkinOf(DockPane.DockPanel).DockPaneStripSkin.TextFont.Height + 6
        End Function

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            Dim s = Math.Max(8, Height - 4)
            m_close.SetBounds(Width - s - 2, 2, s, s)
            m_pin.SetBounds(Width - 2 * s - 4, 2, s, s)
            MyBase.OnLayout(levent)
        End Sub

        Protected Overrides Sub OnRefreshChanges()
            Dim content = DockPane.ActiveContent
            m_close.Visible = content IsNot Nothing AndAlso content.DockHandler.CloseButton AndAlso content.DockHandler.CloseButtonVisible
            m_pin.Visible = Not DockPane.IsFloat
            Invalidate(True)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            DockPanelSkinTheme.Fill(e.Graphics, ClientRectangle, Gradient)
            Dim r = New Rectangle(4, 0, Width - 8 - 2 * Height, Height)
            TextRenderer.DrawText(e.Graphics, DockPane.CaptionText, DockPanelSkinTheme.SkinOf(DockPane.DockPanel).DockPaneStripSkin.TextFont,
                r, ForeColorNow, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
        End Sub

        ' A flat button of the caption: a cross to close, a pin to toggle auto-hide.
        Private Class CaptionButton
            Inherits Control

            Private ReadOnly m_caption As SkinPaneCaption
            Private ReadOnly m_isPin As Boolean

            Public Sub New(caption As SkinPaneCaption, isPin As Boolean)
                m_caption = caption
                m_isPin = isPin
                SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
                BackColor = Color.Transparent
                Cursor = Cursors.Hand
            End Sub

            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                Dim r = ClientRectangle
                Dim color = m_caption.ForeColorNow
                If Not m_isPin Then
                    SkinPaneStrip.DrawCross(e.Graphics, r, color)
                    Return
                End If
                Using p As New Pen(color, 1.4F)
                    If DockHelper.IsDockStateAutoHide(m_caption.DockPane.DockState) Then
                        ' pin lying down: the window slides away
                        e.Graphics.DrawRectangle(p, r.Left + 3, r.Top + r.Height \ 2 - 2, r.Width \ 2, 4)
                        e.Graphics.DrawLine(p, r.Left + 3 + r.Width \ 2, r.Top + r.Height \ 2, r.Right - 3, r.Top + r.Height \ 2)
                    Else
                        ' pin standing: the window stays
                        e.Graphics.DrawRectangle(p, r.Left + r.Width \ 2 - 2, r.Top + 3, 4, r.Height \ 2)
                        e.Graphics.DrawLine(p, r.Left + r.Width \ 2, r.Top + 3 + r.Height \ 2, r.Left + r.Width \ 2, r.Bottom - 3)
                    End If
                End Using
            End Sub
        End Class
    End Class

    Friend Class SkinAutoHideStrip
        Inherits AutoHideStripBase

        Private Shared ReadOnly States As DockState() = {DockState.DockLeftAutoHide, DockState.DockRightAutoHide, DockState.DockTopAutoHide, DockState.DockBottomAutoHide}

        Public Sub New(panel As DockPanel)
            MyBase.New(panel)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        Private ReadOnly Property StripSkin As AutoHideStripSkin
            Get
                Return DockPanelSkinTheme.SkinOf(DockPanel).AutoHideStripSkin
            End Get
        End Property

        Protected Overrides Function MeasureHeight() As Integer
            Return StripSkin.TextFont.Height + 8
        End Function

        ' Every tab with its rectangle: along the strip of its side, a gap between panes.
        Private Function TabRectangles() As List(Of KeyValuePair(Of Tab, Rectangle))
            Dim list As New List(Of KeyValuePair(Of Tab, Rectangle))
            For Each state In States
                Dim strip = GetTabStripRectangle(state)
                Dim vertical = state = DockState.DockLeftAutoHide OrElse state = DockState.DockRightAutoHide
                Dim pos = If(vertical, strip.Top, strip.Left) + 4
                For Each pane As Pane In GetPanes(state)
                    For Each tab As Tab In pane.AutoHideTabs
                        Dim length = TextRenderer.MeasureText(DockPanelSkinTheme.TabText(tab.Content), StripSkin.TextFont).Width + 12
                        Dim r = If(vertical, New Rectangle(strip.Left + 2, pos, strip.Width - 4, length), New Rectangle(pos, strip.Top + 2, length, strip.Height - 4))
                        list.Add(New KeyValuePair(Of Tab, Rectangle)(tab, r))
                        pos += length + 2
                    Next
                    pos += 8
                Next
            Next
            Return list
        End Function

        Protected Overrides Function GetTabBounds(tab As Tab) As Rectangle
            For Each item In TabRectangles()
                If item.Key Is tab Then Return item.Value
            Next
            Return Rectangle.Empty
        End Function

        Protected Overrides Function HitTest(point As Point) As IDockContent
            For Each item In TabRectangles()
                If item.Value.Contains(point) Then Return item.Key.Content
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnRefreshChanges()
            Invalidate()
        End Sub

        ' The strip spans the whole panel and relies on its region to let the windows inside show;
        ' where a child's region does not cut its window (Mono), it has to lie beneath them all.
        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent Is Nothing Then Return
            AddHandler Parent.ControlAdded, Sub() SendToBack()
            SendToBack()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            Using b As New SolidBrush(DockPanel.DockBackColor)
                g.FillRectangle(b, ClientRectangle)
            End Using
            For Each state In States
                DockPanelSkinTheme.Fill(g, GetTabStripRectangle(state), StripSkin.DockStripGradient)
            Next
            Dim color = DockPanelSkinTheme.TextColor(StripSkin.TabGradient)
            For Each item In TabRectangles()
                Dim r = item.Value
                DockPanelSkinTheme.Fill(g, r, StripSkin.TabGradient)
                Dim pen = If(item.Key.Content Is DockPanel.ActiveAutoHideContent, SystemPens.Highlight, SystemPens.ControlDark)
                g.DrawRectangle(pen, r.X, r.Y, r.Width - 1, r.Height - 1)
                Dim state = g.Save()
                If r.Height > r.Width Then
                    ' side strips: the text runs downwards
                    g.TranslateTransform(r.Right, r.Top)
                    g.RotateTransform(90)
                    r = New Rectangle(0, 0, r.Height, r.Width)
                End If
                Using b As New SolidBrush(color), f As New StringFormat(StringFormatFlags.NoWrap)
                    f.Alignment = StringAlignment.Center
                    f.LineAlignment = StringAlignment.Center
                    g.DrawString(DockPanelSkinTheme.TabText(item.Key.Content), StripSkin.TextFont, b, r, f)
                End Using
                g.Restore(state)
            Next
        End Sub
    End Class

End Namespace

' Stands in for DockPanelSuite's theme packages: a small working replacement. The parts used while
' the user drags: the splitters between panes and beside dock windows, the outline that shows where a
' window will land, and the dock indicators (a cross of five targets over a pane, one arrow at each
' edge of the panel).
Namespace WeifenLuo.WinFormsUI.Docking

    Friend Class SkinPaneSplitter
        Inherits DockPane.SplitterControlBase

        Public Sub New(pane As DockPane)
            MyBase.New(pane)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Using b As New SolidBrush(DockPane.DockPanel.DockBackColor)
                e.Graphics.FillRectangle(b, ClientRectangle)
            End Using
        End Sub
    End Class

    Friend Class SkinWindowSplitter
        Inherits SplitterBase

        Private ReadOnly m_host As ISplitterHost

        Public Sub New(host As ISplitterHost)
            m_host = host
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides ReadOnly Property SplitterSize As Integer
            Get
                Return If(m_host.IsDockWindow, m_host.DockPanel.Theme.Measures.SplitterSize, m_host.DockPanel.Theme.Measures.AutoHideSplitterSize)
            End Get
        End Property

        Protected Overrides Sub StartDrag()
            m_host.DockPanel.BeginDrag(m_host, m_host.DragControl.RectangleToScreen(Bounds))
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Using b As New SolidBrush(m_host.DockPanel.DockBackColor)
                e.Graphics.FillRectangle(b, ClientRectangle)
            End Using
        End Sub
    End Class

    ' A half-transparent box over the place where the dragged window would go.
    Friend Class SkinDockOutline
        Inherits DockOutlineBase

        Private m_form As DragForm

        Protected Overrides Sub OnShow()
            If m_form Is Nothing OrElse m_form.IsDisposed Then
                m_form = New DragForm() With {.BackColor = SystemColors.Highlight, .Opacity = 0.4}
            End If
            m_form.Bounds = Target()
            m_form.Show(False)
        End Sub

        Protected Overrides Sub OnClose()
            If m_form IsNot Nothing Then
                m_form.Hide()
                m_form.Dispose()
            End If
            m_form = Nothing
        End Sub

        Private Function Target() As Rectangle
            Dim r As Rectangle
            Dim share As Integer = 2
            If TypeOf DockTo Is DockPane Then
                Dim pane = DirectCast(DockTo, DockPane)
                r = pane.RectangleToScreen(pane.ClientRectangle)
            ElseIf TypeOf DockTo Is DockPanel Then
                Dim panel = DirectCast(DockTo, DockPanel)
                r = panel.RectangleToScreen(If(FlagFullEdge, panel.ClientRectangle, panel.DocumentWindowBounds))
                ' Docking to an edge of the panel takes a fixed third of the area here (900 pixels
                ' wide gives a 300-pixel left outline), whatever the panel's DockLeftPortion,
                ' DockRightPortion, DockTopPortion and DockBottomPortion are set to;
                ' DockPanelSuite's own outline sizes this box from those portions.
                share = 3
            Else
                Return FloatWindowBounds
            End If
            Select Case Dock
                Case DockStyle.Left : r.Width \= share
                Case DockStyle.Right : r = New Rectangle(r.Right - r.Width \ share, r.Top, r.Width \ share, r.Height)
                Case DockStyle.Top : r.Height \= share
                Case DockStyle.Bottom : r = New Rectangle(r.Left, r.Bottom - r.Height \ share, r.Width, r.Height \ share)
            End Select
            Return r
        End Function
    End Class

    ' DockPanelSuite's own indicator window; under Mono a DragForm stays on screen when closed, so it hides itself.
    Friend Class SkinDockIndicator
        Inherits DockPanel.DockDragHandler.DockIndicator

        Public Sub New(handler As DockPanel.DockDragHandler)
            MyBase.New(handler)
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            If m.Msg = &H10 Then Hide() ' WM_CLOSE
            MyBase.WndProc(m)
        End Sub
    End Class

    ' A square target of a dock indicator: lit when the mouse is over it.
    Friend MustInherit Class SkinIndicatorBase
        Inherits Control

        Protected Const Cell As Integer = 28
        Private m_status As DockStyle = DockStyle.None

        Protected Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint, True)
            BackColor = SystemColors.Control
        End Sub

        Public Property Status As DockStyle
            Get
                Return m_status
            End Get
            Set(value As DockStyle)
                If value = m_status Then Return
                m_status = value
                Invalidate()
            End Set
        End Property

        ' The point comes in screen coordinates.
        Protected Function LocalPoint(pt As Point) As Point
            Return If(IsHandleCreated, PointToClient(pt), New Point(pt.X - Left, pt.Y - Top))
        End Function

        Protected Sub DrawTarget(g As Graphics, r As Rectangle, style As DockStyle)
            g.FillRectangle(If(Status = style, SystemBrushes.Highlight, SystemBrushes.Window), r)
            g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1)
            Dim inner = Rectangle.Inflate(r, -6, -6)
            Select Case style
                Case DockStyle.Left : inner.Width \= 2
                Case DockStyle.Right : inner = New Rectangle(inner.Left + inner.Width \ 2, inner.Top, inner.Width - inner.Width \ 2, inner.Height)
                Case DockStyle.Top : inner.Height \= 2
                Case DockStyle.Bottom : inner = New Rectangle(inner.Left, inner.Top + inner.Height \ 2, inner.Width, inner.Height - inner.Height \ 2)
            End Select
            g.FillRectangle(SystemBrushes.ActiveCaption, inner)
        End Sub
    End Class

    ' The cross over a pane: left, right, top, bottom and fill (a new tab).
    Friend Class SkinPaneIndicator
        Inherits SkinIndicatorBase
        Implements DockPanel.IPaneIndicator

        Private Shared ReadOnly Targets As KeyValuePair(Of DockStyle, Rectangle)() = {
            New KeyValuePair(Of DockStyle, Rectangle)(DockStyle.Top, New Rectangle(Cell, 0, Cell, Cell)),
            New KeyValuePair(Of DockStyle, Rectangle)(DockStyle.Left, New Rectangle(0, Cell, Cell, Cell)),
            New KeyValuePair(Of DockStyle, Rectangle)(DockStyle.Fill, New Rectangle(Cell, Cell, Cell, Cell)),
            New KeyValuePair(Of DockStyle, Rectangle)(DockStyle.Right, New Rectangle(2 * Cell, Cell, Cell, Cell)),
            New KeyValuePair(Of DockStyle, Rectangle)(DockStyle.Bottom, New Rectangle(Cell, 2 * Cell, Cell, Cell))}

        Public Sub New()
            Size = New Size(3 * Cell, 3 * Cell)
            Region = New Region(DisplayingGraphicsPath)
        End Sub

        Public ReadOnly Property DisplayingGraphicsPath As Drawing2D.GraphicsPath Implements DockPanel.IPaneIndicator.DisplayingGraphicsPath
            Get
                Dim path As New Drawing2D.GraphicsPath()
                For Each t In Targets
                    path.AddRectangle(t.Value)
                Next
                Return path
            End Get
        End Property

        Public Function HitTest(pt As Point) As DockStyle Implements DockPanel.IHitTest.HitTest
            If Not Visible Then Return DockStyle.None
            Dim p = LocalPoint(pt)
            For Each t In Targets
                If t.Value.Contains(p) Then Return t.Key
            Next
            Return DockStyle.None
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            For Each t In Targets
                DrawTarget(e.Graphics, t.Value, t.Key)
            Next
        End Sub

        Private Property IStatus As DockStyle Implements DockPanel.IHitTest.Status
            Get
                Return Status
            End Get
            Set(value As DockStyle)
                Status = value
            End Set
        End Property

        Private ReadOnly Property IBottom As Integer Implements DockPanel.IPaneIndicator.Bottom
            Get
                Return Bottom
            End Get
        End Property

        Private ReadOnly Property IClientRectangle As Rectangle Implements DockPanel.IPaneIndicator.ClientRectangle
            Get
                Return ClientRectangle
            End Get
        End Property

        Private ReadOnly Property IHeight As Integer Implements DockPanel.IPaneIndicator.Height
            Get
                Return Height
            End Get
        End Property

        Private ReadOnly Property ILeft As Integer Implements DockPanel.IPaneIndicator.Left
            Get
                Return Left
            End Get
        End Property

        Private Property ILocation As Point Implements DockPanel.IPaneIndicator.Location
            Get
                Return Location
            End Get
            Set(value As Point)
                Location = value
            End Set
        End Property

        Private ReadOnly Property IRight As Integer Implements DockPanel.IPaneIndicator.Right
            Get
                Return Right
            End Get
        End Property

        Private ReadOnly Property ITop As Integer Implements DockPanel.IPaneIndicator.Top
            Get
                Return Top
            End Get
        End Property

        Private Property IVisible As Boolean Implements DockPanel.IPaneIndicator.Visible
            Get
                Return Visible
            End Get
            Set(value As Boolean)
                Visible = value
            End Set
        End Property

        Private ReadOnly Property IWidth As Integer Implements DockPanel.IPaneIndicator.Width
            Get
                Return Width
            End Get
        End Property
    End Class

    ' One target at an edge of the panel (or its middle, for fill).
    Friend Class SkinPanelIndicator
        Inherits SkinIndicatorBase
        Implements DockPanel.IPanelIndicator

        Private ReadOnly m_style As DockStyle

        Public Sub New(style As DockStyle)
            m_style = style
            Size = New Size(Cell, Cell)
        End Sub

        Public Function HitTest(pt As Point) As DockStyle Implements DockPanel.IHitTest.HitTest
            Return If(Visible AndAlso ClientRectangle.Contains(LocalPoint(pt)), m_style, DockStyle.None)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            DrawTarget(e.Graphics, ClientRectangle, m_style)
        End Sub

        Private Property IStatus As DockStyle Implements DockPanel.IHitTest.Status
            Get
                Return Status
            End Get
            Set(value As DockStyle)
                Status = value
            End Set
        End Property

        Private ReadOnly Property IBounds As Rectangle Implements DockPanel.IPanelIndicator.Bounds
            Get
                Return Bounds
            End Get
        End Property

        Private ReadOnly Property IHeight As Integer Implements DockPanel.IPanelIndicator.Height
            Get
                Return Height
            End Get
        End Property

        Private Property ILocation As Point Implements DockPanel.IPanelIndicator.Location
            Get
                Return Location
            End Get
            Set(value As Point)
                Location = value
            End Set
        End Property

        Private Property IVisible As Boolean Implements DockPanel.IPanelIndicator.Visible
            Get
                Return Visible
            End Get
            Set(value As Boolean)
                Visible = value
            End Set
        End Property

        Private ReadOnly Property IWidth As Integer Implements DockPanel.IPanelIndicator.Width
            Get
                Return Width
            End Get
        End Property
    End Class

End Namespace

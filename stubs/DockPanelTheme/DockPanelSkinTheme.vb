' Stands in for DockPanelSuite's theme packages (ThemeVS2005/2012/2015), which can't be had: a small
' working replacement. A theme built from a DockPanelSkin (its colours and fonts) that supplies every
' factory DockPanelSuite 3.x asks its theme for; the controls themselves are in the other files.
Imports System.Drawing.Drawing2D

Namespace WeifenLuo.WinFormsUI.Docking

    Public Class DockPanelSkinTheme
        Inherits ThemeBase

        Public Sub New()
            Me.New(New DockPanelSkin())
        End Sub

        Public Sub New(skin As DockPanelSkin)
            Me.Skin = If(skin, New DockPanelSkin())
            Measures.SplitterSize = 4
            Measures.AutoHideSplitterSize = 4
            Dim f As New SkinFactories()
            With Extender
                .AutoHideStripFactory = f
                .AutoHideWindowFactory = f
                .DockIndicatorFactory = f
                .DockOutlineFactory = f
                .DockPaneCaptionFactory = f
                .DockPaneFactory = f
                .DockPaneSplitterControlFactory = f
                .DockPaneStripFactory = f
                .DockWindowFactory = f
                .FloatWindowFactory = f
                .PaneIndicatorFactory = f
                .PanelIndicatorFactory = f
                .WindowSplitterControlFactory = f
            End With
        End Sub

        ' Drawing helpers shared by the theme's controls.
        Friend Shared Function SkinOf(panel As DockPanel) As DockPanelSkin
            Dim t = If(panel Is Nothing, Nothing, panel.Theme)
            Return If(t Is Nothing OrElse t.Skin Is Nothing, New DockPanelSkin(), t.Skin)
        End Function

        Friend Shared Sub Fill(g As Graphics, r As Rectangle, gradient As DockPanelGradient)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            If gradient Is Nothing Then
                g.FillRectangle(SystemBrushes.Control, r)
            ElseIf gradient.StartColor = gradient.EndColor Then
                Using b As New SolidBrush(gradient.StartColor)
                    g.FillRectangle(b, r)
                End Using
            Else
                Using b As New LinearGradientBrush(r, gradient.StartColor, gradient.EndColor, gradient.LinearGradientMode)
                    g.FillRectangle(b, r)
                End Using
            End If
        End Sub

        Friend Shared Function TextColor(gradient As TabGradient) As Color
            Return If(gradient Is Nothing, SystemColors.ControlText, gradient.TextColor)
        End Function

        Friend Shared Function TabText(content As IDockContent) As String
            Return If(content Is Nothing, "", If(content.DockHandler.TabText, ""))
        End Function
    End Class

    ' One object that is every factory the theme hands to DockPanelSuite.
    Friend Class SkinFactories
        Implements DockPanelExtender.IAutoHideStripFactory, DockPanelExtender.IAutoHideWindowFactory,
            DockPanelExtender.IDockIndicatorFactory, DockPanelExtender.IDockOutlineFactory,
            DockPanelExtender.IDockPaneCaptionFactory, DockPanelExtender.IDockPaneFactory,
            DockPanelExtender.IDockPaneSplitterControlFactory, DockPanelExtender.IDockPaneStripFactory,
            DockPanelExtender.IDockWindowFactory, DockPanelExtender.IFloatWindowFactory,
            DockPanelExtender.IPaneIndicatorFactory, DockPanelExtender.IPanelIndicatorFactory,
            DockPanelExtender.IWindowSplitterControlFactory

        Public Function CreateAutoHideStrip(panel As DockPanel) As AutoHideStripBase Implements DockPanelExtender.IAutoHideStripFactory.CreateAutoHideStrip
            Return New SkinAutoHideStrip(panel)
        End Function

        Public Function CreateAutoHideWindow(panel As DockPanel) As DockPanel.AutoHideWindowControl Implements DockPanelExtender.IAutoHideWindowFactory.CreateAutoHideWindow
            Return New SkinAutoHideWindow(panel)
        End Function

        Public Function CreateDockIndicator(handler As DockPanel.DockDragHandler) As DockPanel.DockDragHandler.DockIndicator Implements DockPanelExtender.IDockIndicatorFactory.CreateDockIndicator
            Return New SkinDockIndicator(handler)
        End Function

        Public Function CreateDockOutline() As DockOutlineBase Implements DockPanelExtender.IDockOutlineFactory.CreateDockOutline
            Return New SkinDockOutline()
        End Function

        Public Function CreateDockPaneCaption(pane As DockPane) As DockPaneCaptionBase Implements DockPanelExtender.IDockPaneCaptionFactory.CreateDockPaneCaption
            Return New SkinPaneCaption(pane)
        End Function

        Public Function CreateDockPane(content As IDockContent, previousPane As DockPane, alignment As DockAlignment, proportion As Double, show As Boolean) As DockPane Implements DockPanelExtender.IDockPaneFactory.CreateDockPane
            Return New SkinDockPane(content, previousPane, alignment, proportion, show)
        End Function

        Public Function CreateDockPane(content As IDockContent, visibleState As DockState, show As Boolean) As DockPane Implements DockPanelExtender.IDockPaneFactory.CreateDockPane
            Return New SkinDockPane(content, visibleState, show)
        End Function

        Public Function CreateDockPane(content As IDockContent, floatWindow As FloatWindow, show As Boolean) As DockPane Implements DockPanelExtender.IDockPaneFactory.CreateDockPane
            Return New SkinDockPane(content, floatWindow, show)
        End Function

        Public Function CreateDockPane(content As IDockContent, floatWindowBounds As Rectangle, show As Boolean) As DockPane Implements DockPanelExtender.IDockPaneFactory.CreateDockPane
            Return New SkinDockPane(content, floatWindowBounds, show)
        End Function

        Public Function CreateSplitterControl(pane As DockPane) As DockPane.SplitterControlBase Implements DockPanelExtender.IDockPaneSplitterControlFactory.CreateSplitterControl
            Return New SkinPaneSplitter(pane)
        End Function

        Public Function CreateDockPaneStrip(pane As DockPane) As DockPaneStripBase Implements DockPanelExtender.IDockPaneStripFactory.CreateDockPaneStrip
            Return New SkinPaneStrip(pane)
        End Function

        Public Function CreateDockWindow(dockPanel As DockPanel, dockState As DockState) As DockWindow Implements DockPanelExtender.IDockWindowFactory.CreateDockWindow
            Return New SkinDockWindow(dockPanel, dockState)
        End Function

        Public Function CreateFloatWindow(dockPanel As DockPanel, pane As DockPane) As FloatWindow Implements DockPanelExtender.IFloatWindowFactory.CreateFloatWindow
            Return New SkinFloatWindow(dockPanel, pane)
        End Function

        Public Function CreateFloatWindow(dockPanel As DockPanel, pane As DockPane, bounds As Rectangle) As FloatWindow Implements DockPanelExtender.IFloatWindowFactory.CreateFloatWindow
            Return New SkinFloatWindow(dockPanel, pane, bounds)
        End Function

        ''' <summary>
        ''' The theme argument is ignored here, so the pane indicator never reads images or colours
        ''' from the theme passed in, unlike the theme packages, whose pane indicators are built
        ''' from that theme.
        ''' </summary>
        Public Function CreatePaneIndicator(theme As ThemeBase) As DockPanel.IPaneIndicator Implements DockPanelExtender.IPaneIndicatorFactory.CreatePaneIndicator
            Return New SkinPaneIndicator()
        End Function

        ''' <summary>
        ''' Only the dock style is passed on and the theme argument is ignored, unlike the theme
        ''' packages, whose panel indicators take that theme and draw from it.
        ''' </summary>
        Public Function CreatePanelIndicator(style As DockStyle, theme As ThemeBase) As DockPanel.IPanelIndicator Implements DockPanelExtender.IPanelIndicatorFactory.CreatePanelIndicator
            Return New SkinPanelIndicator(style)
        End Function

        Public Function CreateSplitterControl(host As ISplitterHost) As SplitterBase Implements DockPanelExtender.IWindowSplitterControlFactory.CreateSplitterControl
            Return New SkinWindowSplitter(host)
        End Function
    End Class

    ' Panes and windows: DockPanelSuite's own behaviour, made through the theme's factories.
    Friend Class SkinDockPane
        Inherits DockPane

        Public Sub New(content As IDockContent, previousPane As DockPane, alignment As DockAlignment, proportion As Double, show As Boolean)
            MyBase.New(content, previousPane, alignment, proportion, show)
        End Sub

        Public Sub New(content As IDockContent, visibleState As DockState, show As Boolean)
            MyBase.New(content, visibleState, show)
        End Sub

        Public Sub New(content As IDockContent, floatWindow As FloatWindow, show As Boolean)
            MyBase.New(content, floatWindow, show)
        End Sub

        Public Sub New(content As IDockContent, floatWindowBounds As Rectangle, show As Boolean)
            MyBase.New(content, floatWindowBounds, show)
        End Sub
    End Class

    Friend Class SkinDockWindow
        Inherits DockWindow

        Public Sub New(dockPanel As DockPanel, dockState As DockState)
            MyBase.New(dockPanel, dockState)
        End Sub
    End Class

    ' The window that slides out of an auto-hide strip: the pane, and a splitter on its inner edge.
    Friend Class SkinAutoHideWindow
        Inherits DockPanel.AutoHideWindowControl

        Public Sub New(panel As DockPanel)
            MyBase.New(panel)
        End Sub

        Protected Overrides ReadOnly Property DisplayingRectangle As Rectangle
            Get
                Dim r = ClientRectangle
                Dim s = DockPanel.Theme.Measures.AutoHideSplitterSize
                Select Case DockState
                    Case DockState.DockLeftAutoHide : r.Width -= s
                    Case DockState.DockRightAutoHide : r = New Rectangle(s, 0, r.Width - s, r.Height)
                    Case DockState.DockTopAutoHide : r.Height -= s
                    Case DockState.DockBottomAutoHide : r = New Rectangle(0, s, r.Width, r.Height - s)
                End Select
                Return r
            End Get
        End Property

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            Dim r = DisplayingRectangle
            If m_splitter IsNot Nothing Then
                Select Case DockState
                    Case DockState.DockLeftAutoHide : m_splitter.Bounds = New Rectangle(r.Right, 0, Width - r.Width, Height)
                    Case DockState.DockRightAutoHide : m_splitter.Bounds = New Rectangle(0, 0, r.Left, Height)
                    Case DockState.DockTopAutoHide : m_splitter.Bounds = New Rectangle(0, r.Bottom, Width, Height - r.Height)
                    Case DockState.DockBottomAutoHide : m_splitter.Bounds = New Rectangle(0, 0, Width, r.Top)
                End Select
            End If
            If ActivePane IsNot Nothing Then ActivePane.Bounds = r
            MyBase.OnLayout(levent)
        End Sub
    End Class

    Friend Class SkinFloatWindow
        Inherits FloatWindow

        Public Sub New(dockPanel As DockPanel, pane As DockPane)
            MyBase.New(dockPanel, pane)
        End Sub

        Public Sub New(dockPanel As DockPanel, pane As DockPane, bounds As Rectangle)
            MyBase.New(dockPanel, pane, bounds)
        End Sub
    End Class

End Namespace

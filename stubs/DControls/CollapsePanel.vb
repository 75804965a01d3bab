' Stands in for DControls.CollapsePanel and CollapsPanel, which can't be had. Working replacement:
' a panel with a header bar; clicking the header folds the panel to the header and back.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace DControls

    Public Class CollapsePanel
        Inherits Panel

        Private _collapsed As Boolean
        Private _headerText As String = ""
        Private _headerHeight As Single = 15
        Private expandedHeight As Integer

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Property HeaderColorDown As Color = SystemColors.ControlDark
        Public Property HeaderColorUp As Color = SystemColors.ControlDark
        Public Property HeaderFontColor As Color = SystemColors.ControlText

        Public Property HeaderText As String
            Get
                Return _headerText
            End Get
            Set(value As String)
                _headerText = value : Invalidate()
            End Set
        End Property

        Public Property HeaderHeight As Single
            Get
                Return _headerHeight
            End Get
            Set(value As Single)
                _headerHeight = value
                PerformLayout()
                Invalidate()
            End Set
        End Property

        ''' <summary>Folds the panel to its header (True) or opens it again (False).</summary>
        Public Property Collapsed As Boolean
            Get
                Return _collapsed
            End Get
            Set(value As Boolean)
                If _collapsed = value Then Return
                If value Then
                    expandedHeight = Height
                    _collapsed = True
                    Height = HeaderPixels
                Else
                    _collapsed = False
                    If expandedHeight > HeaderPixels Then Height = expandedHeight
                End If
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property HeaderPixels As Integer
            Get
                Return Math.Max(1, CInt(Math.Ceiling(_headerHeight)))
            End Get
        End Property

        ''' <summary>Docked children are laid out below the header.</summary>
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim r As Rectangle = MyBase.DisplayRectangle
                Return New Rectangle(r.X, r.Y + HeaderPixels, r.Width, Math.Max(0, r.Height - HeaderPixels))
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim header As New Rectangle(0, 0, Width, HeaderPixels)
            If header.Width > 0 Then
                Using b As New LinearGradientBrush(header, HeaderColorUp, HeaderColorDown, LinearGradientMode.Vertical)
                    e.Graphics.FillRectangle(b, header)
                End Using
            End If
            TextRenderer.DrawText(e.Graphics, If(_collapsed, "+ ", "- ") & _headerText, Font, header, HeaderFontColor,
                                  TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button = MouseButtons.Left AndAlso e.Y < HeaderPixels Then Collapsed = Not _collapsed
        End Sub

    End Class

    ''' <summary>The same panel under its other name.</summary>
    Public Class CollapsPanel
        Inherits CollapsePanel
    End Class

End Namespace

' Draws a grid of cells, each standing for one position in a flat index counted row by row.
' Outside code switches cells on and gives the first 256 cells an id number, which is shown inside
' the cell. SetLEDState and the public NetDMXUniverseID array are written from outside, and
' OnPaint reads both along with the size, spacing and colour properties. GetCellAtPoint maps a
' mouse position back onto the same row-major index. The States array must be sized by
' UpdateLEDCount before either is used, which the constructor and both count setters do.
Imports V3D
Imports System.Drawing.Drawing2D

Public Class UniverseActivityView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' User painting, all painting in WM_PAINT and optimized double buffering keep redraws
        ' flicker-free, and ResizeRedraw repaints the whole control whenever it is resized.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)

        ' Sizes States for the default 16 by 16 grid; until this runs the array is Nothing and
        ' SetLEDState or OnPaint would fail.
        UpdateLEDCount()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' On/off flag per cell, indexed row * LedCount_Horizontal + column.
    ''' </summary>
    Private States() As Boolean

    Private LedCount_Horizontal_V As Integer = 16
    Private LedCount_Vertical_V As Integer = 16
    ''' <summary>
    ''' Id shown in the lower right of cells 0 to 255, one entry per cell; the values come from code
    ''' outside this class.
    ''' </summary>
    Public NetDMXUniverseID(255) As Integer

    Private Sub UpdateLEDCount()
        ' With defaults, 16 + 16 * 16 = 272, so ReDim gives indices 0 to 272, which covers the
        ' highest cell index 16 * 16 - 1 = 255.
        Dim Dim_V = LedCount_Horizontal_V + LedCount_Vertical_V * LedCount_Horizontal_V
        ' ReDim without Preserve clears every flag to False, so changing either count drops all
        ' current states.
        ReDim States(Dim_V)
    End Sub

#Region "Property's"

    Private _Color_LedStateOn As Color = Color.FromArgb(0, 255, 0)
    Property Color_LedStateOn() As Color
        Get
            Return _Color_LedStateOn
        End Get
        Set(ByVal Value As Color)
            _Color_LedStateOn = Value
        End Set
    End Property

    Private _Color_LedStateOff As Color = Color.FromArgb(0, 30, 0)
    Property Color_LedStateOff() As Color
        Get
            Return _Color_LedStateOff
        End Get
        Set(ByVal Value As Color)
            _Color_LedStateOff = Value
        End Set
    End Property

    ''' <summary>
    ''' Pen colour for each cell's outline.
    ''' </summary>
    Private _Color_LedBorder As Color = Color.FromArgb(20, 20, 20)
    Property Color_LedBorder() As Color
        Get
            Return _Color_LedBorder
        End Get
        Set(ByVal Value As Color)
            _Color_LedBorder = Value
        End Set
    End Property

    ''' <summary>
    ''' Colour of the 1-based cell number; the universe id is drawn with the system highlight brush
    ''' instead.
    ''' </summary>
    Private _Color_Text As Color = Color.White
    Property Color_Text() As Color
        Get
            Return _Color_Text
        End Get
        Set(ByVal Value As Color)
            _Color_Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The size and spacing setters do not repaint; OnPaint and GetCellAtPoint pick up new values
    ''' the next time they run.
    ''' </summary>
    Private _LED_Width As Integer = 24
    Property LED_Width() As Integer
        Get
            Return _LED_Width
        End Get
        Set(ByVal Value As Integer)
            _LED_Width = Value
        End Set
    End Property

    Private _LED_Height As Integer = 6
    Property LED_Height() As Integer
        Get
            Return _LED_Height
        End Get
        Set(ByVal Value As Integer)
            _LED_Height = Value
        End Set
    End Property

    Private _LED_Distance_X As Integer = 5
    Property LED_Distance_X() As Integer
        Get
            Return _LED_Distance_X
        End Get
        Set(ByVal Value As Integer)
            _LED_Distance_X = Value
        End Set
    End Property

    Private _LED_Distance_Y As Integer = 5
    Property LED_Distance_Y() As Integer
        Get
            Return _LED_Distance_Y
        End Get
        Set(ByVal Value As Integer)
            _LED_Distance_Y = Value
        End Set
    End Property

    Private _IndexVisible As Boolean = True
    Property IndexVisible As Boolean
        Get
            Return _IndexVisible
        End Get
        Set(value As Boolean)
            _IndexVisible = value
        End Set
    End Property

    Property LedCount_Horizontal As Integer
        Get
            Return LedCount_Horizontal_V
        End Get
        Set(Value As Integer)
            LedCount_Horizontal_V = Value
            UpdateLEDCount()
            ' Repaints with the new grid, whose states were just reset.
            Invalidate()
        End Set
    End Property

    Property LedCount_Vertical As Integer
        Get
            Return LedCount_Vertical_V
        End Get
        Set(Value As Integer)
            LedCount_Vertical_V = Value
            UpdateLEDCount()
            Invalidate()
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Throws for an index outside States. It does not repaint, so the new state shows at the next
    ''' paint.
    ''' </summary>
    Sub SetLEDState(index As Integer, active As Boolean)
        States(index) = active
    End Sub

    Public Function GetCellAtPoint(ByVal Location As Point) As Integer
        ' Total grid extent is count times cell pitch minus the trailing gap: with defaults 16 *
        ' (24 + 5) - 5 = 459 pixels wide and 16 * (6 + 5) - 5 = 171 high.
        Dim w As Integer = LedCount_Horizontal_V * (LED_Width + LED_Distance_X) - LED_Distance_X
        Dim h As Integer = LedCount_Vertical_V * (LED_Height + LED_Distance_Y) - LED_Distance_Y
        Dim r As New Rectangle(0, 0, w, h)

        ' Floating-point scale from pixels to cells; with defaults X = 100 gives Int(16 / 459 *
        ' 100) = Int(3.49) = 3.
        Dim column As Integer = CInt(Int(LedCount_Horizontal / r.Width * Location.X))
        Dim row As Integer = CInt(Int(LedCount_Vertical / r.Height * Location.Y))

        ' Points left of or above the grid clamp to the first column or row, and points past the
        ' end clamp to the last, so any location yields a cell inside the grid.
        If column < 0 Then column = 0
        If row < 0 Then row = 0

        If column > LedCount_Horizontal - 1 Then column = LedCount_Horizontal - 1
        If row > LedCount_Vertical - 1 Then row = LedCount_Vertical - 1

        ' One dimensional array index

        Return row * LedCount_Horizontal + column
    End Function

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)

        ' Fixed translucent white (alpha 100) laid over active cells, so the bevel and labels stay
        ' visible beneath it.
        Dim BrushLedStateOn As New SolidBrush(Color.FromArgb(100, Color.FromArgb(255, 255, 255)))
        Dim BrushTextColor As New SolidBrush(Color_Text)
        Dim penLedBorder As New Pen(Color_LedBorder)

        Dim ch As StringFormat = New StringFormat
        ch.LineAlignment = StringAlignment.Far
        ch.Alignment = StringAlignment.Far

        Dim ActualX As Integer = 0
        Dim ActualY As Integer = 0

        Dim Index As Integer = 0

        ' Walks rows, then columns, keeping ActualX and ActualY as the running top-left corner of
        ' the current cell.
        For nY As Integer = 0 To LedCount_Vertical_V - 1
            For nX As Integer = 0 To LedCount_Horizontal_V - 1
                Index = nX + nY * LedCount_Horizontal_V

                ' Cell 255 is skipped before the x advance, so it is left blank and any later
                ' cells in its row move left by one pitch; in the default 16 by 16 grid it is the
                ' last cell, so none follow.
                If Index = 255 Then
                    Continue For
                End If

                Dim X As Integer = ActualX
                Dim Y As Integer = ActualY

                Dim LedRect As New Rectangle(X, Y, LED_Width, LED_Height)

                If Index <= States.Count - 1 Then
                    e.Graphics.DrawRectangle(penLedBorder, LedRect)

                    ' Two triangles split the cell along its diagonal, the upper-left half dark
                    ' and the lower-right half light, giving a sunken look.
                    Dim P1 As Point() = {New Point(LedRect.Left, LedRect.Top), New Point(LedRect.Right, LedRect.Top), New Point(LedRect.Left, LedRect.Bottom)}
                    Dim P2 As Point() = {New Point(LedRect.Right, LedRect.Top), New Point(LedRect.Right, LedRect.Bottom), New Point(LedRect.Left, LedRect.Bottom)}

                    e.Graphics.FillPolygon(SystemBrushes.ControlDarkDark, P1)
                    e.Graphics.FillPolygon(SystemBrushes.ControlLight, P2)

                    If _IndexVisible = True AndAlso Index <= NetDMXUniverseID.Length - 1 Then
                        ' Only cell indices 0 to 255 have an entry here. Cells with a higher index
                        ' show no numbers.
                        Dim NetDMXId As Integer = NetDMXUniverseID(Index)

                        ' Cell number shown 1-based in the upper left.
                        Dim StrLeft As String = (Index + 1).ToString

                        Dim StrRight As String = NetDMXId.ToString

                        ' Measured so the id can be right- and bottom-aligned inside the cell with
                        ' a 1 pixel margin.
                        Dim SizeOfRight As SizeF = e.Graphics.MeasureString(StrRight, Globals.Fonts.VerySmalFont)

                        e.Graphics.DrawString(StrLeft, Globals.Fonts.VerySmalFont, BrushTextColor, New Point(LedRect.Left + 5, LedRect.Top + 2))
                        e.Graphics.DrawString(StrRight, Globals.Fonts.VerySmalFont, SystemBrushes.Highlight, New Point(CInt(LedRect.Right - SizeOfRight.Width - 1), CInt(LedRect.Bottom - SizeOfRight.Height - 1)))
                    End If

                    ' Drawn last so the highlight tints the bevel and both labels.
                    If States(Index) = True Then
                        e.Graphics.FillRectangle(BrushLedStateOn, LedRect)
                    End If
                End If

                ActualX += LED_Width
                ActualX += LED_Distance_X
            Next

            ' The next row starts at the left edge, one row pitch lower.
            ActualX = 0
            ActualY += LED_Height
            ActualY += LED_Distance_Y
        Next

        ' Only the objects created in this method are disposed; the system brushes belong to the
        ' framework.
        BrushLedStateOn.Dispose()
        BrushTextColor.Dispose()
        penLedBorder.Dispose()
        ch.Dispose()
    End Sub

End Class

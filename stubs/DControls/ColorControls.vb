' Stands in for DControls.ColorSlider, ColorGridTable and PopupColorPickerEditor, which can't be
' had. Working replacement: a gradient slider for a byte value, a grid of colour cells, and a
' palette the user picks a colour from.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace DControls

    ''' <summary>A 0..255 slider drawn as a gradient from StartColor to EndColor with a pin at the value.</summary>
    Public Class ColorSlider
        Inherits Control

        ''' <summary>Raised when the user moves the pin.</summary>
        Public Event OnValueChanged(byt As Byte)

        Private _value As Byte
        Private _startColor As Color = Color.Black
        Private _endColor As Color = Color.White
        Private dragging As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(30, 100)
        End Sub

        Public Property Orientation As Orientation = Orientation.Vertical
        Public Property PinColor As Color = SystemColors.Highlight
        Public Property PinHeight As Integer = 8

        Public Property Value As Byte
            Get
                Return _value
            End Get
            Set(value As Byte)
                If _value <> value Then _value = value : Invalidate()
            End Set
        End Property

        ''' <summary>Colour at value 0.</summary>
        Public Property StartColor As Color
            Get
                Return _startColor
            End Get
            Set(value As Color)
                _startColor = value : Invalidate()
            End Set
        End Property

        ''' <summary>Colour at value 255.</summary>
        Public Property EndColor As Color
            Get
                Return _endColor
            End Get
            Set(value As Color)
                _endColor = value : Invalidate()
            End Set
        End Property

        Private ReadOnly Property Vertical As Boolean
            Get
                Return Orientation = Orientation.Vertical
            End Get
        End Property

        Private ReadOnly Property Travel As Integer
            Get
                Return Math.Max(1, If(Vertical, Height, Width) - PinHeight)
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim bar As Rectangle = If(Vertical, New Rectangle(PinHeight \ 2, PinHeight \ 2, Math.Max(1, Width - PinHeight), Travel),
                                               New Rectangle(PinHeight \ 2, PinHeight \ 2, Travel, Math.Max(1, Height - PinHeight)))
            ' Vertical: value 0 at the bottom; horizontal: value 0 at the left.
            Using b As New LinearGradientBrush(bar, If(Vertical, _endColor, _startColor), If(Vertical, _startColor, _endColor),
                                               If(Vertical, LinearGradientMode.Vertical, LinearGradientMode.Horizontal))
                g.FillRectangle(b, bar)
            End Using
            g.DrawRectangle(SystemPens.ControlDark, bar)
            Dim pos As Integer = CInt(_value / 255.0 * Travel)
            Using p As New Pen(PinColor, 2)
                If Vertical Then
                    g.DrawRectangle(p, 1, Height - PinHeight - pos, Width - 3, PinHeight - 1)
                Else
                    g.DrawRectangle(p, pos, 1, PinHeight - 1, Height - 3)
                End If
            End Using
        End Sub

        Private Sub UserSetValueAt(p As Point)
            Dim f As Double = If(Vertical, (Height - PinHeight \ 2 - p.Y) / CDbl(Travel), (p.X - PinHeight \ 2) / CDbl(Travel))
            Dim v As Byte = CByte(Math.Max(0, Math.Min(255, Math.Round(f * 255))))
            If v = _value Then Return
            _value = v
            Invalidate()
            RaiseEvent OnValueChanged(v)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left Then dragging = True : UserSetValueAt(e.Location)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If dragging Then UserSetValueAt(e.Location)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            dragging = False
            MyBase.OnMouseUp(e)
        End Sub

    End Class

    ''' <summary>NumCellsX by NumCellsY colour cells filling the control; empty cells hold Color.Empty.</summary>
    Public Class ColorGridTable
        Inherits Control

        ''' <summary>Raised when the user clicks a cell that holds a colour.</summary>
        Public Event OnColorCellClick(sender As Object, a_color As Color)

        Private cells(9, 1) As Color

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(340, 34)
        End Sub

        Public Property NumCellsX As Integer
            Get
                Return cells.GetLength(0)
            End Get
            Set(value As Integer)
                ResizeGrid(value, NumCellsY)
            End Set
        End Property

        Public Property NumCellsY As Integer
            Get
                Return cells.GetLength(1)
            End Get
            Set(value As Integer)
                ResizeGrid(NumCellsX, value)
            End Set
        End Property

        Private Sub ResizeGrid(nx As Integer, ny As Integer)
            nx = Math.Max(1, nx) : ny = Math.Max(1, ny)
            Dim n(nx - 1, ny - 1) As Color
            For x As Integer = 0 To Math.Min(nx, cells.GetLength(0)) - 1
                For y As Integer = 0 To Math.Min(ny, cells.GetLength(1)) - 1
                    n(x, y) = cells(x, y)
                Next
            Next
            cells = n
            Invalidate()
        End Sub

        Private Function Inside(x As Integer, y As Integer) As Boolean
            Return x >= 0 AndAlso y >= 0 AndAlso x < NumCellsX AndAlso y < NumCellsY
        End Function

        ''' <summary>Puts colour c into cell x, y; outside the grid nothing happens.</summary>
        Public Sub WriteColor(x As Integer, y As Integer, c As Color)
            If Inside(x, y) Then cells(x, y) = c : Invalidate()
        End Sub

        ''' <summary>The colour of cell x, y; Color.Empty for an empty cell or one outside the grid.</summary>
        Public Function GetColorFromCell(x As Integer, y As Integer) As Color
            If Inside(x, y) Then Return cells(x, y)
            Return Color.Empty
        End Function

        Private Function CellRect(x As Integer, y As Integer) As Rectangle
            Dim w As Double = Width / NumCellsX, h As Double = Height / NumCellsY
            Return Rectangle.FromLTRB(CInt(x * w), CInt(y * h), CInt((x + 1) * w), CInt((y + 1) * h))
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For x As Integer = 0 To NumCellsX - 1
                For y As Integer = 0 To NumCellsY - 1
                    Dim r As Rectangle = CellRect(x, y)
                    r.Inflate(-1, -1)
                    If Not cells(x, y).IsEmpty Then
                        Using b As New SolidBrush(cells(x, y))
                            e.Graphics.FillRectangle(b, r)
                        End Using
                    End If
                    e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
                Next
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left OrElse Width = 0 OrElse Height = 0 Then Return
            Dim x As Integer = e.X * NumCellsX \ Width, y As Integer = e.Y * NumCellsY \ Height
            If Inside(x, y) AndAlso Not cells(x, y).IsEmpty Then RaiseEvent OnColorCellClick(Me, cells(x, y))
        End Sub

    End Class

    ''' <summary>A swatch of the selected colour over a palette; clicking a palette cell picks it, a
    ''' double-click on the swatch opens the colour dialog.</summary>
    Public Class PopupColorPickerEditor
        Inherits Control

        ''' <summary>Raised when the user picks a colour.</summary>
        Public Event OnChangeColor(sender As Object, e As EventArgs)

        Private Const Columns As Integer = 12
        Private Const Rows As Integer = 5
        Private Const SwatchHeight As Integer = 24
        Private _selectedColor As Color = Color.White

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw, True)
            Size = New Size(216, 120)
        End Sub

        Public Property SelectedColor As Color
            Get
                Return _selectedColor
            End Get
            Set(value As Color)
                _selectedColor = value : Invalidate()
            End Set
        End Property

        ''' <summary>Palette colour of a cell: a grey row on top, then hues at falling brightness.</summary>
        Private Shared Function PaletteColor(col As Integer, row As Integer) As Color
            If row = 0 Then
                Dim v As Integer = CInt(255 * col / (Columns - 1))
                Return Color.FromArgb(v, v, v)
            End If
            Dim brightness As Double = 1.0 - (row - 1) * 0.22
            Dim h As Double = col * 360.0 / Columns / 60.0
            Dim i As Integer = CInt(Math.Floor(h)) Mod 6
            Dim f As Double = h - Math.Floor(h)
            Dim rgb() As Double
            Select Case i
                Case 0 : rgb = {1, f, 0}
                Case 1 : rgb = {1 - f, 1, 0}
                Case 2 : rgb = {0, 1, f}
                Case 3 : rgb = {0, 1 - f, 1}
                Case 4 : rgb = {f, 0, 1}
                Case Else : rgb = {1, 0, 1 - f}
            End Select
            Return Color.FromArgb(CInt(rgb(0) * 255 * brightness), CInt(rgb(1) * 255 * brightness), CInt(rgb(2) * 255 * brightness))
        End Function

        Private Function CellRect(col As Integer, row As Integer) As Rectangle
            Dim w As Double = Width / Columns, h As Double = Math.Max(1, Height - SwatchHeight) / Rows
            Return Rectangle.FromLTRB(CInt(col * w), SwatchHeight + CInt(row * h), CInt((col + 1) * w), SwatchHeight + CInt((row + 1) * h))
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim swatch As New Rectangle(1, 1, Math.Max(1, Width - 3), SwatchHeight - 3)
            Using b As New SolidBrush(_selectedColor)
                g.FillRectangle(b, swatch)
            End Using
            g.DrawRectangle(SystemPens.ControlDark, swatch)
            Dim text As String = String.Format("{0}, {1}, {2}", _selectedColor.R, _selectedColor.G, _selectedColor.B)
            TextRenderer.DrawText(g, text, Font, swatch, If(_selectedColor.GetBrightness() >= 0.5, Color.Black, Color.White),
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            For c As Integer = 0 To Columns - 1
                For r As Integer = 0 To Rows - 1
                    Using b As New SolidBrush(PaletteColor(c, r))
                        g.FillRectangle(b, CellRect(c, r))
                    End Using
                Next
            Next
        End Sub

        Private Sub UserPick(c As Color)
            _selectedColor = c
            Invalidate()
            RaiseEvent OnChangeColor(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left OrElse e.Y < SwatchHeight Then Return
            For c As Integer = 0 To Columns - 1
                For r As Integer = 0 To Rows - 1
                    If CellRect(c, r).Contains(e.Location) Then UserPick(PaletteColor(c, r)) : Return
                Next
            Next
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            If e.Y >= SwatchHeight Then Return
            Using dlg As New ColorDialog With {.Color = _selectedColor, .FullOpen = True}
                If dlg.ShowDialog(Me) = DialogResult.OK Then UserPick(dlg.Color)
            End Using
        End Sub

    End Class

End Namespace

' Draws one DMX universe of 512 channels as a grid of numbered cells, 48 by 16 pixels, and colours
' each patched cell from the first source stacked on its channel. OnPaint does all the work: it
' picks vertical or horizontal scrolling, sizes the scroll bars and draws the visible cells. While
' drawing, it records which channel lies under the last mouse position. The mouse handlers store
' that position, repaint and raise MoveOverChannel. GetChannelAtPosition reads the column and row
' counts and scroll offsets left by the most recent paint, so it only gives sensible results after
' a paint has run.
Imports System.Drawing.Drawing2D
Public Class DMXPatchingGrid
    Private tprogrammerTools As V3D.TProgrammerTools

    Public Event MoveOverChannel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal Channel As Integer)
    Private CellWidth As Single = 48
    Private CellHeight As Single = 32
    Private MyUniverse As Integer = 0
    Private CountX, CountY As Integer
    Private nsf As New StringFormat
    Private MousePosition As Point
    Private HoveredChannel As Integer
    Public GhostChannelList As New List(Of Integer)
    Public GhostOffset As Integer = 0
    Public DrawGhostChannels As Boolean = False
    Public InfoMode As InfoModes = InfoModes.DMXValue

    Public Enum InfoModes
        DMXValue
        ChannelName
        PatchID
    End Enum


    ''' <summary>
    ''' Reads Core.Session.Project, so a session with a project must exist when the control is
    ''' created.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        AllowDrop = True

        tprogrammerTools = Core.Session.Project.ProgrammerTools

    End Sub

    Public Sub Init()

    End Sub

    ''' <summary>
    ''' The setter ignores an unchanged value and repaints otherwise, so the cells show the channels
    ''' of the new universe.
    ''' </summary>
    Public Property DMXUniverse As Integer
        Get
            Return MyUniverse
        End Get
        Set(ByVal value As Integer)
            If value = MyUniverse Then Return
            MyUniverse = value
            Me.Invalidate()
        End Set
    End Property
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        If Core.Session Is Nothing Then Return

        ' The sizes are reset on every paint, so the field initial height of 32 never takes
        ' effect.
        CellWidth = 48
        CellHeight = 16


        Dim newCountX As Integer = Int(Me.Width / CellWidth)
        Dim newCountY As Integer = Int(Me.Height / CellHeight)

        Dim NeedsHScroll As Boolean = False
        Dim NeedsVScroll As Boolean = False
        ' When fewer than 512 cells fit, the grid scrolls vertically if more than one row fits,
        ' and otherwise runs as one horizontal strip. For example, 480×160 pixels holds 10×10 =
        ' 100 cells, which gives vertical scrolling.
        If newCountX * newCountY < 512 Then
            If newCountY > 1 Then
                NeedsVScroll = True
            Else
                NeedsHScroll = True
            End If
        End If

        VS1.Left = Me.Width - VS1.Width
        VS1.Top = 0
        VS1.Height = Me.Height - HS1.Height

        HS1.Top = Me.Height - HS1.Height
        HS1.Left = 0
        HS1.Width = Me.Width - VS1.Width

        VS1.Visible = NeedsVScroll
        HS1.Visible = NeedsHScroll


        Dim fWidth As Integer = Me.Width
        Dim fHeight As Integer = Me.Height
        If NeedsVScroll Then
            fWidth = Me.Width - VS1.Width - 2
        End If
        If NeedsHScroll Then
            fHeight = Me.Height - HS1.Height - 2
        End If
        If NeedsHScroll = False Then VS1.Height = Me.Height
        If NeedsVScroll = False Then HS1.Width = Me.Width

        ' The counts are taken again after the scroll bar's width or height has been removed from
        ' the drawable area.
        newCountX = Int(fWidth / CellWidth)
        newCountY = Int(fHeight / CellHeight)
        If NeedsHScroll Then
            Dim maxX As Integer = 512 - newCountX
            If maxX < 0 Then maxX = 0
            HS1.Maximum = maxX * CellWidth
            VS1.Value = 0
            ' In horizontal mode all 512 cells sit in one row, and HS1 scrolls by the pixels not
            ' shown, (512 − visible columns) × 48.
            newCountX = 512
        Else
            HS1.Value = 0
        End If
        If NeedsVScroll Then
            If newCountX < 1 Then newCountX = 1
            ' Needs enough rows for 512 cells at the current width. With 10 columns, 512/10 + 1
            ' gives 52 rows, so VS1.Maximum = 52×16 − fHeight + 16/3.
            newCountY = 512 / newCountX + 1
            Dim maxY As Integer = newCountY * CellHeight - fHeight
            If maxY < 0 Then maxY = 0
            VS1.Maximum = maxY + CellHeight / 3
            HS1.Value = 0
        Else
            VS1.Value = 0

        End If

        Dim DrawAll As Boolean = False
        ' While any fixture is post-selected, unselected fixtures are dimmed and the numbers of
        ' empty cells are drawn in the HotTrack colour.
        If Core.Session.Project.SelectionManager.PostSelectedFixtures.Count > 0 Then DrawAll = True

        Dim nsf As New StringFormat
        nsf.LineAlignment = StringAlignment.Center
        nsf.Alignment = StringAlignment.Center

        CountX = newCountX
        CountY = newCountY
        Dim Counter As Integer = 0
        For y = 0 To newCountY - 1
            For x = 0 To newCountX - 1

                ' Cells after the 512th are skipped, so the last row may be partly empty.
                If Counter > 511 Then GoTo SkipCell
                Dim dx As Integer = x * CellWidth - HS1.Value
                Dim dy As Integer = y * CellHeight - VS1.Value
                Dim CellBounds As New Rectangle(dx, dy, CellWidth, CellHeight)
                Dim IsVisble As Boolean = True
                If CellBounds.Bottom < 0 Then IsVisble = False
                If CellBounds.Top > e.Graphics.VisibleClipBounds.Height Then IsVisble = False
                If CellBounds.Right < 0 Then IsVisble = False
                If CellBounds.Left > e.Graphics.VisibleClipBounds.Width Then IsVisble = False


                Counter += 1
                ' Counter runs from 1 to 512 within the universe. For example, universe 1, cell 5
                ' gives channel 517.
                Dim calcChannel As Integer = MyUniverse * 512 + Counter
                If IsVisble Then

                    Dim myfix As V3D.TSource_DMX = Core.Session.Project.ChannelInfo.GetFirstSourceFromStack(calcChannel)

                    Dim FontColor As Color = System.Drawing.SystemColors.ControlLightLight
                    If Not myfix Is Nothing Then

                        Dim chCanStore As Boolean = tprogrammerTools.GetProgrammerChase.GetChannelCanStore(myfix)
                        ' The buffer index is zero-based, so channel n reads index n − 1.
                        Dim ChanOutput As Byte = V3D.DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(calcChannel - 1)
                        If ChanOutput > 0 Then FontColor = SystemColors.Highlight
                        ' Orange (storable in the programmer) takes precedence over the highlight
                        ' colour for a non-zero output.
                        If chCanStore Then FontColor = Color.Orange

                        Dim xRecangle As New Rectangle(CellBounds.Left, CellBounds.Top, CellBounds.Width, CellBounds.Height)

                        ' Shrinking each cell by 2 pixels per side leaves a 4-pixel gap between
                        ' neighbours. The background rectangles below widen by 4 on the side
                        ' facing another channel of the same fixture, so a fixture shows as one
                        ' continuous band.
                        xRecangle.Inflate(-2, -2)
                        Dim BackgroundColor As Color = myfix.MyFixture.PatchColor
                        Dim xPen As New Pen(Color.White)


                        If DrawAll And myfix.MyFixture.Selected = False Then
                            BackgroundColor = Scale(BackgroundColor, 0.6)
                            xPen.Color = Color.Gray
                        End If

                        If myfix.MyFixture.Selected Then
                            BackgroundColor = Color.FromArgb(180, BackgroundColor)
                            xPen.Color = Color.Red
                        End If


                        e.Graphics.DrawRectangle(SystemPens.ControlLight, xRecangle)
                        xPen.Dispose()


                        Dim hasRounded As Boolean = True
                        Dim backRec As New Rectangle
                        If IsFirstCell(myfix) Then
                            hasRounded = False
                            backRec = New Rectangle(xRecangle.Left, xRecangle.Top, xRecangle.Width + 4, xRecangle.Height)
                        End If
                        ' For a single-channel fixture both tests hold, and this later assignment
                        ' decides the rectangle.
                        If IsLastCell(myfix) Then
                            hasRounded = False
                            backRec = New Rectangle(xRecangle.Left - 4, xRecangle.Top, xRecangle.Width + 4, xRecangle.Height)
                        End If
                        If hasRounded Then
                            backRec = New Rectangle(xRecangle.Left - 4, xRecangle.Top, xRecangle.Width + 8, xRecangle.Height)
                        End If

                        Using backBrush As New SolidBrush(BackgroundColor)
                            e.Graphics.FillRectangle(backBrush, backRec)
                        End Using

                    End If

                    If DrawAll And myfix Is Nothing Then
                        e.Graphics.DrawString(Counter.ToString, Globals.Fonts.VerySmalFont, SystemBrushes.HotTrack, CellBounds, nsf)
                    Else
                        Using fontBrush As New SolidBrush(FontColor)
                            e.Graphics.DrawString(Counter.ToString, Globals.Fonts.VerySmalFont, fontBrush, CellBounds, nsf)
                        End Using
                    End If

                    ' This is the only place HoveredChannel is set, so it changes only when a
                    ' painted cell contains MousePosition.
                    If CellBounds.Contains(MousePosition) Then HoveredChannel = calcChannel

                    If DrawGhostChannels Then
                        ' The ghost list is compared against the shifted cell number. For example,
                        ' with GhostOffset 10, cell 13 is tinted yellow if 3 is in the list.
                        Dim ghostValue As Integer = Counter - GhostOffset
                        If GhostChannelList.IndexOf(ghostValue) > -1 Then
                            Using ghostBrush As New SolidBrush(Color.FromArgb(150, Color.Yellow))
                                e.Graphics.FillRectangle(ghostBrush, CellBounds)
                            End Using
                        End If

                    End If
                End If
SkipCell:
            Next
        Next
        nsf.Dispose()
    End Sub

    ''' <summary>
    ''' Treats a source as a fixture's first channel when either of its slots is 1.
    ''' </summary>
    Private Function IsFirstCell(ByVal fix As V3D.TSource_DMX) As Boolean

        Dim cV = fix.MyFixture.GetChannelRange
        If fix.Slot1 = 1 Or fix.Slot2 = 1 Then Return True
        Return False


    End Function

    ''' <summary>
    ''' Treats a source as a fixture's last channel when its highest slot equals the fixture's
    ''' channel range.
    ''' </summary>
    Private Function IsLastCell(ByVal fix As V3D.TSource_DMX) As Boolean
        Dim cV = fix.MyFixture.GetChannelRange
        If fix.GetMaxSlot = cV Then Return True
        Return False
    End Function

    Private Sub VS1_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles VS1.Scroll, HS1.Scroll
        Me.Invalidate()
    End Sub

    Private Sub DMXPatchingGrid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        MousePosition = e.Location
        Me.Invalidate()
        ' HoveredChannel is set by OnPaint, so the value raised here comes from the most recent
        ' completed paint, not from the Invalidate just requested.
        RaiseEvent MoveOverChannel(Me, e, HoveredChannel)

    End Sub

    Private Sub DMXPatchingGrid_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        If VS1.Visible Then
            ' A standard wheel notch of 120 moves 20 pixels. The result is clamped to the range 0
            ' to VS1.Maximum.
            Dim NewValue As Integer = VS1.Value - e.Delta / 6
            If NewValue < 0 Then NewValue = 0
            If NewValue > VS1.Maximum Then NewValue = VS1.Maximum
            VS1.Value = NewValue
            Me.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' The factor CountX/(CellWidth×CountX) reduces to 1/CellWidth when CountX is non-zero. For
    ''' example, point (100, 40) with no scrolling and 10 columns gives column 2, row 2, so the
    ''' result is 2×10 + 2 + 1 = 23. That is a 1-based position within the universe, without the
    ''' MyUniverse×512 offset.
    ''' </summary>
    Public Function GetChannelAtPosition(ByVal PosPoint As Point) As Integer

        Dim nx As Integer = Int(CountX / (CellWidth * CountX) * (PosPoint.X + HS1.Value))
        Dim ny As Integer = Int(CountY / (CellHeight * CountY) * (PosPoint.Y + VS1.Value))
        Return ny * CountX + nx + 1

    End Function

    Private Sub DMXPatchingGrid_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' Channel 0 signals that the pointer is no longer over any cell.
        RaiseEvent MoveOverChannel(Me, New MouseEventArgs(Windows.Forms.MouseButtons.None, 0, 0, 0, 0), 0)
    End Sub


    ''' <summary>
    ''' Multiplies each RGB component by the factor and returns an opaque colour. For example,
    ''' (200,100,50) at 0.6 becomes (120,60,30).
    ''' </summary>
    Private Function Scale(ByVal baseColor As Color, ByVal factor As Single) As Color
        Return Color.FromArgb(baseColor.R * factor, baseColor.G * factor, baseColor.B * factor)
    End Function
End Class

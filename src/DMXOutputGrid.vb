' Draws one DMX universe as 512 cells, each with its channel number, the current output value and
' the patch color of the channel's fixture. OnPaint picks vertical or horizontal scrolling when
' not every cell fits, offsets the cells by the scroll values and, as a side effect, stores the
' channel under the mouse in CurrentChannel. MouseMove reports that channel through
' MoveOverChannel, and a double click sends a typed level for it to the programmer as a fade
' command.
Option Strict Off
Option Explicit On

Imports Rentelin.Shared
Imports DevExpress.Utils
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports V3D

Public Class DMXOutputGrid

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call
    SetStyle(ControlStyles.AllPaintingInWmPaint + ControlStyles.ResizeRedraw + ControlStyles.UserPaint + ControlStyles.OptimizedDoubleBuffer, True)

    ' Taken once from the project that is current at construction, so a project must exist before
    ' the control is created.
    MyprogrammerTools = Core.Session.Project.ProgrammerTools

  End Sub

  ''' <summary>
  ''' Channel is the global 1-based number, Universe * 512 + cell index, or 0 after the mouse
  ''' leaves.
  ''' </summary>
  Public Event MoveOverChannel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal Channel As Integer)
  Private MyprogrammerTools As TProgrammerTools


  Dim BtW As Single = 48
  Dim btH As Single = 32
  Dim Universe As Integer = 0
  Dim stFormat As New StringFormat

  Dim MousePos As Point
  ''' <summary>
  ''' Written only by OnPaint when the mouse lies inside a drawn cell, and it keeps its last value
  ''' otherwise; MouseMove raises it before its own repaint runs, so the raised value comes from the
  ''' previous paint.
  ''' </summary>
  Dim CurrentChannel As Integer

  <LocalizedField()>
  Private Const Message01 As String = "Insert Dmx Value"

  Public Enum InfoModes
    DMXValue
    ChannelName
    PatchID
  End Enum

  Public InfoMode As InfoModes = InfoModes.DMXValue
  Public Sub Init()
  End Sub

  Public Property DMXUniverse() As Integer
    Get
      Return Universe
    End Get
    Set(ByVal Value As Integer)
      If Value <> Universe Then
        Universe = Value
        Invalidate()
      End If
    End Set
  End Property


  Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
    MyBase.OnPaint(e)

    ' The first pass decides the scroll mode: if not all 512 cells fit, several rows mean vertical
    ' scrolling, and a single row puts all 512 cells in one horizontal strip.
    Dim MyCols As Integer = CInt(Int(Width / BtW))
    Dim MyRows As Integer = CInt(Int(Height / btH))

    Dim useHScroll As Boolean = False
    Dim useVscroll As Boolean = False
    If MyCols * MyRows < 512 Then
      If MyRows > 1 Then
        useVscroll = True
      Else
        useHScroll = True
      End If
    End If

    VS1.Left = Width - VS1.Width
    VS1.Top = 0
    ' Each size is set once a paint: under Mono every change paints again.
    VS1.Height = If(useHScroll, Height - HS1.Height, Height)
    HS1.Top = Height - HS1.Height
    HS1.Left = 0
    HS1.Width = If(useVscroll, Width - VS1.Width, Width)

    VS1.Visible = useVscroll
    HS1.Visible = useHScroll

    Dim W1 As Integer = Width
    Dim H1 As Integer = Height
    ' The extra 2 pixels keep the cells clear of the bar; columns and rows are then counted again
    ' from the reduced area.
    If useVscroll Then W1 = Width - VS1.Width - 2
    If useHScroll Then H1 = Height - HS1.Height - 2

    MyCols = CInt(Int(W1 / BtW))
    MyRows = CInt(Int(H1 / btH))

    Dim t As Integer
    If useHScroll Then
      ' For example, 10 visible columns give a range of (512 - 10) * 48 = 24096 pixels.
      t = 512 - MyCols
      If t < 0 Then t = 0
      HS1.Maximum = CInt(t * BtW)
      VS1.Value = 0
      MyCols = 512
    End If

    If useVscroll Then
      ' With 8 columns this gives 65 rows of 32 pixels, so a 300 pixel high area gets a maximum of
      ' 2080 - 300 + 32/3, about 1791.
      MyRows = CInt(512 / MyCols + 1)
      t = CInt(MyRows * btH - H1)
      If t < 0 Then t = 0
      VS1.Maximum = CInt(t + btH / 3)
      HS1.Value = 0
    End If

    Dim stringFormat2 As New StringFormat
    stringFormat2.LineAlignment = StringAlignment.Far
    stringFormat2.Alignment = StringAlignment.Center

    Dim DMXChannel As Integer
    If Not Core.Session Is Nothing Then
      Dim MyBrush1 As New SolidBrush(Color.FromArgb(100, 100, 100))
      Dim MyBrush2 As New SolidBrush(SystemColors.ControlLightLight)
      Dim MyBrush3 As New SolidBrush(SystemColors.Highlight)
      Dim MyBrush4 As New SolidBrush(Color.Orange)
      ' i numbers the cells 1..512 row by row; any slots after 512 in the last row stay empty.
      Dim i As Integer = 0

      For CY As Integer = 0 To MyRows - 1
        For CX As Integer = 0 To MyCols - 1
          If i <= 511 Then
            Dim posX As Integer = CInt(CX * BtW - HS1.Value)
            Dim posY As Integer = CInt(CY * btH - VS1.Value)
            Dim rc1 As New Rectangle(posX, posY, BtW, btH)

            Dim rcIsInVisibleClipBounds As Boolean = True

            ' Cells outside the visible clip area are still counted but are neither drawn nor
            ' hit-tested.
            If rc1.Bottom < 0 Then rcIsInVisibleClipBounds = False
            If rc1.Top > e.Graphics.VisibleClipBounds.Height Then rcIsInVisibleClipBounds = False
            If rc1.Right < 0 Then rcIsInVisibleClipBounds = False
            If rc1.Left > e.Graphics.VisibleClipBounds.Width Then rcIsInVisibleClipBounds = False

            i += 1
            DMXChannel = Universe * 512 + i

            If rcIsInVisibleClipBounds Then
              e.Graphics.DrawRectangle(SystemPens.ControlLight, posX, posY, BtW, btH)

              rc1.Inflate(-2, -2)
              e.Graphics.DrawString(i.ToString, Globals.Fonts.VerySmalFont, MyBrush1, rc1, stFormat)

              ' The shrunk rectangle is tested, so the 2 pixel margin around each cell matches no
              ' channel.
              If rc1.Contains(MousePos) Then CurrentChannel = DMXChannel

              ' Channels with no source show only their number.
              Dim ts As TSource_DMX = Core.Session.Project.ChannelInfo.GetFirstSourceFromStack(DMXChannel)
              If Not ts Is Nothing Then
                Dim cancanstore As Boolean = MyprogrammerTools.GetProgrammerChase().GetChannelCanStore(ts)

                ' The buffer is indexed from 0, while channels are numbered from 1.
                Dim Value As Byte = DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(DMXChannel - 1)
                ' The default brush is used for 0 and highlight for any value above 0; orange
                ' overrides both when the programmer chase says the channel can be stored.
                Dim MyBrush As System.Drawing.Brush = MyBrush2
                If Value > 0 Then MyBrush = MyBrush3
                If cancanstore Then MyBrush = MyBrush4

                e.Graphics.DrawString(Value.ToString, Globals.Fonts.SmalFont, MyBrush, rc1, stringFormat2)

                'Patch Color 
                Dim PatchBar As New Rectangle(rc1.Left, rc1.Bottom - 3, rc1.Width, 3)
                Using PatchBrush As New SolidBrush(ts.MyFixture.PatchColor)
                  e.Graphics.FillRectangle(PatchBrush, PatchBar)
                End Using
                e.Graphics.DrawRectangle(SystemPens.ControlLight, PatchBar)

              End If
            End If
          End If
        Next
      Next

      MyBrush1.Dispose()
      MyBrush2.Dispose()
      MyBrush3.Dispose()
      MyBrush4.Dispose()
    End If
    stringFormat2.Dispose()
  End Sub

  Private Sub DMXOutput_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HS1.Scroll, VS1.Scroll
    Invalidate()
  End Sub

#Region "Mouse Events"

  Private Sub DMXOutputGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
  End Sub

  Private Sub DMXOutputGrid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
    MousePos = e.Location
    Me.Invalidate()
    RaiseEvent MoveOverChannel(Me, e, CurrentChannel)
  End Sub

  Private Sub DMXOutputGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
  End Sub

  Private Sub DMXOutputGrid_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick
    ' Channel 0, as after leaving the control, and channels above the configured maximum are
    ' ignored.
    If CurrentChannel < 1 Or CurrentChannel > Globals.GlobalSettings.setting_Globals.MaxDMXChannels Then Exit Sub

    Dim ts As TSource_DMX = Core.Session.Project.ChannelInfo.GetFirstSourceFromStack(CurrentChannel)
    If ts Is Nothing Then Exit Sub

    Dim eByte As Byte = DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(CurrentChannel - 1)
    Dim enmValue As String = ShowInputBox(Message01, "", CStr(eByte), False)
    ' An empty, non-numeric or out of 0..255 entry cancels without a message.
    If enmValue = "" Then Exit Sub
    If Not IsNumeric(enmValue) Then Exit Sub

    If Val(enmValue) < 0 Or Val(enmValue) > 255 Then Exit Sub

    eByte = CByte(Val(enmValue))

    ' The byte is scaled to a 0..1 level, for example 128 gives about 0.502.
    Dim sngValue As Single = (eByte / 255.0!)
    Dim cmds As New List(Of TFadeCommand)
    cmds.Add(New TFadeCommand(ts, TChaseChannel.FADE_VALUE_TYPES.LEVEL, sngValue, 0, Nothing, True))
    MyprogrammerTools.Programmer_FadeTo(cmds)
  End Sub

  Private Sub DMXOutputGrid_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
    If VS1.Visible = False Then Exit Sub
    ' A standard notch of 120 moves 20 pixels, upward for a positive delta, and the result is
    ' clamped to 0..Maximum.
    Dim t As Integer = CInt(VS1.Value - e.Delta / 6)
    If t < 0 Then t = 0
    If t > VS1.Maximum Then t = VS1.Maximum
    VS1.Value = t
    Invalidate()
  End Sub

  Private Sub DMXOutputGrid_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
    ' Nothing passed as an Integer arrives as 0.
    RaiseEvent MoveOverChannel(Me, New MouseEventArgs(Windows.Forms.MouseButtons.None, 0, 0, 0, 0), Nothing)
  End Sub
#End Region


End Class

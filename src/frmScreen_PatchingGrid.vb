''' <summary>
''' The patch of one DMX universe as a grid of its 512 channels (DMXPatchingGrid). The universe is
''' chosen above the grid; the channel under the pointer is shown beside it.
''' </summary>
Public Class frmScreen_PatchingGrid

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        AddHandler V3D.TEvent.DoPatchWasChanged, AddressOf RefreshGrid
        AddHandler V3D.TEvent.AfterSelectionChange, AddressOf RefreshGrid
        AddHandler V3D.TEvent.AfterPostSelectionChanged, AddressOf RefreshGrid
    End Sub

    Private Sub RefreshGrid(ByVal sender As Object)
        PatchingGrid.Invalidate()
    End Sub

    Private Sub frmScreen_PatchingGrid_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
    End Sub

    ''' <summary>
    ''' The box counts universes from 1, the grid from 0.
    ''' </summary>
    Private Sub nudUniverse_ValueChanged(sender As Object, e As EventArgs) Handles nudUniverse.ValueChanged
        PatchingGrid.DMXUniverse = CInt(nudUniverse.Value) - 1
    End Sub

    ''' <summary>
    ''' Channel is global and one-based; 0 means the pointer left the grid. Channel 1029 is shown
    ''' as 3.005.
    ''' </summary>
    Private Sub PatchingGrid_MoveOverChannel(sender As Object, e As MouseEventArgs, Channel As Integer) Handles PatchingGrid.MoveOverChannel
        If Channel <= 0 Then
            lblChannel.Text = ""
        Else
            lblChannel.Text = ((Channel - 1) \ 512 + 1).ToString & "." & ((Channel - 1) Mod 512 + 1).ToString("000")
        End If
    End Sub

    ''' <summary>
    ''' The engine's events are shared, so a disposed window (the layout reset makes new ones)
    ''' must stop listening.
    ''' </summary>
    Private Sub frmScreen_PatchingGrid_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler V3D.TEvent.DoPatchWasChanged, AddressOf RefreshGrid
        RemoveHandler V3D.TEvent.AfterSelectionChange, AddressOf RefreshGrid
        RemoveHandler V3D.TEvent.AfterPostSelectionChanged, AddressOf RefreshGrid
    End Sub

End Class

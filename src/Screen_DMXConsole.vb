' A DMX console screen that shows one vertical fader for each DMX data source of a single fixture
' and keeps the faders in step with the DMX buffer. A selection change picks the fixture,
' InitConsole rebuilds the faders, and UpdateConsole then reads their levels. Dragging a fader
' writes a byte to that source's slot. Right-clicking a fader offers the source's features, and
' choosing one applies its default value. Each fader's Tag holds its TSource_DMX, and every
' handler here depends on that link.
Imports V3D
Imports V3D.Objects

Public Class screen_DMXConsole


#Region "Screen"

    Private _CurrentFixture As TFixture
    Private IsDirty As Boolean = False

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Translator.TranslateForm(Me)

        AddHandler TEvent.AfterSelectionChange, AddressOf AfterSelectionChangeHandler
    End Sub

    Private Sub AfterSelectionChangeHandler(obj As Object)
        ' The first post-selected fixture wins, with the project's first fixture as the fallback;
        ' if both lists are empty, _CurrentFixture keeps its previous fixture.
        If CType(Core.Session.Project, TBaseProject).SelectionManager.PostSelectedFixtures.Count > 0 Then
            _CurrentFixture = CType(Core.Session.Project, TBaseProject).SelectionManager.PostSelectedFixtures.Values(0)
        ElseIf CType(Core.Session.Project, TBaseProject).AllFixtures.Count > 0 Then
            _CurrentFixture = CType(Core.Session.Project, TBaseProject).AllFixtures(0)
        End If
        InitConsole()
        UpdateConsole()
    End Sub
    Private Sub InitConsole()
        'Clear Controls
        CancelEvents()
        If _CurrentFixture IsNot Nothing Then
            If _CurrentFixture.PatchedMode IsNot Nothing Then
                Dim labelWidth As Single = 1
                Panel1.SuspendLayout()
                For i As Integer = _CurrentFixture.PatchedMode.DataSources.Count - 1 To 0 Step -1
                    Dim _Source As TSource_DMX = _CurrentFixture.PatchedMode.DataSources(i)
                    Dim _fader As New ctrBoardFader
                    _fader.Tag = _Source

                    _fader.VerticalFader1.VerticalText = _Source.Name
                    _fader.Width = 40
                    _fader.Visible = True
                    _fader.Dock = DockStyle.Left
                    Panel1.Controls.Add(_fader)
                    _fader.Invalidate()
                    AddHandler _fader.UserChangeValue, AddressOf _fader_UserChangeValue
                    AddHandler _fader.MouseUp, AddressOf _fader_MouseUp
                    labelWidth += _fader.Width + 1
                Next
                Panel1.ResumeLayout()
                Panel1.Invalidate()
            End If
        End If

    End Sub
    Private Sub UpdateConsole()
        ' Casting every child to ctrBoardFader holds only because InitConsole and CancelEvents
        ' leave nothing else in Panel1.
        For Each _fader As ctrBoardFader In Panel1.Controls
            Dim _Source As TSource_DMX = _fader.Tag
            Dim Val32 = GetSourceValue(_Source)
            Dim ValSng As Single = 0

            ' Undoes the scaling in GetSourceValue, bringing the value back to 0..1; for example,
            ' 4294967295 gives 1.0 and about 2147483648 gives about 0.5.
            ValSng = Val32 * (1 / 4294967295)

            _fader.nValue = ValSng

        Next

    End Sub
    'Cancel Events for Updating Listener
    Private Sub CancelEvents()
        ' Disposing a control removes it from its parent's collection, so walking backwards keeps
        ' the remaining indices valid; the handlers are detached first so the old faders stop
        ' calling into this screen.
        For i As Integer = Panel1.Controls.Count - 1 To 0 Step -1
            Dim _Control As Control = Panel1.Controls(i)
            If TypeOf _Control Is ctrBoardFader Then
                Dim _fader As ctrBoardFader = CType(_Control, ctrBoardFader)
                RemoveHandler _fader.UserChangeValue, AddressOf _fader_UserChangeValue
                RemoveHandler _fader.MouseUp, AddressOf _fader_MouseUp
            End If
            _Control.Dispose()
            _Control = Nothing
        Next
        Panel1.Controls.Clear()
    End Sub
    Private Sub _fader_UserChangeValue(ByVal sender As Object, ByVal value As Single)
        Dim fader As ctrBoardFader = CType(sender, ctrBoardFader)

        Dim _Source As TSource_DMX = fader.Tag
        ' The value is taken to be in 0..1, where 0.5 gives 127.5, which CByte rounds to 128;
        ' anything that scales above 255 makes CByte throw OverflowException.
        Dim Val As Byte = CByte(255 * value)

        ' Subtracting one turns the source's slot address into a zero-based buffer index, so slot
        ' 1 writes to index 0.
        DMX_Buffer.Write_DMXFromFixBuilder(CType(Core.Session.Project, TBaseProject).FadeMath.FRAMETIME(), _Source.GetSlotAddress - 1, Val)

    End Sub
    Private Sub _fader_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim fader As ctrBoardFader = CType(sender, ctrBoardFader)
        Dim _Source As TSource_DMX = fader.Tag
        If _Source IsNot Nothing AndAlso e.Button = Windows.Forms.MouseButtons.Right Then
            Dim sourceCM As New ContextMenu
            For Each _SourceF As TBaseFeature In _Source.Features
                Dim menu1 As MenuItem = sourceCM.MenuItems.Add(_SourceF.Text, AddressOf SubMenuHandler_click)
                menu1.Tag = _SourceF
            Next
            ' The menu carries the fader in its Tag so that SubMenuHandler_click can reach it
            ' through GetContextMenu.
            sourceCM.Tag = sender
            sourceCM.Show(sender, e.Location)
        End If
    End Sub
    Private Sub SubMenuHandler_click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim _Feature As TBaseFeature = sender.Tag
        If _Feature IsNot Nothing Then
            Dim _Source As TSource_DMX = _Feature.Source
            Dim _fader As ctrBoardFader = CType(CType(sender, System.Windows.Forms.MenuItem).GetContextMenu, ContextMenu).Tag
            Dim newFVal As Single

            newFVal = _Feature.Default_Value


            ' The feature's default is converted to a channel value, then clamped to 0..1 before
            ' byte scaling; for example, 1.2 becomes 1, which is written as 255.
            newFVal = _Source.FeatureValueToChannelValue(_Feature, newFVal)

            If newFVal < 0 Then newFVal = 0
            If newFVal > 1 Then newFVal = 1

            DMX_Buffer.Write_DMXFromFixBuilder(CType(Core.Session.Project, TBaseProject).FadeMath.FRAMETIME(), _Source.GetSlotAddress - 1, CByte(newFVal * 255))
            _fader.nValue = newFVal
        End If
        'Apply value
    End Sub
    Private Function GetSourceValue(ByVal source As TSource_DMX) As UInt32
        Dim DMXOUT As Single = DMX_Buffer.GetValueOutput_BySource3D(source)

        ' The Single output level, expected in 0..1, is scaled to the full UInt32 range, so 0.5
        ' returns about 2147483648.
        Return 4294967295.0 * DMXOUT

    End Function
    '
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        UpdateConsole()
    End Sub

    ''' <summary>
    ''' Resets the buffers, then re-reads them so that the faders show the new output.
    ''' </summary>
    Private Sub btnBlackout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlackout.Click
        'Write 0 to DMX_OUT
        DMX_Buffer.ResetBuffers(False)
        'Reset Console
        UpdateConsole()
    End Sub
#End Region

End Class

''' <summary>
''' Shows a DMX output grid that the timer repaints every 50 ms, but only while the form is visible.
''' The input label picks the universe the grid draws. Hovering over a channel fills the two info
''' labels from the project's channel sources.
''' </summary>
Public Class frmScreen_DMXOutput

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
        DmxOutputGrid1.Init()
        timer_Update = New Timer()
        AddHandler timer_Update.Tick, AddressOf timer_Update_Tick
        ' 50 ms gives about 20 repaints a second.
        timer_Update.Interval = 50
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private timer_Update As Timer

    Private Sub frmScreen_DMXOutput_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
        ' Tying the timer to visibility stops repaints of a hidden grid.
        timer_Update.Enabled = Visible
    End Sub

    Private Sub InputLabel1_AfterChangeValue(ByVal Sender As Object) Handles InputLabel1.AfterChangeValue
        ' The input is one-based and the grid zero-based, so a value of 1 selects universe 0.
        DmxOutputGrid1.DMXUniverse = CInt(InputLabel1.Value - 1)
    End Sub

    Private Sub timer_Update_Tick(sender As Object, e As EventArgs)
        DmxOutputGrid1.Invalidate()
    End Sub

    Private Sub DmxOutputGrid1_MoveOverChannel(sender As Object, e As MouseEventArgs, CanalNumber As Integer) Handles DmxOutputGrid1.MoveOverChannel
        Dim src As List(Of V3D.TSource_DMX) = CType(Core.Session.Project, V3D.TBaseProject).ChannelInfo.GetSource(CanalNumber)
        If src.Count > 0 Then
            lblInfo1.Text = src(0).MyFixture.ToString
            lblInfo2.Text = src(0).ToString
            ' With three sources on one channel, the first is named and the text adds "+ 2
            ' overlaped channels".
            If src.Count > 1 Then lblInfo1.Text &= " + " & (src.Count - 1) & " overlaped channels"
        Else
            lblInfo1.Text = ""
            lblInfo2.Text = ""
        End If


    End Sub


End Class

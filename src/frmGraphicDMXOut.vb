''' <summary>
''' A debug window, shown without blocking, that draws the DMX output of one universe as 512 bars
''' (0 to 255), redrawn ten times a second. It only shows; nothing is handed back.
''' </summary>
Public Class frmGraphicDMXOut

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        PictureBox1.Invalidate()
    End Sub

    Private Sub nudUniverse_ValueChanged(sender As Object, e As EventArgs) Handles nudUniverse.ValueChanged
        PictureBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' Universe 1 is the first 512 channels of the output buffer (channel index 0 to 511).
    ''' </summary>
    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        Dim area As Rectangle = PictureBox1.ClientRectangle
        Dim firstChannel As Integer = (CInt(nudUniverse.Value) - 1) * 512
        Dim barWidth As Single = area.Width / 512.0F
        For i As Integer = 0 To 511
            Dim value As Byte = DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(firstChannel + i)
            If value = 0 Then Continue For
            Dim height As Single = value / 255.0F * area.Height
            e.Graphics.FillRectangle(Brushes.Orange, i * barWidth, area.Height - height, Math.Max(1.0F, barWidth), height)
        Next
    End Sub

    Private Sub frmGraphicDMXOut_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Stop()
    End Sub
End Class

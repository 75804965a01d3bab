''' <summary>
''' A window, shown without blocking, that lists the MIDI messages the engine receives, newest
''' last: channel, kind and the two data bytes. It only shows; nothing is handed back.
''' </summary>
Public Class frmTool_MidiMonitor

    ''' <summary>
    ''' Older rows are dropped beyond this many.
    ''' </summary>
    Private Const MaxRows As Integer = 500

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
        AddHandler TEvent.MidiMessageReceived, AddressOf OnMidiMessage
    End Sub

    ''' <summary>
    ''' May come from the engine's input thread, so the row is added on the window's thread.
    ''' </summary>
    Private Sub OnMidiMessage(sender As Object, Status As Byte, Data1 As Byte, Data2 As Byte)
        If Not IsHandleCreated OrElse IsDisposed Then Exit Sub
        BeginInvoke(New Action(Of String)(AddressOf AddRow), DescribeMessage(Status, Data1, Data2))
    End Sub

    Private Sub AddRow(Row As String)
        lbMessages.Items.Add(Row)
        If lbMessages.Items.Count > MaxRows Then lbMessages.Items.RemoveAt(0)
        lbMessages.TopIndex = lbMessages.Items.Count - 1
    End Sub

    ''' <summary>
    ''' E.g. status &amp;H91, 60, 127 gives "Ch 2  Note On  60  127".
    ''' </summary>
    Private Shared Function DescribeMessage(Status As Byte, Data1 As Byte, Data2 As Byte) As String
        Dim kind As String
        Select Case Status And &HF0
            Case &H80 : kind = "Note Off"
            Case &H90 : kind = "Note On"
            Case &HA0 : kind = "Key Pressure"
            Case &HB0 : kind = "Control Change"
            Case &HC0 : kind = "Program Change"
            Case &HD0 : kind = "Channel Pressure"
            Case &HE0 : kind = "Pitch Bend"
            Case Else : Return "System " & Status.ToString("X2") & "  " & Data1 & "  " & Data2
        End Select
        Return "Ch " & ((Status And &HF) + 1) & "  " & kind & "  " & Data1 & "  " & Data2
    End Function

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        lbMessages.Items.Clear()
    End Sub

    Private Sub frmTool_MidiMonitor_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler TEvent.MidiMessageReceived, AddressOf OnMidiMessage
    End Sub
End Class

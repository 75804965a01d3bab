' Stands in for DControls.IESTools (IesParser, IesData), which can't be had. Working replacement:
' reads the candela table of an IES LM-63 photometric file.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO

Namespace DControls.IESTools

    ''' <summary>One entry of the candela table.</summary>
    Public Class AngleCandela
        Public verticalAngle As Single
        Public horizontalAngle As Single
        Public candela As Single
    End Class

    ''' <summary>The photometric data of one file; angleCandelas(vertical index, horizontal index).</summary>
    Public Class IesData
        Public verticalAnglesCount As Integer
        Public candelaMultiplier As Single = 1
        Public angleCandelas(,) As AngleCandela
    End Class

    Public Class IesParser
        Private ReadOnly fileName As String

        Public Sub New(fileName As String)
            Me.fileName = fileName
        End Sub

        ''' <summary>Reads the file. Throws when it is missing or not a readable IES file.</summary>
        Public Function Parse() As IesData
            Dim lines() As String = File.ReadAllLines(fileName)
            Dim tiltLine As Integer = Array.FindIndex(lines, Function(l) l.TrimStart().StartsWith("TILT=", StringComparison.OrdinalIgnoreCase))
            If tiltLine < 0 Then Throw New InvalidDataException("No TILT line in " & fileName)
            Dim numbers As New Queue(Of Single)
            For i As Integer = tiltLine + 1 To lines.Length - 1
                For Each t As String In lines(i).Split(New Char() {" "c, ControlChars.Tab, ","c}, StringSplitOptions.RemoveEmptyEntries)
                    numbers.Enqueue(Single.Parse(t, NumberStyles.Float, CultureInfo.InvariantCulture))
                Next
            Next
            If lines(tiltLine).Trim().Substring(5).Trim().ToUpperInvariant() = "INCLUDE" Then
                numbers.Dequeue() ' lamp-to-luminaire geometry
                Dim pairs As Integer = CInt(numbers.Dequeue())
                For i As Integer = 1 To 2 * pairs
                    numbers.Dequeue()
                Next
            End If
            Dim data As New IesData
            numbers.Dequeue() ' number of lamps
            numbers.Dequeue() ' lumens per lamp
            data.candelaMultiplier = numbers.Dequeue()
            data.verticalAnglesCount = CInt(numbers.Dequeue())
            Dim hCount As Integer = CInt(numbers.Dequeue())
            For i As Integer = 1 To 8 ' photometric type, units, width, length, height, ballast factor, future use, watts
                numbers.Dequeue()
            Next
            Dim vAngles(data.verticalAnglesCount - 1) As Single
            For i As Integer = 0 To vAngles.Length - 1
                vAngles(i) = numbers.Dequeue()
            Next
            Dim hAngles(hCount - 1) As Single
            For i As Integer = 0 To hAngles.Length - 1
                hAngles(i) = numbers.Dequeue()
            Next
            ReDim data.angleCandelas(data.verticalAnglesCount - 1, hCount - 1)
            For h As Integer = 0 To hCount - 1
                For v As Integer = 0 To data.verticalAnglesCount - 1
                    data.angleCandelas(v, h) = New AngleCandela With {.verticalAngle = vAngles(v), .horizontalAngle = hAngles(h), .candela = numbers.Dequeue()}
                Next
            Next
            Return data
        End Function
    End Class

End Namespace

' Stands in for the IESTools library (IES photometric file reader).
' Working replacement: reads a plain-text IESNA LM-63 file into the candela table the
' photometric dialog uses. Written from the file format description.

Imports System.Globalization
Imports System.IO

Namespace IESTools

    ''' <summary>One value of the candela table: the vertical angle it belongs to and its candela.</summary>
    Public Structure IesAngleCandela
        Public verticalAngle As Single
        Public candela As Single
    End Structure

    ''' <summary>The values read from an IES file.</summary>
    Public Class IesData
        Public candelaMultiplier As Single
        Public verticalAnglesCount As Integer
        ''' <summary>Indexed (vertical angle index, horizontal angle index). Candela values are as in the file, not multiplied.</summary>
        Public angleCandelas As IesAngleCandela(,)
    End Class

    Public Class IesParser
        Private ReadOnly _fileName As String

        Public Sub New(fileName As String)
            _fileName = fileName
        End Sub

        ''' <summary>Reads the file. Throws when it cannot be read or is not a valid IES file.</summary>
        Public Function Parse() As IesData
            Dim lines As String() = File.ReadAllLines(_fileName)

            ' Keyword lines come first; the numbers start after the TILT line.
            Dim tiltLine As Integer = -1
            For i As Integer = 0 To lines.Length - 1
                If lines(i).TrimStart().StartsWith("TILT", StringComparison.OrdinalIgnoreCase) Then
                    tiltLine = i
                    Exit For
                End If
            Next
            If tiltLine < 0 Then Throw New InvalidDataException("No TILT line.")

            Dim rest As String = String.Join(" ", lines, tiltLine + 1, lines.Length - tiltLine - 1)
            Dim tokens As String() = rest.Split(New Char() {" "c, ","c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            Dim pos As Integer = 0
            Dim NextNumber = Function() As Single
                                 If pos >= tokens.Length Then Throw New InvalidDataException("Unexpected end of file.")
                                 pos += 1
                                 Return Single.Parse(tokens(pos - 1), NumberStyles.Float, CultureInfo.InvariantCulture)
                             End Function

            ' TILT=INCLUDE: lamp geometry, count of tilt angles, the angles and their factors.
            Dim tilt As String = lines(tiltLine).Trim()
            If tilt.Substring(tilt.IndexOf("="c) + 1).Trim().Equals("INCLUDE", StringComparison.OrdinalIgnoreCase) Then
                NextNumber()
                Dim tiltCount As Integer = CInt(NextNumber())
                pos += 2 * tiltCount
            End If

            Dim data As New IesData
            NextNumber() ' number of lamps
            NextNumber() ' lumens per lamp
            data.candelaMultiplier = NextNumber()
            data.verticalAnglesCount = CInt(NextNumber())
            Dim horizontalCount As Integer = CInt(NextNumber())
            If data.verticalAnglesCount < 1 OrElse horizontalCount < 1 Then Throw New InvalidDataException("No angles.")
            ' Photometric type, units, width, length, height, ballast factor, future use, input watts.
            For i As Integer = 1 To 8
                NextNumber()
            Next

            Dim verticalAngles(data.verticalAnglesCount - 1) As Single
            For v As Integer = 0 To data.verticalAnglesCount - 1
                verticalAngles(v) = NextNumber()
            Next
            For h As Integer = 0 To horizontalCount - 1
                NextNumber() ' horizontal angles
            Next

            ' The file lists all vertical values of one horizontal angle, then the next one.
            data.angleCandelas = New IesAngleCandela(data.verticalAnglesCount - 1, horizontalCount - 1) {}
            For h As Integer = 0 To horizontalCount - 1
                For v As Integer = 0 To data.verticalAnglesCount - 1
                    data.angleCandelas(v, h).verticalAngle = verticalAngles(v)
                    data.angleCandelas(v, h).candela = NextNumber()
                Next
            Next

            Return data
        End Function
    End Class

End Namespace

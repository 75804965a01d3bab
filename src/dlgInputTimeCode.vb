' The program's own dialog, missing from the sources: a working replacement.

''' <summary>
''' Asks for a point in time as hours, minutes and seconds (to the millisecond).
''' </summary>
Public Class dlgInputTimeCode

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    ''' <summary>
    ''' Starts at DefaultTime. OK returns the entered time in DefaultTime's resolution; Cancel
    ''' returns an empty time code, which the caller checks with Empty.
    ''' </summary>
    Public Overloads Function ShowDialog(Owner As IWin32Window, DefaultTime As Globals.TTimeCode) As Globals.TTimeCode
        Dim total As Double = Math.Max(0, DefaultTime.TotalSeconds)
        ' Times past the largest entry (99:59:59.999) start at that entry.
        total = Math.Min(total, 99 * 3600 + 59 * 60 + 59.999)
        numHours.Value = CDec(Math.Floor(total / 3600))
        numMinutes.Value = CDec(Math.Floor((total Mod 3600) / 60))
        numSeconds.Value = CDec(Math.Min(59.999, Math.Round(total Mod 60, 3, MidpointRounding.AwayFromZero)))

        If ShowDialog(Owner) <> DialogResult.OK Then Return New Globals.TTimeCode()

        Dim seconds As Double = CDbl(numHours.Value) * 3600 + CDbl(numMinutes.Value) * 60 + CDbl(numSeconds.Value)
        Return New Globals.TTimeCode(seconds, DefaultTime.Resolution)
    End Function

End Class

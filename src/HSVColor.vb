''' <summary>
''' A colour as hue (0 to 360), saturation and brightness (0 to 1), so the colour mixer can
''' change a colour's brightness and keep its hue.
''' </summary>
Public Class HSVColor

    Public Property Hue As Single
    Public Property Saturation As Single
    Public Property Brightness As Single

    Public Sub New(ByVal Color As Color)
        Dim max As Integer = Math.Max(Color.R, Math.Max(Color.G, Color.B))
        Dim min As Integer = Math.Min(Color.R, Math.Min(Color.G, Color.B))
        Hue = Color.GetHue()
        ' Saturation is the spread of the channels relative to the largest; black, with max 0,
        ' gets 0 rather than a division by zero.
        Saturation = If(max = 0, 0, 1 - min / max)
        Brightness = max / 255.0F
    End Sub

    Public Function ToRGBColor() As Color
        ' Each 60 degrees of hue is one sector, and Mod 6 folds a hue of exactly 360 back to
        ' sector 0; f is the fraction through the sector, so hue 90 gives sector 1 and f 0.5.
        Dim sector As Integer = CInt(Math.Floor(Hue / 60)) Mod 6
        Dim f As Single = Hue / 60 - CSng(Math.Floor(Hue / 60))
        Dim v As Integer = CInt(Brightness * 255)
        Dim p As Integer = CInt(Brightness * (1 - Saturation) * 255)
        Dim q As Integer = CInt(Brightness * (1 - f * Saturation) * 255)
        Dim t As Integer = CInt(Brightness * (1 - (1 - f) * Saturation) * 255)
        Select Case sector
            Case 0 : Return Color.FromArgb(v, t, p)
            Case 1 : Return Color.FromArgb(q, v, p)
            Case 2 : Return Color.FromArgb(p, v, t)
            Case 3 : Return Color.FromArgb(p, q, v)
            Case 4 : Return Color.FromArgb(t, p, v)
            Case Else : Return Color.FromArgb(v, p, q)
        End Select
    End Function

End Class

''' <summary>
''' A colour as hue, saturation and luminosity, each from 0 to 1 (the colour picker's gradient).
''' </summary>
Public Class HSLColor

    Public Property Hue As Single
    Public Property Saturation As Single
    Public Property Luminosity As Single

    Public Sub New(ByVal Hue As Single, ByVal Saturation As Single, ByVal Luminosity As Single)
        Me.Hue = Hue
        Me.Saturation = Saturation
        Me.Luminosity = Luminosity
    End Sub

    Public Sub New(ByVal Color As Color)
        ' GetHue gives degrees from 0 to 360, so dividing by 360 brings hue into this class's 0 to
        ' 1 range; saturation and brightness already come as 0 to 1.
        Hue = Color.GetHue() / 360.0F
        Saturation = Color.GetSaturation()
        Luminosity = Color.GetBrightness()
    End Sub

    Public Function ToRGBColor() As Color
        If Saturation = 0 Then Return Color.FromArgb(CInt(Luminosity * 255), CInt(Luminosity * 255), CInt(Luminosity * 255))
        ' q is the top of the channel range and p the bottom: luminosity 0.25 with saturation 1
        ' gives q 0.5 and p 0.
        Dim q As Single = If(Luminosity < 0.5F, Luminosity * (1 + Saturation), Luminosity + Saturation - Luminosity * Saturation)
        Dim p As Single = 2 * Luminosity - q
        Return Color.FromArgb(CInt(HueToChannel(p, q, Hue + 1 / 3.0F) * 255), CInt(HueToChannel(p, q, Hue) * 255), CInt(HueToChannel(p, q, Hue - 1 / 3.0F) * 255))
    End Function

    Private Shared Function HueToChannel(ByVal p As Single, ByVal q As Single, ByVal t As Single) As Single
        ' Hue plus or minus a third can leave 0 to 1, so t wraps once around the circle.
        If t < 0 Then t += 1
        If t > 1 Then t -= 1
        If t < 1 / 6.0F Then Return p + (q - p) * 6 * t
        If t < 0.5F Then Return q
        If t < 2 / 3.0F Then Return p + (q - p) * (2 / 3.0F - t) * 6
        Return p
    End Function

    Public Shared Widening Operator CType(ByVal Value As HSLColor) As Color
        Return Value.ToRGBColor()
    End Operator

End Class

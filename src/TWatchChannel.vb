' Samples one DMX channel's output level into a growing list of points and draws them as a line in
' this channel's color. Compute appends a point, Paint draws the points, and the channel and color
' are saved to and loaded from XML attributes.
Imports System.Drawing.Imaging
Imports System.Security.Permissions
Imports System.Drawing
Imports V3D
Imports Rentelin.Shared.XMLIO

Public Class TWatchChannel
    Public Channel As Integer
    Public Color As Color = Globals.Colors.RandomPatchColor
    Public PointList As New List(Of Point)

    Sub Compute(x As Single, DrawingRectangle As Rectangle)
        Dim b As Byte = DMX_Buffer.GetDMXOutput_ByChannel_Buffer4(Channel - 1)
        ' The level is inverted so that 255 sits at the top: with a height of 200, b=255 gives 0
        ' and b=0 gives 200.
        Dim v = DrawingRectangle.Height - DrawingRectangle.Height / 255 * b
        Dim w = DrawingRectangle.Width * x
        PointList.Add(New Point(CInt(w), CInt(v)))
    End Sub

    Sub Paint(Sender As Object, g As Graphics)
        If PointList.Count > 1 Then
            Using p As New Pen(Color)
                g.DrawLines(p, PointList.ToArray)
            End Using

        End If

    End Sub

    Sub ToXML(n As Xml.XmlNode)
        AddAttribute(n, "channel", Channel, Nothing)
        AddAttribute(n, "Color", Color, Nothing)

    End Sub
    Sub FromXML(n As Xml.XmlNode)
        GetAttribute(n, "channel", Channel)
        GetAttribute(n, "Color", Color)
    End Sub
End Class

' Declares two private enumerations for ArrangeTool, one for front-to-back or back-to-front order
' and one for four starting corners.
Imports System.Drawing.Drawing2D
Imports V3D.Objects


Partial Public Class ArrangeTool
    Inherits System.Windows.Forms.UserControl

#Region "Fixture Arrangement"

    Private Enum ZOrders
        Front_to_Back
        Back_To_Front
    End Enum

    Private Enum StartCorners
        LeftTop
        RightTop
        LeftBottom
        RightBottom
    End Enum

#End Region
End Class

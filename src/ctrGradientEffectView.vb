' Paints a gradient effect's colour blend across the whole control, repeated Count times, and
' writes the effect's name near the bottom edge. Setting Effect and calling UpdateGraphic triggers
' a repaint. Nothing is drawn while Effect is Nothing or Count is not positive.
Imports System.Drawing.Drawing2D

Public Class ctrGradientEffectView

    Public Effect As V3D.TFXColorGardient
    Public CutLeft As Single = 0.0F
    Public CutRight As Single = 1.0F
    Public Offset As Single = 0.0F
    Public Count As Integer = 1

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        V3D.Translator.TranslateControl(Me)
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
    End Sub

    Public Sub UpdateGraphic()
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        DrawGraphic(e.Graphics)
    End Sub

    Private Sub DrawGraphic(ByVal graphics As Graphics)

        If Effect Is Nothing Then Return

        If Count > 0 Then
            ' Each repetition compresses the effect's positions into a 1/Count slice. With
            ' positions {0, 0.5, 1} and Count 2, the first copy gives {0, 0.25, 0.5} and the
            ' second gives {0.5, 0.75, 1}.
            Dim StepList As Single() = Effect.GetPositions()
            Dim ColorList As Color() = Effect.GetColors
            Dim UsePosList As New List(Of Single)
            Dim UseColorList As New List(Of Color)
            For i = 1 To Count
                For j = 0 To StepList.Length - 1
                    Dim calcPos As Single = StepList(j) / Count + StepList(StepList.Length - 1) / Count * (i - 1)
                    calcPos = Math.Min(calcPos, 1)
                    calcPos = Math.Max(calcPos, 0)
                    UsePosList.Add(calcPos)
                Next

                ' The full colour list is appended once per repetition, so the colour and position
                ' arrays keep equal lengths.
                UseColorList.AddRange(ColorList)
            Next

            Dim myColorBlend As New ColorBlend()
            myColorBlend.Positions = UsePosList.ToArray
            myColorBlend.Colors = UseColorList.ToArray

            ' Any exception from creating the brush or applying the blend is caught. The
            ' background then stays unpainted while the name is still drawn.
            Try

                Using Backgroundbrush As New LinearGradientBrush(Me.ClientRectangle, Color.Black, Color.Black, 0, False)
                    Backgroundbrush.InterpolationColors = myColorBlend
                    graphics.FillRectangle(Backgroundbrush, Me.ClientRectangle)
                End Using
            Catch ex As Exception

            End Try

            graphics.DrawString(Effect.Name, Me.Font, Brushes.Black, 5, Me.Height - 20)
        End If

    End Sub
End Class

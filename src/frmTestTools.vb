' Once the button is pressed, a timer keeps restarting the project's first two scenes in turn,
' each with a zero fade.
Imports V3D
Imports V3D.Translator

Public Class frmTestTools
    Dim Scene1 As TScene
    Dim Scene2 As TScene
    Public Sub New()
        InitializeComponent()
        TranslateForm(Me)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Scene1 = Core.Session.Project.GetAllScenes()(0)
        Scene2 = Core.Session.Project.GetAllScenes()(1)
        Timer1.Start()

    End Sub
    Dim bl As Boolean = False
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Because bl flips on every tick, odd ticks start Scene1 and even ticks start Scene2.
        bl = Not bl

        If bl Then
            Scene1.Start(Core.Session.Project, Scene1.GUID, New TFadeSettings(0.0, 0.0), Nothing, False)
        Else
            Scene2.Start(Core.Session.Project, Scene2.GUID, New TFadeSettings(0.0, 0.0), Nothing, False)
        End If
        ' After the first tick, ticks come every 500 ms.
        Timer1.Interval = 500
    End Sub
End Class

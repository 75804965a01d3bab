' Stands in for DevExpress.XtraSplashScreen. Working replacement on Windows Forms: the splash screen
' is a borderless form showing its image, shown by the manager until the main form appears.
Namespace DevExpress.XtraSplashScreen

    Public Enum ShowMode
        Form
        Image
    End Enum

    ''' <summary>Base class of a splash form: borderless, centred, showing SplashImage in Image mode.</summary>
    Public Class SplashScreen
        Inherits Form

        Private _splashImage As Image
        Private _showMode As ShowMode = ShowMode.Form

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.CenterScreen
            ShowInTaskbar = False
        End Sub

        Public Property ActiveGlowColor As Color
        Public Property InactiveGlowColor As Color
        Public Property AllowControlsInImageMode As Boolean

        Public Property ShowMode As ShowMode
            Get
                Return _showMode
            End Get
            Set(value As ShowMode)
                _showMode = value
                UpdateImage()
            End Set
        End Property

        Public Property SplashImage As Image
            Get
                Return _splashImage
            End Get
            Set(value As Image)
                _splashImage = value
                UpdateImage()
            End Set
        End Property

        Private Sub UpdateImage()
            BackgroundImage = If(_showMode = ShowMode.Image, _splashImage, Nothing)
        End Sub

        ''' <summary>Receives a command sent to the splash screen; the base does nothing with it.</summary>
        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class

    ''' <summary>Shows a splash form of the given type at once and closes it when the parent form is shown.</summary>
    Public Class SplashScreenManager
        Private ReadOnly _splash As Form

        Public Sub New(parentForm As Form, splashFormType As Type, useFadeIn As Boolean, useFadeOut As Boolean)
            _splash = CType(Activator.CreateInstance(splashFormType), Form)
            _splash.Show()
            _splash.Update()
            AddHandler parentForm.Shown, AddressOf ParentShown
        End Sub

        Private Sub ParentShown(sender As Object, e As EventArgs)
            RemoveHandler CType(sender, Form).Shown, AddressOf ParentShown
            _splash.Close()
        End Sub
    End Class

End Namespace

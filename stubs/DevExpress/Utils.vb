' Stands in for DevExpress.Utils (appearance objects, image collection, flyout panel, enums) and
' DevExpress.Data. Working replacement on Windows Forms: it holds what the designers set, and the
' image collection and flyout panel work.
Imports System.ComponentModel

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum ToolTipAnchor
        [Default]
        [Object]
        Cursor
    End Enum

    ''' <summary>A keyboard shortcut of an editor button.</summary>
    Public Class KeyShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
    End Class

    ''' <summary>Which parts of a layout are saved or restored.</summary>
    Public Class OptionsLayoutBase
        Public Shared ReadOnly Property FullLayout As New OptionsLayoutBase
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class

    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType
    End Class

    ''' <summary>Colours and font of one visual element. Changed is raised when a value is set.</summary>
    Public Class AppearanceObject
        Private _backColor As Color = Color.Empty
        Private _foreColor As Color = Color.Empty
        Private _font As Font

        Public Event Changed As EventHandler

        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property BorderColor As Color

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Applies the colours and font that are set to a control.</summary>
        Friend Sub ApplyTo(c As Control)
            If Not _backColor.IsEmpty Then c.BackColor = _backColor
            If Not _foreColor.IsEmpty Then c.ForeColor = _foreColor
            If _font IsNot Nothing Then c.Font = _font
        End Sub
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    ''' <summary>The serialized images of an image collection (none are kept here).</summary>
    Public Class ImageCollectionStreamer
    End Class

    ''' <summary>The images of an ImageCollection.</summary>
    Public Class ImageCollectionImages
        Private ReadOnly _list As ImageList

        Friend Sub New(list As ImageList)
            _list = list
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Images.Count
            End Get
        End Property

        ''' <summary>Names the image at index; an index with no image is ignored.</summary>
        Public Sub SetKeyName(index As Integer, name As String)
            If index >= 0 AndAlso index < _list.Images.Count Then _list.Images.SetKeyName(index, name)
        End Sub
    End Class

    ''' <summary>A list of images, kept in a WinForms ImageList that tree lists draw from.</summary>
    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize

        Friend ReadOnly List As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(16, 16)}

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Images As ImageCollectionImages
            Get
                Return New ImageCollectionImages(List)
            End Get
        End Property

        Public Property ImageStream As ImageCollectionStreamer

        Public Sub AddImage(image As Image)
            List.Images.Add(If(image, New Bitmap(16, 16)))
        End Sub

        Public Sub Clear()
            List.Images.Clear()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class FlyoutPanelState
        Private ReadOnly _owner As FlyoutPanel

        Friend Sub New(owner As FlyoutPanel)
            _owner = owner
        End Sub

        Public ReadOnly Property IsActive As Boolean
            Get
                Return _owner.IsShown
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A panel that stays hidden until ShowBeakForm, which pops it up in a borderless window below its
    ''' OwnerControl. Clicking elsewhere or HideBeakForm hides it.
    ''' </summary>
    Public Class FlyoutPanel
        Inherits Panel
        Implements ISupportInitialize

        Private _popup As Form

        Public Sub New()
            Visible = False
        End Sub

        Public Property OwnerControl As Control

        Public ReadOnly Property FlyoutPanelState As New FlyoutPanelState(Me)

        Friend ReadOnly Property IsShown As Boolean
            Get
                Return _popup IsNot Nothing AndAlso _popup.Visible
            End Get
        End Property

        Public Sub ShowBeakForm()
            Dim anchor As Control = If(OwnerControl, Parent)
            If anchor Is Nothing Then Exit Sub
            If _popup Is Nothing Then
                _popup = New Form With {.FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual, .ClientSize = Size}
                _popup.Controls.Add(Me)
                Location = Point.Empty
                Visible = True
                AddHandler _popup.Deactivate, Sub() _popup.Hide()
            End If
            _popup.Location = anchor.PointToScreen(New Point(0, anchor.Height))
            _popup.Show(anchor.FindForm())
        End Sub

        Public Sub HideBeakForm()
            If _popup IsNot Nothing Then _popup.Hide()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The content area of a FlyoutPanel.</summary>
    Public Class FlyoutPanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public Property FlyoutPanel As FlyoutPanel

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.Utils.Drawing
    ''' <summary>Drawing context handed to custom editors; the editors here draw nothing with it.</summary>
    Public Class GraphicsCache
    End Class
End Namespace

Namespace DevExpress.Utils.Behaviors
    ''' <summary>Holds behaviours attached to controls; none are attached here.</summary>
    Public Class BehaviorManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils.Menu
    ''' <summary>An entry of a grid's context menu.</summary>
    Public Class DXMenuItem
        Public Property Caption As String
        Friend ReadOnly Click As EventHandler

        Public Sub New(caption As String, click As EventHandler)
            Me.Caption = caption
            Me.Click = click
        End Sub
    End Class
End Namespace

Namespace DevExpress.Data
    Public Class SelectionChangedEventArgs
        Inherits EventArgs
    End Class
End Namespace

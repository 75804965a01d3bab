' Stands in for DevExpress.XtraEditors (simple controls, repository items, editor buttons and the
' any-control editor interface). Working replacement on Windows Forms: the controls are the nearest
' WinForms controls, and the repository items hold what the property grid needs to edit a row.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Enum ImageAlignToText
        None
        TopCenter
    End Enum

    Public Enum ImageLocation
        [Default]
        TopLeft
    End Enum

    ''' <summary>Image settings of a button.</summary>
    Public Class ButtonImageOptions
        Private ReadOnly _owner As ButtonBase

        Friend Sub New(owner As ButtonBase)
            _owner = owner
        End Sub

        Public Property AllowGlyphSkinning As DefaultBoolean
        Public Property ImageToTextAlignment As ImageAlignToText

        Public Property Image As Image
            Get
                Return _owner.Image
            End Get
            Set(value As Image)
                _owner.Image = value
            End Set
        End Property

        Public Property Location As ImageLocation
            Get
                Return If(_owner.ImageAlign = ContentAlignment.TopLeft, ImageLocation.TopLeft, ImageLocation.Default)
            End Get
            Set(value As ImageLocation)
                _owner.ImageAlign = If(value = ImageLocation.TopLeft, ContentAlignment.TopLeft, ContentAlignment.MiddleCenter)
            End Set
        End Property
    End Class

    Public Class SimpleButton
        Inherits Button

        Public Sub New()
            ImageOptions = New ButtonImageOptions(Me)
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub

        Public Shadows ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' AppearanceDisabled is only stored and nothing here applies it to the button, while
        ''' DevExpress draws a disabled SimpleButton with these settings.
        ''' </summary>
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property ImageOptions As ButtonImageOptions
        Public Property PaintStyle As PaintStyles
    End Class

    ''' <summary>A push button that stays down while Checked.</summary>
    Public Class CheckButton
        Inherits CheckBox

        Public Sub New()
            MyBase.Appearance = System.Windows.Forms.Appearance.Button
            TextAlign = ContentAlignment.MiddleCenter
            ImageOptions = New ButtonImageOptions(Me)
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub

        Public Shadows ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property ImageOptions As ButtonImageOptions
        Public Property PaintStyle As PaintStyles
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A split container; Horizontal (the default) puts the panels side by side.</summary>
    Public Class SplitContainerControl
        Inherits SplitContainer

        Private _position As Integer = -1

        Public Property Horizontal As Boolean
            Get
                Return Orientation = Orientation.Vertical
            End Get
            Set(value As Boolean)
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
            End Set
        End Property

        ''' <summary>Size of Panel1; a value the current size cannot take yet is applied on resize.</summary>
        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(value As Integer)
                _position = value
                ApplyPosition()
            End Set
        End Property

        Private Sub ApplyPosition()
            Dim length As Integer = If(Orientation = Orientation.Vertical, Width, Height)
            If _position >= Panel1MinSize AndAlso _position <= length - Panel2MinSize - SplitterWidth Then
                SplitterDistance = _position
                _position = -1
            End If
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            If _position >= 0 Then ApplyPosition()
        End Sub
    End Class

    Public Class XtraScrollableControl
        Inherits Panel

        Public Sub New()
            AutoScroll = True
        End Sub
    End Class

    Public Class XtraMessageBox
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            ' Shows the standard Windows Forms message box, whereas DevExpress XtraMessageBox
            ' draws its own skinned dialog.
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

    ''' <summary>The editor that is open in a grid cell: its kind and its repository item.</summary>
    Public Class BaseEdit
        Public ReadOnly Property EditorTypeName As String
        Public ReadOnly Property Properties As RepositoryItem

        Friend Sub New(editorTypeName As String, properties As RepositoryItem)
            Me.EditorTypeName = editorTypeName
            Me.Properties = properties
        End Sub
    End Class

    Public Class CustomDisplayTextEventArgs
        Inherits EventArgs

        Public ReadOnly Property Value As Object
        Public Property DisplayText As String

        Friend Sub New(value As Object, displayText As String)
            Me.Value = value
            Me.DisplayText = displayText
        End Sub
    End Class

    Public Class CustomItemDisplayTextEventArgs
        Inherits CustomDisplayTextEventArgs

        Friend Sub New(value As Object, displayText As String)
            MyBase.New(value, displayText)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Glyph
        Close
        Combo
        Delete
        Ellipsis
        Left
    End Enum

    Public Enum EditValueChangedFiringMode
        [Default]
        Buffered
    End Enum

    Public Enum PaintStyles
        [Default]
        Light
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Class EditorButtonImageOptions
    End Class

    ''' <summary>One button of a button editor.</summary>
    Public Class EditorButton
        Friend Owner As EditorButtonCollection

        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        ''' <summary>
        ''' Only the kind, caption, tag and tooltip are kept; the width, enabled, visible and isLeft
        ''' flags, the shortcut, the image options, the appearances, the super tip and the tooltip
        ''' anchor are ignored, while DevExpress applies each of them to the button.
        ''' </summary>
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageOptions As EditorButtonImageOptions, shortcut As KeyShortcut,
                       appearance As AppearanceObject, appearanceHovered As AppearanceObject, appearancePressed As AppearanceObject, appearanceDisabled As AppearanceObject,
                       toolTip As String, tag As Object, superTip As Object, toolTipAnchor As ToolTipAnchor)
            Me.Kind = kind
            Me.Caption = caption
            Me.Tag = tag
            Me.ToolTip = toolTip
        End Sub

        Public Property Kind As ButtonPredefines
        Public Property Caption As String = ""
        Public Property Tag As Object
        Friend Property ToolTip As String

        ''' <summary>Position in the editor's button list, or -1.</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.IndexOf(Me))
            End Get
        End Property

        ''' <summary>The text shown on the button.</summary>
        Friend ReadOnly Property Text As String
            Get
                If Caption <> "" Then Return Caption
                Select Case Kind
                    Case ButtonPredefines.Close : Return If(ToolTip <> "", ToolTip, "X")
                    Case ButtonPredefines.Delete : Return "Delete"
                    Case ButtonPredefines.Combo : Return "v"
                    Case ButtonPredefines.Left : Return "<"
                    Case Else : Return "..."
                End Select
            End Get
        End Property
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)

        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            item.Owner = Me
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs

        Public ReadOnly Property Button As EditorButton

        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Public Enum ExportMode
        [Default]
        Value
        DisplayText
    End Enum

    ''' <summary>The settings and events of one kind of cell editor, shared by the cells that use it.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property EditValueChangedFiringMode As EditValueChangedFiringMode

        Public Event CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs)
        Public Event EditValueChanged(sender As Object, e As EventArgs)

        ''' <summary>The text a cell shows for value, after the CustomDisplayText handlers.</summary>
        Friend Overridable Function GetDisplayText(value As Object, defaultText As String) As String
            Dim e As New CustomDisplayTextEventArgs(value, defaultText)
            RaiseEvent CustomDisplayText(Me, e)
            Return e.DisplayText
        End Function

        Friend ReadOnly Property HasCustomDisplayText As Boolean
            Get
                Return CustomDisplayTextEvent IsNot Nothing
            End Get
        End Property

        Friend Sub RaiseEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Copies the settings and the event handlers to target.</summary>
        Protected Overridable Sub AssignTo(target As RepositoryItem)
            target.AutoHeight = AutoHeight
            target.ReadOnly = [ReadOnly]
            target.EditValueChangedFiringMode = EditValueChangedFiringMode
            target.CustomDisplayTextEvent = CustomDisplayTextEvent
            target.EditValueChangedEvent = EditValueChangedEvent
        End Sub

        ''' <summary>A new item of the same kind with the same settings and handlers.</summary>
        Public Function Clone() As Object
            Dim copy = CType(Activator.CreateInstance(Me.GetType()), RepositoryItem)
            AssignTo(copy)
            Return copy
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RepositoryItem)

        Public Sub AddRange(items As RepositoryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Public Property Caption As String = ""
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public Property DisplayValueChecked As Object
        Public Property DisplayValueUnchecked As Object
        Public Property GlyphAlignment As HorzAlignment

        Friend Overrides Function GetDisplayText(value As Object, defaultText As String) As String
            Dim shown As Object = Nothing
            If TypeOf value Is Boolean Then shown = If(CBool(value), DisplayValueChecked, DisplayValueUnchecked)
            Return MyBase.GetDisplayText(value, If(shown Is Nothing, defaultText, shown.ToString()))
        End Function
    End Class

    ''' <summary>A text editor with buttons; pressing a button raises ButtonPressed and ButtonClick.</summary>
    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItem

        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Property TextEditStyle As TextEditStyles

        Public Event ButtonClick(sender As Object, e As ButtonPressedEventArgs)
        Public Event ButtonPressed(sender As Object, e As ButtonPressedEventArgs)

        ''' <summary>
        ''' Both events fire together, ButtonPressed first, on each call; in DevExpress
        ''' ButtonPressed fires when the mouse goes down on the button and ButtonClick only after a
        ''' full click.
        ''' </summary>
        Friend Sub PressButton(button As EditorButton)
            Dim e As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonPressed(Me, e)
            RaiseEvent ButtonClick(Me, e)
        End Sub

        Protected Overrides Sub AssignTo(target As RepositoryItem)
            MyBase.AssignTo(target)
            Dim t = CType(target, RepositoryItemButtonEdit)
            t.TextEditStyle = TextEditStyle
            For Each b In Buttons
                t.Buttons.Add(New EditorButton(b.Kind) With {.Caption = b.Caption, .Tag = b.Tag, .ToolTip = b.ToolTip})
            Next
            t.ButtonClickEvent = ButtonClickEvent
            t.ButtonPressedEvent = ButtonPressedEvent
        End Sub
    End Class

    ''' <summary>A drop-down list of Items.</summary>
    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit

        Public ReadOnly Property Items As New ComboBoxItemCollection
        Public Property ExportMode As ExportMode

        Public Event CustomItemDisplayText(sender As Object, e As CustomItemDisplayTextEventArgs)

        Friend Function GetItemText(item As Object) As String
            Dim e As New CustomItemDisplayTextEventArgs(item, If(item Is Nothing, "", item.ToString()))
            RaiseEvent CustomItemDisplayText(Me, e)
            Return e.DisplayText
        End Function
    End Class

    Public Class ComboBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)

        Public Sub AddRange(items As IEnumerable)
            For Each i In items.Cast(Of Object)().ToList()
                Add(i)
            Next
        End Sub
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox
    End Class

    ''' <summary>A colour editor; the grid edits such rows with its own colour editor.</summary>
    Public Class RepositoryItemColorEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemColorPickEdit
        Inherits RepositoryItemColorEdit

        Public Property AutomaticColor As Color
    End Class

End Namespace

Namespace DevExpress.XtraEditors.CustomEditor

    ''' <summary>Drawing details handed to IAnyControlEdit.Draw.</summary>
    Public Class AnyControlEditViewInfo
    End Class

    ''' <summary>A control that edits a cell value; the grid shows it in a drop-down below the cell.</summary>
    Public Interface IAnyControlEdit
        ReadOnly Property AllowBitmapCache As Boolean
        ReadOnly Property AllowBorder As Boolean
        Function AllowClick(point As Point) As Boolean
        Function CalcSize(g As Graphics) As Size
        Sub Draw(cache As DevExpress.Utils.Drawing.GraphicsCache, viewInfo As AnyControlEditViewInfo)
        Property EditValue As Object
        Event EditValueChanged As EventHandler
        Function GetDisplayText(EditValue As Object) As String
        Function IsNeededKey(e As KeyEventArgs) As Boolean
        Sub SetupAsDrawControl()
        Sub SetupAsEditControl()
        ReadOnly Property SupportsDraw As Boolean
    End Interface

    ''' <summary>A repository item whose editor is the given IAnyControlEdit control.</summary>
    Public Class RepositoryItemAnyControl
        Inherits RepositoryItem

        Public Property Control As IAnyControlEdit
    End Class

End Namespace

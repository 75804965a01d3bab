' Stands in for DControls.MeasureTextbox, which can't be had. Working replacement: a TextBox that
' shows one numeric property (DisplayProperty, found by name) of a set of objects and writes the
' typed number back to all of them on UpdateValues.
Imports System.Collections
Imports System.Globalization
Imports System.Reflection
Imports System.Windows.Forms

Namespace DControls

    Public Class MeasureTextbox
        Inherits TextBox

        Private _objects As IEnumerable
        Private _displayProperty As String = ""
        Private _digits As Integer = 2

        ''' <summary>When True, the typed value is written back on Enter and when the box is left.</summary>
        Public Property AutoUpdateValues As Boolean
        Public Property DefaultUnit_Imperial As String = ""
        Public Property DefaultUnit_Metric As String = ""
        ''' <summary>Globals.DisplayTypes in the original (another library): held as Object.</summary>
        Public Property DisplayType As Object

        ''' <summary>Decimal places shown.</summary>
        Public Property Digits As Integer
            Get
                Return _digits
            End Get
            Set(value As Integer)
                _digits = Math.Max(0, value)
                ShowValues()
            End Set
        End Property

        ''' <summary>Name of the public property shown and written, e.g. "Position_X".</summary>
        Public Property DisplayProperty As String
            Get
                Return _displayProperty
            End Get
            Set(value As String)
                _displayProperty = If(value, "")
                ShowValues()
            End Set
        End Property

        ''' <summary>The objects whose property is shown; the box is empty when their values differ.</summary>
        Public Property Objects As IEnumerable
            Get
                Return _objects
            End Get
            Set(value As IEnumerable)
                _objects = value
                ShowValues()
            End Set
        End Property

        Private Function PropertyOf(o As Object) As PropertyInfo
            If o Is Nothing OrElse _displayProperty = "" Then Return Nothing
            Return o.GetType().GetProperty(_displayProperty, BindingFlags.Public Or BindingFlags.Instance)
        End Function

        ''' <summary>Reads the property of all objects into the text.</summary>
        Private Sub ShowValues()
            If _objects Is Nothing OrElse _displayProperty = "" Then Return
            Dim shown As String = Nothing
            For Each o As Object In _objects
                Dim p As PropertyInfo = PropertyOf(o)
                If p Is Nothing OrElse Not p.CanRead Then Continue For
                Dim t As String = Convert.ToDouble(p.GetValue(o, Nothing)).ToString(If(_digits = 0, "0", "0." & New String("#"c, _digits)))
                If shown Is Nothing Then
                    shown = t
                ElseIf shown <> t Then
                    shown = ""
                    Exit For
                End If
            Next
            If shown IsNot Nothing Then Text = shown
        End Sub

        ''' <summary>Writes the typed number to the property of every object. An empty or unreadable text writes nothing.</summary>
        Public Sub UpdateValues()
            If _objects Is Nothing OrElse _displayProperty = "" Then Return
            Dim v As Double
            Dim t As String = Text.Trim()
            For Each u As String In New String() {DefaultUnit_Metric, DefaultUnit_Imperial}
                If u <> "" AndAlso t.EndsWith(u) Then t = t.Substring(0, t.Length - u.Length).Trim()
            Next
            If Not Double.TryParse(t, NumberStyles.Float, CultureInfo.CurrentCulture, v) AndAlso
               Not Double.TryParse(t, NumberStyles.Float, CultureInfo.InvariantCulture, v) Then Return
            For Each o As Object In _objects
                Dim p As PropertyInfo = PropertyOf(o)
                If p IsNot Nothing AndAlso p.CanWrite Then p.SetValue(o, Convert.ChangeType(v, p.PropertyType), Nothing)
            Next
        End Sub

        ''' <summary>Shows the objects' current values again, then repaints.</summary>
        Public Overrides Sub Refresh()
            ShowValues()
            MyBase.Refresh()
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Enter AndAlso AutoUpdateValues Then UpdateValues() : e.SuppressKeyPress = True
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            If AutoUpdateValues Then UpdateValues()
        End Sub

    End Class

End Namespace

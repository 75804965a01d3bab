' Wraps a DControls.InputLabel in a plain Control that implements the DevExpress IAnyControlEdit
' contract, so the label can be hosted as an in-place editor. The constructor docks the label over
' the whole control and sets its defaults. It also subscribes to the label's AfterChangeValue,
' which copies the label's value into editValueObject and raises EditValueChanged. Writing
' EditValue goes the other way and pushes the value into the label as a Double. Draw is empty and
' SupportsDraw is False, so this control never paints a static image of itself.
Imports System.ComponentModel
Imports DevExpress.Data
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports DevExpress.Utils.Base
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Frames
Imports DevExpress.Utils.Helpers
Imports DevExpress.Utils.Contexts
Imports Rentelin.Tools
Imports DevExpress.XtraEditors.CustomEditor

Public Class TPGEdit_InputLabel
    Inherits Control
    Implements IAnyControlEdit, ICloneable


    ''' <summary>
    ''' The label is created in the constructor and owned by this control, which disposes it from
    ''' its Disposed handler.
    ''' </summary>
    Public InputLabel As DControls.InputLabel

    Public Sub New()
        InputLabel = New DControls.InputLabel

        ' Making this control the label's parent and filling it means the label covers the whole
        ' editor area.
        InputLabel.Parent = Me
        InputLabel.Dock = DockStyle.Fill
        InputLabel.HideCaption = True
        InputLabel.ValueAlignment = HorizontalAlignment.Left
        InputLabel.UnitText = "cm"
        ' The defaults allow values from -10,000,000 to 10,000,000 with one decimal place, shown
        ' with a "cm" unit and no caption.
        InputLabel.MinValue = -10000000
        InputLabel.MaxValue = 10000000
        InputLabel.DecimalPlaces = 1
        InputLabel.ValueOffset = 0

        AddHandler InputLabel.AfterChangeValue, AddressOf InputLabel_AfterChangeValue
    End Sub

    ''' <summary>
    ''' Only the configuration is copied to the new instance, not the current value. The clone
    ''' therefore starts with EditValue Nothing, and its caption and alignment come from its own
    ''' constructor.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim tpInputLabel As New TPGEdit_InputLabel
        tpInputLabel.InputLabel.MinValue = InputLabel.MinValue
        tpInputLabel.InputLabel.MaxValue = InputLabel.MaxValue
        tpInputLabel.InputLabel.UnitText = InputLabel.UnitText
        tpInputLabel.InputLabel.DecimalPlaces = InputLabel.DecimalPlaces
        tpInputLabel.InputLabel.Increment = InputLabel.Increment
        tpInputLabel.InputLabel.UseMeasurement = InputLabel.UseMeasurement
        tpInputLabel.InputLabel.ValueOffset = InputLabel.ValueOffset

        Return tpInputLabel
    End Function

    ''' <summary>
    ''' This writes the backing field directly instead of going through the EditValue setter, so the
    ''' value is not pushed back into the label that just produced it.
    ''' </summary>
    Private Sub InputLabel_AfterChangeValue(sender As Object)
        editValueObject = InputLabel.Value

        RaiseEvent EditValueChanged(Me, New EventArgs)
    End Sub

    Private Sub TPGEdit_InputLabel_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        InputLabel.Dispose()
    End Sub

    Public ReadOnly Property AllowBitmapCache As Boolean Implements IAnyControlEdit.AllowBitmapCache
        Get
            Return False
        End Get
    End Property
    Public ReadOnly Property AllowBorder As Boolean Implements IAnyControlEdit.AllowBorder
        Get
            Return True
        End Get
    End Property

    Protected Overrides Sub OnClick(e As EventArgs)
        MyBase.OnClick(e)
    End Sub
    ''' <summary>
    ''' This returns False for every point, whatever it is.
    ''' </summary>
    Public Function AllowClick(ByVal point As System.Drawing.Point) As Boolean Implements IAnyControlEdit.AllowClick

        Return False

    End Function

    ''' <summary>
    ''' The size is taken from the label's current size, and the Graphics argument is not used.
    ''' </summary>
    Public Function CalcSize(ByVal g As System.Drawing.Graphics) As System.Drawing.Size Implements IAnyControlEdit.CalcSize
        Return InputLabel.Size
    End Function

    Public Sub Draw(ByVal cache As GraphicsCache, ByVal viewInfo As AnyControlEditViewInfo) Implements IAnyControlEdit.Draw
    End Sub
    Private editValueObject As Object
    Public Property EditValue As Object Implements IAnyControlEdit.EditValue
        Get
            Return editValueObject
        End Get
        Set(ByVal value As Object)
            ' A write is made when the first non-Nothing value arrives or when the value differs
            ' from the stored one. For example, if 2.5 is stored, setting 2.5 changes nothing,
            ' while setting 3 stores 3 and sets the label to 3.0. CType throws if the value cannot
            ' be converted to Double.
            If (editValueObject Is Nothing AndAlso value IsNot Nothing) OrElse editValueObject <> value Then
                editValueObject = value
                InputLabel.Value = CType(value, Double)
            End If
        End Set
    End Property

    Public Event EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Implements IAnyControlEdit.EditValueChanged

    ''' <summary>
    ''' The display text is always an empty string, whatever value is passed.
    ''' </summary>
    Public Function GetDisplayText(ByVal EditValue As Object) As String Implements IAnyControlEdit.GetDisplayText
        Return ""
    End Function

    ''' <summary>
    ''' Returning True claims every key for the editor, so no key is left to the host.
    ''' </summary>
    Public Function IsNeededKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean Implements IAnyControlEdit.IsNeededKey
        Return True
    End Function

    Public Sub SetupAsDrawControl() Implements IAnyControlEdit.SetupAsDrawControl
    End Sub
    Public Sub SetupAsEditControl() Implements IAnyControlEdit.SetupAsEditControl
    End Sub
    Public ReadOnly Property SupportsDraw As Boolean Implements IAnyControlEdit.SupportsDraw
        Get
            Return False
        End Get
    End Property
End Class

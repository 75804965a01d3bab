' Wraps a ctrWheel control so that a DevExpress any-control editor can host it, with values
' passing both ways through EditValue. Setting EditValue pushes the value into the wheel, as
' either an angle or a slot list depending on the wheel's EditMode. When the wheel reports an
' angle change, the handler stores the angle back in EditValue and raises EditValueChanged. Clone
' builds a fresh wrapper that carries over the wheel's mode and selection settings.
Imports System.ComponentModel

Public Class TPGEdit_Wheel
    Inherits Control
    Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit
    Implements ICloneable

    Public WheelEdit As New ctrWheel

    Public Sub New()
        WheelEdit.Parent = Me
        Me.AllowDrop = True
        ' The size is taken from the wheel before docking, so the wrapper starts at the wheel's
        ' own size, and CalcSize later reports that size to the host.
        Me.Size = WheelEdit.Size
        WheelEdit.Dock = DockStyle.Fill
        AddHandler WheelEdit.OnChangeAngle, AddressOf WheelEdit_OnChangeAngle
    End Sub

    Private Sub WheelEdit_OnChangeAngle(sender As Object, e As System.EventArgs)
        ' Assigning through the property rather than the field runs the setter, which writes the
        ' value back into the wheel before listeners are notified.
        EditValue = WheelEdit.CurrentAngle
        RaiseEvent EditValueChanged(Me, New EventArgs)
    End Sub

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim n As New TPGEdit_Wheel
        ' Only these four wheel settings are carried over, and the clone's EditValue stays
        ' Nothing.
        n.WheelEdit.EditMode = WheelEdit.EditMode
        n.WheelEdit.SlotList = WheelEdit.SlotList
        n.WheelEdit.MultiSelection = WheelEdit.MultiSelection
        n.WheelEdit.IsMultiSelection = WheelEdit.IsMultiSelection
        Return n
    End Function

    ReadOnly Property AllowBitmapCache As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.AllowBitmapCache
        Get
            ' With SupportsDraw also False and Draw left empty, the editor offers no painted image
            ' of itself.
            Return False
        End Get
    End Property

    ReadOnly Property AllowBorder As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.AllowBorder
        Get
            Return True
        End Get
    End Property

    Function AllowClick(point As System.Drawing.Point) As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.AllowClick
        Return True
    End Function

    Function CalcSize(g As System.Drawing.Graphics) As System.Drawing.Size Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.CalcSize
        Return Me.Size
    End Function

    Sub Draw(cache As DevExpress.Utils.Drawing.GraphicsCache, viewInfo As DevExpress.XtraEditors.CustomEditor.AnyControlEditViewInfo) Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.Draw
    End Sub

    Dim _EditValue As Object
    Property EditValue As Object Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.EditValue
        Get
            Return _EditValue
        End Get
        Set(value As Object)
            _EditValue = value
            ' EditValue is an untyped Object, so its meaning follows the mode: it is an angle when
            ' EditMode is False and a slot list when it is True.
            If Not WheelEdit.EditMode Then
                WheelEdit.CurrentAngle = value
            Else
                WheelEdit.SlotList = value
            End If
        End Set
    End Property

    Event EditValueChanged As EventHandler Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.EditValueChanged

    Function GetDisplayText(EditValue As Object) As String Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.GetDisplayText
        ' The display text is always empty, whatever value is passed in.
        Return ""
    End Function

    Function IsNeededKey(e As System.Windows.Forms.KeyEventArgs) As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.IsNeededKey
        ' Returning True claims every key for the editor.
        Return True
    End Function

    Sub SetupAsDrawControl() Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.SetupAsDrawControl
    End Sub

    Sub SetupAsEditControl() Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.SetupAsEditControl
    End Sub

    ReadOnly Property SupportsDraw As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.SupportsDraw
        Get
            Return False
        End Get
    End Property
End Class

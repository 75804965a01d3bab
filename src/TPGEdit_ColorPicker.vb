' Wraps a DControls.PopupColorPickerEditor in a Windows Forms control so it can serve as a
' DevExpress IAnyControlEdit in-place editor. The picker fills the host control. When the user
' changes the color, SelectedColor is copied into the cached edit value and EditValueChanged is
' raised. Assigning EditValue pushes the value back into the picker. The painting hooks are empty
' and SupportsDraw returns False, so the editor reports that it does not draw itself.
Imports System.ComponentModel
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraEditors.Repository

Public Class TPGEdit_ColorPicker
    Inherits System.Windows.Forms.Control
    Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit
    Implements ICloneable

    ''' <summary>
    ''' Created once in the constructor and disposed together with this control; it is set to
    ''' Nothing on disposal, so members that touch it must not run after that.
    ''' </summary>
    Public ColorPicker As DControls.PopupColorPickerEditor
    Public Sub New()

        ColorPicker = New DControls.PopupColorPickerEditor
        ColorPicker.Parent = Me
        ColorPicker.Dock = DockStyle.Fill


        AddHandler ColorPicker.OnChangeColor, AddressOf ColorPicker_OnChangeColor
    End Sub

    ''' <summary>
    ''' Returns a fresh editor and copies no value, so the clone starts with a null EditValue.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Return New TPGEdit_ColorPicker
    End Function

    ''' <summary>
    ''' Stores the color before raising the event so that handlers reading EditValue already see the
    ''' new color.
    ''' </summary>
    Private Sub ColorPicker_OnChangeColor(sender As Object, e As EventArgs)
        _EditValue = Me.ColorPicker.SelectedColor
        RaiseEvent EditValueChanged(Me, New EventArgs)
    End Sub


    Private Sub TPGEdit_ColorPicker_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Me.ColorPicker.Dispose()
        Me.ColorPicker = Nothing
    End Sub
    Dim _EditValue As Object

    Public ReadOnly Property AllowBitmapCache As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.AllowBitmapCache
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowBorder As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.AllowBorder
        Get
            Return True
        End Get
    End Property

    Public Function AllowClick(ByVal point As System.Drawing.Point) As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.AllowClick
        Return True
    End Function

    Public Function CalcSize(ByVal g As System.Drawing.Graphics) As System.Drawing.Size Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.CalcSize
        ' The reported size is whatever size the hosted picker currently has.
        Return ColorPicker.Size
    End Function

    Public Sub Draw(ByVal cache As DevExpress.Utils.Drawing.GraphicsCache, ByVal viewInfo As DevExpress.XtraEditors.CustomEditor.AnyControlEditViewInfo) Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.Draw

    End Sub

    Public Property EditValue As Object Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.EditValue
        Get
            Return _EditValue
        End Get
        Set(ByVal value As Object)
            ' The picker is written only when the value differs from the cached one, so assigning
            ' the same value again leaves the picker untouched.
            If _EditValue <> value Then
                _EditValue = value
                Me.ColorPicker.SelectedColor = value
            End If
        End Set
    End Property

    Public Event EditValueChanged(sender As Object, e As EventArgs) Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.EditValueChanged

    Public Function GetDisplayText(ByVal EditValue As Object) As String Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.GetDisplayText
        ' Returns empty display text for every value.
        Return ""
    End Function

    Public Function IsNeededKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.IsNeededKey
        Return True
    End Function

    Public Sub SetupAsDrawControl() Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.SetupAsDrawControl

    End Sub

    Public Sub SetupAsEditControl() Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.SetupAsEditControl

    End Sub

    Public ReadOnly Property SupportsDraw As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.SupportsDraw
        Get
            Return False
        End Get
    End Property
End Class

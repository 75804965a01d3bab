' Hosts a VectorEditor that fills a Windows Forms control, so it can act as a DevExpress
' IAnyControlEdit in-place editor. When the user changes the value, OutputValue is copied into the
' cached edit value and EditValueChanged is raised. Assigning an EditValue that differs from the
' cache writes it into OutputValue. Clone builds a new host and copies the range, unit, decimal
' places, increment and measurement settings, then refreshes the editor's controls, so the copy is
' configured like the original but carries none of its value. Clicks are refused and self-drawing
' is not supported.
Imports System.ComponentModel
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraEditors.Repository
Imports SlimDX

Public Class TPGEdit_VectorEditor
    Inherits System.Windows.Forms.Control
    Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit
    Implements ICloneable

    ''' <summary>
    ''' Built in the constructor and public, so callers can set its range, units and precision;
    ''' Clone copies those same settings.
    ''' </summary>
    Public VectorEditor As VectorEditor
    Public Sub New()

        VectorEditor = New Depence_2.VectorEditor
        VectorEditor.Parent = Me
        VectorEditor.Dock = DockStyle.Fill

        AddHandler VectorEditor.OnChangeValue, AddressOf VectorEditor_OnChangeValue
    End Sub

    ''' <summary>
    ''' The value is stored before the event is raised, so handlers reading EditValue get the
    ''' editor's new OutputValue.
    ''' </summary>
    Private Sub VectorEditor_OnChangeValue(sender As Object, e2 As EventArgs)
        _EditValue = Me.VectorEditor.OutputValue
        RaiseEvent EditValueChanged(Me, New EventArgs)
    End Sub

    Dim _EditValue As Object

    Public Property EditValue As Object Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.EditValue
        Get
            Return _EditValue
        End Get
        Set(ByVal value As Object)
            ' Only a differing value is written into OutputValue; reassigning the cached value
            ' leaves the editor unchanged.
            If _EditValue <> value Then
                _EditValue = value
                VectorEditor.OutputValue = value
            End If
        End Set
    End Property
    Public ReadOnly Property SupportsDraw As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.SupportsDraw
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property AllowBorder As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.AllowBorder
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowBitmapCache As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.AllowBitmapCache
        Get
            Return False
        End Get
    End Property

    Public Event EditValueChanged(sender As Object, e As EventArgs) Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.EditValueChanged

    Public Sub Draw(ByVal cache As DevExpress.Utils.Drawing.GraphicsCache, ByVal viewInfo As DevExpress.XtraEditors.CustomEditor.AnyControlEditViewInfo) Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.Draw
    End Sub


    Public Sub SetupAsDrawControl() Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.SetupAsDrawControl
    End Sub

    Public Sub SetupAsEditControl() Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.SetupAsEditControl
    End Sub


    Public Function Clone() As Object Implements ICloneable.Clone
        Dim bt As New TPGEdit_VectorEditor
        ' Copies configuration only; the clone's EditValue stays Nothing until it is assigned.
        bt.VectorEditor.MinValue = Me.VectorEditor.MinValue
        bt.VectorEditor.MaxValue = Me.VectorEditor.MaxValue
        bt.VectorEditor.UnitText = Me.VectorEditor.UnitText
        bt.VectorEditor.DecimalPlaces = Me.VectorEditor.DecimalPlaces
        bt.VectorEditor.Increment = Me.VectorEditor.Increment
        bt.VectorEditor.UseMeasurement = Me.VectorEditor.UseMeasurement
        ' Called after all settings have been copied, so the child controls are refreshed once
        ' against the complete configuration.
        bt.VectorEditor.UpdateEditorControls()
        Return bt
    End Function

    Public Function CalcSize(ByVal g As System.Drawing.Graphics) As System.Drawing.Size Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.CalcSize
        ' The reported size follows the hosted editor's current size.
        Return Me.VectorEditor.Size
    End Function

    Public Function GetDisplayText(ByVal EditValue As Object) As String Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.GetDisplayText
        Return ""
    End Function

    Public Function IsNeededKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.IsNeededKey
        Return True
    End Function

    Public Function AllowClick(ByVal point As System.Drawing.Point) As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.AllowClick
        ' Reports clicks as not allowed at any point.
        Return False
    End Function
End Class

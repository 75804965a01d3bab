' Hosts a LightShutterFrameControl as a DevExpress IAnyControlEdit so that a set of four framing
' shutters can be edited in place. The edit value is a FourFramingShutters. When the user changes
' a frame, the A and B values of frames 0 to 3 are copied into a new FourFramingShutters, which
' becomes the edit value, and EditValueChanged is raised. Assigning EditValue copies the same four
' pairs back into the frames and repaints the control. The barn-door flag is fixed at
' construction, handed to the frame control and carried over to clones.
Imports System.ComponentModel
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraEditors.Repository
Imports V3D.Objects
Imports DControls

Public Class TPGEdit_ManualFramingShutters
    Inherits System.Windows.Forms.Control
    Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit
    Implements ICloneable

    Public FramesControl As LightShutterFrameControl

    ''' <summary>
    ''' Auto-property: changing it after construction does not reach FramesControl.BarnDoors, which
    ''' is set only in the constructor.
    ''' </summary>
    Public Property Barndoor As Boolean = False
    Public Sub New(ByVal _BarnDoor As Boolean)
        MyBase.New()
        Me.Barndoor = _BarnDoor

        FramesControl = New LightShutterFrameControl

        FramesControl.Parent = Me
        FramesControl.BarnDoors = _BarnDoor
        ' The host takes the frame control's size before the child is docked, so the host starts
        ' at the child's natural size.
        Me.Size = FramesControl.Size
        FramesControl.Dock = DockStyle.Left

        AddHandler FramesControl.UserChangeFrame, AddressOf FramesControl_UserChangeFrame

    End Sub

    Dim _aditValue As Object

    ''' <summary>
    ''' The frame and index arguments are ignored; all four frames are re-read each time, so editing
    ''' frame 2 still yields an object holding the current A and B of frames 0, 1 and 3.
    ''' </summary>
    Private Sub FramesControl_UserChangeFrame(sender As Object, frame As LightShutterFrameControl.FrameShutter, index As Integer)


        Dim f As New FourFramingShutters

        For idx = 0 To 3
            f.A(idx) = FramesControl.Frames(idx).A
            f.B(idx) = FramesControl.Frames(idx).B
        Next

        ' A new object is built on every change, so holders of an earlier edit value do not see
        ' later edits.
        _aditValue = f

        RaiseEvent EditValueChanged(Me, New EventArgs)

    End Sub


    Public Function Clone() As Object Implements ICloneable.Clone
        ' Only the barn-door flag is carried over; the clone starts without an edit value.
        Return New TPGEdit_ManualFramingShutters(Me.Barndoor)
    End Function

    Public Property EditValue As Object Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.EditValue
        Get
            Return _aditValue
        End Get
        Set(ByVal value As Object)
            ' Nothing is stored as the value but leaves the frames as they were, so the control
            ' keeps showing the previous shutters. A non-null value must be a FourFramingShutters,
            ' or the conversion below throws InvalidCastException.
            _aditValue = value
            If value IsNot Nothing Then
                Dim f As FourFramingShutters = value

                ' Assumes FramesControl.Frames and the A and B arrays each hold at least four
                ' entries.
                For idx = 0 To 3
                    FramesControl.Frames(idx).A = f.A(idx)
                    FramesControl.Frames(idx).B = f.B(idx)
                Next
                ' Repaints so that the A and B values written directly into the frames become
                ' visible.
                FramesControl.Invalidate()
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

    Public Function CalcSize(ByVal g As System.Drawing.Graphics) As System.Drawing.Size Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.CalcSize
        Return Me.FramesControl.Size
    End Function

    Public Function GetDisplayText(ByVal EditValue As Object) As String Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.GetDisplayText
        Return ""
    End Function

    Public Function IsNeededKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.IsNeededKey
        Return True
    End Function

    Public Function AllowClick(ByVal point As System.Drawing.Point) As Boolean Implements DevExpress.XtraEditors.CustomEditor.IAnyControlEdit.AllowClick
        Return True
    End Function

End Class

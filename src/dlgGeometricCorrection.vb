' Edits the geometric correction settings of a list of TGeoCorrection objects at once. ShowDialog
' copies the first item's four corner points, soft edges, water screen mask values and invert
' flags into the Picking control and input labels, then shows the form modally. After loading,
' each change handler writes the edited value to every object in ObjList. Only corner-point edits
' call Generate on the objects.
Imports SlimDX
Imports V3D.Objects

Public Class dlgGeometricCorrection

    Public ObjList As List(Of TGeoCorrection)

    ''' <summary>
    ''' True only while ShowDialog fills the controls. Every change handler except btnReset_Click
    ''' returns early while it is set, so loading values neither writes back to the objects nor
    ''' regenerates them.
    ''' </summary>
    Private bInit As Boolean = False

    Public Sub New()
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)
    End Sub

    ''' <summary>
    ''' Shadows the base ShowDialog. The displayed values come from List(0), so an empty list throws
    ''' here. ObjList keeps this same list, so edits land on the caller's objects.
    ''' </summary>
    Public Shadows Function ShowDialog(List As List(Of TGeoCorrection)) As DialogResult

        ObjList = List
        bInit = True
        Picking.SetTexelPoint(0, New PointF(List(0).ap1.X, List(0).ap1.Y))
        Picking.SetTexelPoint(1, New PointF(List(0).ap2.X, List(0).ap2.Y))
        Picking.SetTexelPoint(2, New PointF(List(0).ap3.X, List(0).ap3.Y))
        Picking.SetTexelPoint(3, New PointF(List(0).ap4.X, List(0).ap4.Y))
        Picking.Edge_Top = List(0).SoftEdge_Top
        Picking.Edge_Left = List(0).SoftEdge_Left
        Picking.Edge_Right = List(0).SoftEdge_Right
        Picking.Edge_Bottom = List(0).SoftEdge_Bottom

        lbEdgeBottom.Value = List(0).SoftEdge_Bottom
        lbEdgeLeft.Value = List(0).SoftEdge_Left
        lbEdgeRight.Value = List(0).SoftEdge_Right
        lbEdgeTop.Value = List(0).SoftEdge_Top

        lbWaterScreen.Value = List(0).WaterScreenMask
        lbWaterScreenEdge.Value = List(0).WaterScreenMaskSmooth

        cbInvertH.Checked = List(0).InvertH
        cbInvertV.Checked = List(0).InvertV

        bInit = False
        Return MyBase.ShowDialog
    End Function

    ''' <summary>
    ''' Converts a PointF from the Picking control into the Vector2 stored in ap1 to ap4.
    ''' </summary>
    Private Function PointFtoCode(pointF As PointF) As Vector2

        Return New Vector2(pointF.X, pointF.Y)
    End Function


    ''' <summary>
    ''' Writes all four texel points to every object, not just the one that moved, then calls
    ''' Generate on each.
    ''' </summary>
    Private Sub Picking_Onchange() Handles Picking.Onchange

        If bInit = True Then Return

        For Each bject In ObjList

            bject.ap1 = PointFtoCode(Picking.GetTexelPoint(0))
            bject.ap2 = PointFtoCode(Picking.GetTexelPoint(1))
            bject.ap3 = PointFtoCode(Picking.GetTexelPoint(2))
            bject.ap4 = PointFtoCode(Picking.GetTexelPoint(3))

            bject.Generate()

        Next
    End Sub

    Private Sub AfterChangeValue(sender As Object) Handles lbEdgeLeft.AfterChangeValue, lbEdgeBottom.AfterChangeValue, lbEdgeRight.AfterChangeValue, lbEdgeTop.AfterChangeValue, lbEdgeTop.AfterChangeValue
        If bInit = True Then Return

        Dim lb As DControls.InputLabel = sender

        For Each bject In ObjList

            ' The label's Tag selects the edge: 0 top, 1 right, 2 bottom, 3 left. Any other Tag
            ' changes nothing. Picking is updated as well as the objects.
            Select Case lb.Tag
                Case 0
                    bject.SoftEdge_Top = lb.Value
                    Picking.Edge_Top = lb.Value
                Case 1
                    bject.SoftEdge_Right = lb.Value
                    Picking.Edge_Right = lb.Value
                Case 2
                    bject.SoftEdge_Bottom = lb.Value
                    Picking.Edge_Bottom = lb.Value
                Case 3
                    bject.SoftEdge_Left = lb.Value
                    Picking.Edge_Left = lb.Value

            End Select

        Next
    End Sub


    Private Sub lbWaterScreen_AfterChangeValue(sender As Object) Handles lbWaterScreen.AfterChangeValue
        If bInit = True Then Return

        For Each bject In ObjList

            bject.WaterScreenMask = lbWaterScreen.Value

        Next
    End Sub

    Private Sub lbWaterScreenEdge_AfterChangeValue(sender As Object) Handles lbWaterScreenEdge.AfterChangeValue
        If bInit = True Then Return

        For Each bject In ObjList

            bject.WaterScreenMaskSmooth = lbWaterScreenEdge.Value

        Next
    End Sub

    ''' <summary>
    ''' Sets the edges and mask to 0 and the smoothing to 10, on both the labels and every object.
    ''' The invert flags are left as they are.
    ''' </summary>
    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        Picking.Reset()

        lbEdgeBottom.Value = 0
        lbEdgeLeft.Value = 0
        lbEdgeRight.Value = 0
        lbEdgeTop.Value = 0
        lbWaterScreen.Value = 0
        lbWaterScreenEdge.Value = 10

        For Each obj In ObjList
            obj.SoftEdge_Bottom = 0
            obj.SoftEdge_Left = 0
            obj.SoftEdge_Right = 0
            obj.SoftEdge_Top = 0
            obj.WaterScreenMask = 0
            obj.WaterScreenMaskSmooth = 10
        Next

    End Sub

    ''' <summary>
    ''' Handles both check boxes and writes both flags each time, so each object always matches both
    ''' boxes.
    ''' </summary>
    Private Sub cbInvertH_CheckedChanged(sender As Object, e As EventArgs) Handles cbInvertH.CheckedChanged, cbInvertV.CheckedChanged
        If bInit = True Then Return

        For Each obj In ObjList
            obj.InvertH = cbInvertH.Checked
            obj.InvertV = cbInvertV.Checked
        Next

    End Sub
End Class

' Places the selected scene objects along a line, around a circle, along a picked spline, or in a
' 3D grid, each from its own tab of editor controls. Every arrangement follows the same path: a
' button click, or a change in one of the tab's editors while its realtime box is checked, first
' records the affected properties in the undo manager and then passes the sorted selection to the
' tab's arrange routine. Each routine writes Position and, depending on options, Rotation on every
' object it places, then refreshes all world matrices once. The spline used by the spline tab is
' held in MySpline, set by dragging a spline onto edSpline and handed to the spline tool by
' Button1, whose change events re-run the spline arrangement.
Imports Depence_2.Globals
Imports V3D
Imports V3D.Helper
Imports V3D.Defines
Imports V3D.Objects

Imports Rentelin
Imports Rentelin.V3D
Imports Rentelin.Shared.UndoRedo
Imports SlimDX

Partial Public Class ArrangeTool
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The member order must match the items in cbMatrixOrientation, because Matrix_Arrange picks
    ''' the value by the combo box's selected index.
    ''' </summary>
    Private Enum OrientationTypes
        Horizontal
        Vertical
    End Enum

    Private Sub ArrangeTool_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The flat-button style with a one-pixel fixed item size hides the tab headers;
        ' SnButtonGroup1 gets one item per tab page below and drives TabControl1.SelectedIndex
        ' instead.
        TabControl1.Appearance = TabAppearance.FlatButtons
        TabControl1.ItemSize = New Size(0, 1)
        TabControl1.SizeMode = TabSizeMode.Fixed
        For i As Integer = 0 To TabControl1.TabCount - 1
            SnButtonGroup1.Items.Add(New DControls.ButtonGroupItem(TabControl1.TabPages(i).Text))
        Next

        ' The index order added here (0 left, 1 center, 2 right) is the one Line_Arrange tests
        ' against.
        rbLineArrangeMode.Items.Add(New DControls.ButtonGroupItem("From Left", GetResImage.ArrangeFromLeft_16px))
        rbLineArrangeMode.Items.Add(New DControls.ButtonGroupItem("From Center", GetResImage.ArrangeFromCenter_16px))
        rbLineArrangeMode.Items.Add(New DControls.ButtonGroupItem("From Right", GetResImage.ArrangeFromRight_16px))
        rbLineArrangeMode.SelectedIndex = 0

        ' Binding to the enum's values lets ArrangeBySpline read SelectedValue directly as a
        ' TOrientation; index 1 selects the enum's second member as the default.
        cbSplineAlign.DataSource = [Enum].GetValues(GetType(TOrientation))
        cbSplineAlign.SelectedIndex = 1

        ' Lets edits made in the spline tool re-run the spline arrangement when realtime is on;
        ' see Spline_RealtimeChenge.
        AddHandler Core.Session.V3DEngine.Toolset.SplineTool.OnSplineChanged, AddressOf Spline_RealtimeChenge
    End Sub

    Private Sub SnButtonGroup1_OnChangeSelectedIndex(sender As Object, e As EventArgs) Handles SnButtonGroup1.OnChangeSelectedIndex
        TabControl1.SelectedIndex = SnButtonGroup1.SelectedIndex
    End Sub

#Region "Line Tab"

    ''' <summary>
    ''' Runs on every change of the line editors while realtime is checked. The undo snapshot is
    ''' taken before Line_Arrange, so it holds the values from before this change; Rotation is
    ''' included only when angles are applied, matching what Line_Arrange writes.
    ''' </summary>
    Private Sub Line_RealtimeArrangeOptionsChange(sender As Object) Handles edPosZ_Line.AfterChangeValue, edPosY_Line.AfterChangeValue, edPosX_Line.AfterChangeValue, edRotZ_Line.AfterChangeValue, edRotY_Line.AfterChangeValue, edRotX_Line.AfterChangeValue, edRotZ_Line_to.AfterChangeValue, edRotY_Line_to.AfterChangeValue, edRotX_Line_To.AfterChangeValue
        If Core.Session.Project.SelectionManager.SelectedObjectsSorted.Count = 0 Then Exit Sub
        If cbRealtime_Line.Checked = True Then
            Dim Props As String()
            If cbLineAnglesActive.Checked = True Then
                Props = {"Position", "Rotation"}
            Else
                Props = {"Position"}
            End If
            UndoManager.BeforePropertyChangeList("Arrange Line", Core.Session.Project.SelectionManager.SelectedObjectsSorted.ToArray, Props)
            Line_Arrange(Core.Session.Project.SelectionManager.SelectedObjectsSorted)
        End If
    End Sub

    Private Sub Line_RealtimeValueWasChanged(sender As Object) Handles edPosZ_Line.AfterValueWasChanged, edPosY_Line.AfterValueWasChanged, edPosX_Line.AfterValueWasChanged, edRotZ_Line.AfterValueWasChanged, edRotY_Line.AfterValueWasChanged, edRotX_Line.AfterValueWasChanged, edRotZ_Line_to.AfterValueWasChanged, edRotY_Line_to.AfterValueWasChanged, edRotX_Line_To.AfterValueWasChanged
    End Sub

    ''' <summary>
    ''' The position editors give the step between consecutive objects, and the two rotation triples
    ''' give the first and last object's angles, interpolated linearly. Objects are placed in list
    ''' order. Example with three objects, step (2,0,0) and selection center at the origin: From
    ''' Left gives x = 0, 2, 4; From Center gives -2, 0, 2; From Right gives 0, -2, -4.
    ''' </summary>
    Private Sub Line_Arrange(ByVal nullList As List(Of TNullObject))
        Dim Xpos_0 As Single = edPosX_Line.Value
        Dim Ypos_0 As Single = edPosY_Line.Value
        Dim Zpos_0 As Single = edPosZ_Line.Value

        Dim Xrot_0 As Single = edRotX_Line.Value
        Dim Yrot_0 As Single = edRotY_Line.Value
        Dim Zrot_0 As Single = edRotZ_Line.Value

        Dim Xrot_1 As Single = edRotX_Line_To.Value
        Dim Yrot_1 As Single = edRotY_Line_to.Value
        Dim Zrot_1 As Single = edRotZ_Line_to.Value

        ' Editor values are read before this check, so an empty list returns without touching any
        ' object.
        If nullList.Count = 0 Then Exit Sub


        ' The center is copied into a local once, so moving objects inside the loop does not shift
        ' the anchor.
        Dim NewCenter As SlimDX.Vector3 = TEditor.SelectionCenter
        Dim MySlot As SlimDX.Vector3 = New Vector3(Xpos_0, Ypos_0, Zpos_0)
        ' Despite its name this is the full span from first to last object, step times (count -
        ' 1); the center mode shifts the start back by half of it so the row is centered on the
        ' selection center.
        Dim TotalHalfSize As SlimDX.Vector3 = Vector3.Multiply(MySlot, nullList.Count - 1)

        If rbLineArrangeMode.SelectedIndex = 1 Then
            NewCenter -= Vector3.Multiply(TotalHalfSize, 0.5)
        End If

        Dim currentPos As SlimDX.Vector3 = NewCenter

        ' Per-object rotation increment: the end-minus-start angles split into count - 1 equal
        ' steps, so the last object receives exactly the end angles. With a single object the
        ' divisor is zero, but the increment is only added after that object has been set, so it
        ' gets the start angles.
        Dim MyDist As New Vector3(Xrot_1 - Xrot_0, Yrot_1 - Yrot_0, Zrot_1 - Zrot_0)
        MyDist = Vector3.Multiply(MyDist, 1 / (nullList.Count - 1))

        Dim curRot As New Vector3(Xrot_0, Yrot_0, Zrot_0)

        For i As Integer = 0 To nullList.Count - 1
            Dim MyNull As TNullObject = nullList(i)

            ' Position is set before the step is applied, so the first object sits exactly at the
            ' start point.
            MyNull.Position = currentPos

            ' From Right walks in the negative step direction from the center; From Left and From
            ' Center both walk forward and differ only in the shifted start.
            If rbLineArrangeMode.SelectedIndex = 2 Then
                currentPos -= MySlot
            Else
                currentPos += MySlot
            End If

            If cbLineAnglesActive.Checked = True Then
                Dim tempEuler As Vector3 = MyNull.Rotation.EulaAngles
                tempEuler = curRot
                ' A new Rotation is built from the interpolated Euler triple, replacing the
                ' object's previous rotation.
                MyNull.Rotation = New Rotation(tempEuler)

                curRot += MyDist
            End If

        Next

        ' World matrices are refreshed once after all objects are moved rather than per object.
        Core.Session.Project.UpdateAllWorldMatrix()
    End Sub

    ''' <summary>
    ''' Same undo-then-arrange sequence as the realtime handler, but without the realtime check; the
    ''' mode selector calls it with Nothing arguments to re-run the line arrangement.
    ''' </summary>
    Private Sub btnArrangeLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArrangeLine.Click
        If Core.Session.Project.SelectionManager.SelectedObjectsSorted.Count = 0 Then Exit Sub
        Dim Props As String()
        If cbLineAnglesActive.Checked = True Then
            Props = {"Position", "Rotation"}
        Else
            Props = {"Position"}
        End If
        UndoManager.BeforePropertyChangeList("Arrange Line", Core.Session.Project.SelectionManager.SelectedObjectsSorted.ToArray, Props)
        Line_Arrange(Core.Session.Project.SelectionManager.SelectedObjectsSorted)
    End Sub

    Private Sub rbLineArrangeMode_OnChangeSelectedIndex(sender As Object, e As EventArgs) Handles rbLineArrangeMode.OnChangeSelectedIndex
        If cbRealtime_Line.Checked = True Then
            btnArrangeLine_Click(Nothing, Nothing)
        End If
    End Sub

#End Region

#Region "Circle"
    ''' <summary>
    ''' Same pattern as the line tab: skip on an empty selection, snapshot Position (plus Rotation
    ''' when angles are applied) for undo, then arrange.
    ''' </summary>
    Private Sub Circle_RealtimeCircleChange(sender As Object) Handles edRadiusCircle.AfterChangeValue, edStopCircle.AfterChangeValue, edStartCircle.AfterChangeValue, edRotZCircle.AfterChangeValue, edRotYCircle.AfterChangeValue, edRotXCircle.AfterChangeValue
        If Core.Session.Project.SelectionManager.SelectedObjectsSorted.Count = 0 Then Exit Sub
        If cbRealtimeCircle.Checked = True Then
            Dim Props As String()
            If cbAnglesActiveCircle.Checked = True Then
                Props = {"Position", "Rotation"}
            Else
                Props = {"Position"}
            End If
            UndoManager.BeforePropertyChangeList("Arrange Circle", Core.Session.Project.SelectionManager.SelectedObjectsSorted.ToArray, Props)
            Circle_Arrange(Core.Session.Project.SelectionManager.SelectedObjectsSorted)
        End If
    End Sub

    Private Sub Circle_RealtimeCircleValueWasChanged(sender As Object) Handles edRadiusCircle.AfterValueWasChanged, edStopCircle.AfterValueWasChanged, edStartCircle.AfterValueWasChanged, edRotZCircle.AfterValueWasChanged, edRotYCircle.AfterValueWasChanged, edRotXCircle.AfterValueWasChanged
    End Sub

    ''' <summary>
    ''' Places objects on a circle of the given radius around the selection center, starting at the
    ''' start angle in degrees and advancing by (stop - start) / count per object, so the stop angle
    ''' itself is never reached and a 0 to 360 range leaves no overlap between first and last.
    ''' Example with four objects, 0 to 360: angles 0, 90, 180, 270. The checked axis radio button
    ''' is the circle's normal; cosine and sine go to the two other axes.
    ''' </summary>
    Private Sub Circle_Arrange(ByVal nullList As List(Of TNullObject))
        Dim MyRadius As Single = edRadiusCircle.Value
        Dim MyStart As Single = edStartCircle.Value
        Dim MyStop As Single = edStopCircle.Value
        Dim MyRotOffset As New Vector3(edRotXCircle.Value, edRotYCircle.Value, edRotZCircle.Value)


        ' Holds the whole angular range; it is divided by the object count when advancing at the
        ' end of each iteration.
        Dim MyStep As Single = (MyStop - MyStart)
        Dim MyPos As Single = MyStart

        If nullList.Count < 1 Then Exit Sub

        Dim NewCenter = TEditor.SelectionCenter

        For i As Integer = 0 To nullList.Count - 1
            Dim MyNull As TNullObject = nullList(i)

            Dim MyNewPosX As Single
            Dim MyNewPosY As Single

            ' Angles stay in degrees for the rotation below; only the trigonometry uses radians.
            Dim MyX As Single = MyHelper.DegToRad(MyPos)

            MyNewPosX = MyRadius * Math.Cos(MyX)
            MyNewPosY = MyRadius * Math.Sin(MyX)


            Dim MyRot As New Vector3(0, 0, 0)


            ' X axis: circle in the YZ plane, cosine on Y and sine on Z, with the object turned
            ' about X by the same angle. If none of the three radio buttons is checked, the
            ' position is left as it was and the angle-derived rotation stays zero.
            If rbXAxisCircle.Checked = True Then
                MyNull.Position = New Vector3(NewCenter.X, MyNewPosX + NewCenter.Y, MyNewPosY + NewCenter.Z)
                MyRot = New Vector3(MyPos, 0, 0)
            End If
            If rbYAxisCircle.Checked = True Then
                MyNull.Position = New Vector3(MyNewPosX + NewCenter.X, NewCenter.Y, MyNewPosY + NewCenter.Z)
                ' The Y-axis case uses 360 minus the angle, turning in the opposite sense to the X
                ' and Z cases.
                MyRot = New Vector3(0, 360 - MyPos, 0)
            End If
            If rbZAxisCircle.Checked = True Then
                MyNull.Position = New Vector3(MyNewPosX + NewCenter.X, MyNewPosY + NewCenter.Y, NewCenter.Z)
                MyRot = New Vector3(0, 0, MyPos)
            End If

            If cbAnglesActiveCircle.Checked = True Then
                ' The rotation offset editors are added to the angle-derived rotation rather than
                ' replacing it.
                Dim MyNewRot As Vector3 = MyRotOffset + MyRot
                MyNull.Rotation = New Rotation(MyNewRot)
            End If

            MyPos += MyStep / nullList.Count
        Next

        Core.Session.Project.UpdateAllWorldMatrix()

    End Sub

    Private Sub btnArrangeCircle_Click(sender As Object, e As EventArgs) Handles btnArrangeCircle.Click
        If Core.Session.Project.SelectionManager.SelectedObjectsSorted.Count = 0 Then Exit Sub
        Dim Props As String()
        If cbAnglesActiveCircle.Checked = True Then
            Props = {"Position", "Rotation"}
        Else
            Props = {"Position"}
        End If
        UndoManager.BeforePropertyChangeList("Arrange Circle", Core.Session.Project.SelectionManager.SelectedObjectsSorted.ToArray, Props)

        Circle_Arrange(Core.Session.Project.SelectionManager.SelectedObjectsSorted)
    End Sub

#End Region

#Region "Spline"

    ''' <summary>
    ''' Called by the spline tool when a spline changes; it reacts only when the changed spline is
    ''' the one picked in this tab. It goes through btnArrangeSpline_Click, so each change also
    ''' records an undo step.
    ''' </summary>
    Private Sub Spline_RealtimeChenge(ByVal sender As Object)
        If MySpline Is sender And cbRealtimeSpline.Checked = True Then
            btnArrangeSpline_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Start and end editor values are percentages along the spline, divided by 100 before being
    ''' passed to it. Objects are spaced evenly: on an open spline by (end - start) / (count - 1),
    ''' so the last object lands on the end value; on a closed one by (end - start) / count, so the
    ''' last object does not fall onto the first. Example, 0 to 100 with four objects: open gives 0,
    ''' 33.3, 66.7, 100; closed gives 0, 25, 50, 75. Being public, it can be called without the undo
    ''' snapshot the button handler takes.
    ''' </summary>
    Public Sub ArrangeBySpline(ByVal ObjList As List(Of TNullObject))
        If MySpline Is Nothing OrElse ObjList.Count = 0 Then Exit Sub

        Dim MyList As New List(Of TNullObject)
        For Each null In ObjList
            ' Any spline object in the list is skipped, so the guide spline can be part of the
            ' selection without being moved.
            If TypeOf null Is Objects.TSpline3D Then Continue For
            MyList.Add(null)
        Next

        If MyList.Count = 0 Then Exit Sub

        Dim Start As Single = edSplineStartPos.Value
        Dim EndPos As Single = edSplineEndPos.Value
        Dim Orient As TOrientation = cbSplineAlign.SelectedValue

        ' Rotation offsets go to GetRotationOnSpline in radians, while the non-angle branch below
        ' passes the raw editor values to Rotation.
        Dim AngX As Single = MyHelper.DegToRad(edSplineRotOffX.Value)
        Dim AngY As Single = MyHelper.DegToRad(edSplineRotOffY.Value)
        Dim AngZ As Single = MyHelper.DegToRad(edSplineRotOffZ.Value)

        Dim Shift As Single = edSplineShift.Value

        Dim MyStep As Single
        Dim Pos As Single = Start


        For i As Integer = 0 To MyList.Count - 1
            Dim Null As TNullObject = MyList(i)

            Dim PosOnSpline As SlimDX.Vector3 = MySpline.GetPositionOnSpline(Pos / 100)

            ' The shift is a local Z offset rotated by the spline's orientation at this point with
            ' a zero offset, so the rotation offset editors change only how the object is turned,
            ' never where it sits.
            Dim shiftVec As Vector3 = New Vector3(0, 0, Shift)

            Dim myRot = MySpline.GetRotationOnSpline(Pos / 100, Orient, New Vector3(0, 0, 0))
            shiftVec = SlimDX.Vector3.TransformNormal(shiftVec, SlimDX.Matrix.RotationQuaternion(myRot.RotationQuaternion))

            Null.Position = PosOnSpline + shiftVec

            ' With angles off, every object gets the same fixed rotation from the offset editors
            ' instead of following the spline.
            If cbSplineAnglesActive.Checked = True Then
                Null.Rotation = MySpline.GetRotationOnSpline(Pos / 100, Orient, New Vector3(AngX, AngY, AngZ))
            Else
                Null.Rotation = New Rotation(edSplineRotOffX.Value, edSplineRotOffY.Value, edSplineRotOffZ.Value)
            End If

            ' The step is recomputed each iteration but has the same value every time; with one
            ' object on an open spline the divisor is zero, yet the step is only added after that
            ' object is placed.
            If MySpline.Closed = True Then
                MyStep = (EndPos - Start) / MyList.Count
            Else
                MyStep = (EndPos - Start) / (MyList.Count - 1)
            End If

            Pos += MyStep
        Next
        Core.Session.V3DEngine.MyProject.UpdateAllWorldMatrix()
    End Sub

    ''' <summary>
    ''' Snapshots both properties of the whole selection, including any spline objects
    ''' ArrangeBySpline will skip.
    ''' </summary>
    Private Sub btnArrangeSpline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArrangeSpline.Click
        If Core.Session.Project.SelectionManager.SelectedObjectsSorted.Count = 0 Then Exit Sub
        UndoManager.BeforePropertyChangeList("Arrange Spline", Core.Session.Project.SelectionManager.SelectedObjectsSorted.ToArray, {"Position", "Rotation"})
        ArrangeBySpline(Core.Session.Project.SelectionManager.SelectedObjectsSorted)
    End Sub

    ''' <summary>
    ''' Each DragOver resets the pick and re-evaluates the dragged data. Only data whose first
    ''' format is an array of TNullObject with a spline as its first element is accepted. MySpline
    ''' is set right here, so the drop handler needs to do nothing and the pick stays after the
    ''' mouse is released; leaving the box without dropping clears it again.
    ''' </summary>
    Private Sub edSpline_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles edSpline.DragOver

        edSpline.Text = ""

        MySpline = Nothing

        Dim formats As String() = e.Data.GetFormats()
        If formats.Length > 0 AndAlso formats(0) = "V3D.Objects.TNullObject[]" Then
            Dim myList As TNullObject() = e.Data.GetData(formats(0))

            If TypeOf myList(0) Is Objects.TSpline3D = True Then
                MySpline = myList(0)
                e.Effect = DragDropEffects.Copy
                edSpline.Text = MySpline.Name
            End If
        End If
    End Sub

    Private Sub edSpline_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles edSpline.DragDrop
    End Sub

    Private Sub edSpline_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edSpline.DragLeave
        MySpline = Nothing
        edSpline.Text = ""
    End Sub

    ''' <summary>
    ''' These realtime handlers re-run the spline arrangement through the button handler, so each
    ''' change also adds an undo step.
    ''' </summary>
    Private Sub Spline_Realtime(ByVal sender As Object) Handles edSplineRotOffZ.AfterChangeValue, edSplineRotOffY.AfterChangeValue, edSplineRotOffX.AfterChangeValue, edSplineEndPos.AfterChangeValue, edSplineStartPos.AfterChangeValue, edSplineShift.AfterChangeValue
        If cbRealtimeSpline.Checked = True Then
            btnArrangeSpline_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub Spline_MainPropertys_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSplineAlign.SelectedIndexChanged
        If cbRealtimeSpline.Checked = True Then
            btnArrangeSpline_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub Spline_MainActivePropertys_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSplineAnglesActive.CheckedChanged
        If cbRealtimeSpline.Checked = True Then
            btnArrangeSpline_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Opens the picked spline in the spline tool for editing; its changes come back through
    ''' OnSplineChanged.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MySpline Is Nothing = False Then
            Core.Session.V3DEngine.Toolset.CurrentToolType = TToolType.ttSplineTool
            Core.Session.V3DEngine.Toolset.SplineTool.MySpline = MySpline
        End If
    End Sub

#End Region

#Region "Matrix"

    ''' <summary>
    ''' Rnd yields a value in [0, 1), so this returns a value in [-1, 1), used as a symmetric random
    ''' factor for jitter.
    ''' </summary>
    Private Function GetRandom() As Single
        Return (Rnd() * 2 - 1)
    End Function

    ''' <summary>
    ''' Lays objects in list order onto the cells produced by CreateArray, scaled so each axis spans
    ''' the size editor's value centered on the selection center. Example: three columns and size 10
    ''' give normalized x of -1, 0, 1, which times the half size 5 becomes -5, 0, 5. Each object
    ''' also gets a random position jitter of up to plus or minus the offset editors and a random
    ''' rotation of up to plus or minus the rotation editors; new values are drawn on every call, so
    ''' each realtime change re-randomizes the layout.
    ''' </summary>
    Private Sub Matrix_Arrange(ByVal nullList As List(Of TNullObject))

#Region "Setup Values"

        Dim Nx As Integer = edMatrixCountX.Value
        Dim Ny As Integer = edMatrixCountY.Value
        Dim Nz As Integer = edMatrixCountZ.Value


        Dim div_x As Single = edMatrixSizeX.Value * 0.5
        Dim div_y As Single = edMatrixSizeY.Value * 0.5
        Dim div_z As Single = edMatrixSizeZ.Value * 0.5


        ' Combo indices are mapped to enum values by declaration order, so each item list must
        ' follow the same order as its enum.
        Dim StartCorner As StartCorners = [Enum].GetValues(GetType(StartCorners))(cbMatrixStartCorner.SelectedIndex)
        Dim Orientation As OrientationTypes = [Enum].GetValues(GetType(OrientationTypes))(cbMatrixOrientation.SelectedIndex)
        Dim Zorder As ZOrders = [Enum].GetValues(GetType(ZOrders))(cbMatrixZOrder.SelectedIndex)

#End Region


        Dim Array As List(Of Vector3) = CreateArray(Nx, Ny, Nz, StartCorner, Orientation, Zorder)

        Dim centert As Vector3 = TEditor.SelectionCenter
        Dim Divs As SlimDX.Vector3 = New Vector3(div_x, div_y, div_z)

        For i As Integer = 0 To nullList.Count - 1

            ' Objects beyond the Nx * Ny * Nz cells are left where they are.
            If i >= Array.Count Then Continue For

            Dim pos = Array(i)

            Dim node As TNullObject = nullList(i)

            Dim offset As New Vector3(GetRandom() * edMatrixOffsetX.Value, GetRandom() * edMatrixOffsetY.Value, GetRandom() * edMatrixOffsetZ.Value)
            Dim rotation As New Vector3(GetRandom() * edMatrixRotX.Value, GetRandom() * edMatrixRotY.Value, GetRandom() * edMatrixRotZ.Value)

            node.Position = centert + V3D.Helper.MyHelper.VectorMultiply(pos, Divs) + offset

            ' An axis whose rotation range is zero or less is not written, so the object's
            ' existing angle on that axis is kept.
            If edMatrixRotX.Value > 0 Then
                node.Rotation_X = rotation.X
            End If
            If edMatrixRotY.Value > 0 Then
                node.Rotation_Y = rotation.Y
            End If
            If edMatrixRotZ.Value > 0 Then
                node.Rotation_Z = rotation.Z
            End If

        Next

        Core.Session.Project.UpdateAllWorldMatrix()
    End Sub

    Private Sub btnArrangeMatrix_Click(sender As Object, e As EventArgs) Handles btnArrangeMatrix.Click
        If Core.Session.Project.SelectionManager.SelectedObjectsSorted.Count = 0 Then Exit Sub
        Dim Props As String()
        Props = {"Position", "Rotation"}
        UndoManager.BeforePropertyChangeList("Arrange Matrix", Core.Session.Project.SelectionManager.SelectedObjectsSorted.ToArray, Props)
        Matrix_Arrange(Core.Session.Project.SelectionManager.SelectedObjectsSorted)
    End Sub

    Private Sub Matrix_Change(sender As Object) Handles edMatrixCountZ.AfterChangeValue, edMatrixCountY.AfterChangeValue, edMatrixCountX.AfterChangeValue, edMatrixSizeZ.AfterChangeValue, edMatrixSizeY.AfterChangeValue, edMatrixSizeX.AfterChangeValue, edMatrixRotZ.AfterChangeValue, edMatrixRotY.AfterChangeValue, edMatrixRotX.AfterChangeValue, edMatrixOffsetZ.AfterChangeValue, edMatrixOffsetY.AfterChangeValue, edMatrixOffsetX.AfterChangeValue
        If cbRealtimeMatrix.Checked = True Then
            If Core.Session.Project.SelectionManager.SelectedObjectsSorted.Count = 0 Then Exit Sub
            Dim Props As String()
            Props = {"Position", "Rotation"}
            UndoManager.BeforePropertyChangeList("Arrange Matrix", Core.Session.Project.SelectionManager.SelectedObjectsSorted.ToArray, Props)
            Matrix_Arrange(Core.Session.Project.SelectionManager.SelectedObjectsSorted)
        End If
    End Sub

    Private Sub Matrix_Changed(sender As Object) Handles edMatrixCountZ.AfterValueWasChanged, edMatrixCountY.AfterValueWasChanged, edMatrixCountX.AfterValueWasChanged, edMatrixSizeZ.AfterValueWasChanged, edMatrixSizeY.AfterValueWasChanged, edMatrixSizeX.AfterValueWasChanged, edMatrixRotZ.AfterValueWasChanged, edMatrixRotY.AfterValueWasChanged, edMatrixRotX.AfterValueWasChanged, edMatrixOffsetZ.AfterValueWasChanged, edMatrixOffsetY.AfterValueWasChanged, edMatrixOffsetX.AfterValueWasChanged
    End Sub

    ''' <summary>
    ''' Returns Nx*Ny*Nz normalized cell positions, each coordinate in -1..1 (or 0 for an axis with
    ''' a single cell), in the walking order given by start corner, orientation and z-order. newX,
    ''' newY and newz are integer cell indices; each iteration emits the current cell, steps the
    ''' fast axis, then carries into another axis whenever an index runs past either end.
    ''' </summary>
    Private Function CreateArray(ByVal Nx As Integer, ByVal Ny As Integer, ByVal Nz As Integer, ByVal corner As StartCorners, ByVal orientation As OrientationTypes, ByVal zOrder As ZOrders) As List(Of Vector3)

        ' Counts below one are raised to one, so the list always has at least one cell and the
        ' index ranges below are valid.
        If Nx < 1 Then Nx = 1
        If Ny < 1 Then Ny = 1
        If Nz < 1 Then Nz = 1

        Dim newX As Integer = 0
        Dim newY As Integer = 0
        Dim newz As Integer = 0

        ' Starting cell: Left corners start at column 0 and Right corners at Nx - 1; row and layer
        ' depend on corner and z-order as set in these blocks.
        If zOrder = ZOrders.Front_to_Back Then
            If corner = StartCorners.LeftTop Then
                newX = 0
                newY = 0
                newz = 0
            End If
            If corner = StartCorners.RightTop Then
                newX = Nx - 1
                newY = 0
                newz = 0
            End If
            If corner = StartCorners.LeftBottom Then
                newX = 0
                newY = Ny - 1
                newz = 0
            End If
            If corner = StartCorners.RightBottom Then
                newX = Nx - 1
                newY = Ny - 1
                newz = 0
            End If
        End If

        If zOrder = ZOrders.Back_To_Front Then
            If corner = StartCorners.LeftTop Then
                newX = 0
                newY = 0
                newz = Nz - 1
            End If
            If corner = StartCorners.RightTop Then
                newX = Nx - 1
                newY = 0
                newz = Nz - 1
            End If
            If corner = StartCorners.LeftBottom Then
                newX = 0
                newY = 0
                newz = 0
            End If
            If corner = StartCorners.RightBottom Then
                newX = Nx - 1
                newY = 0
                newz = 0
            End If

        End If


        Dim List As New List(Of Vector3)

        ' The loop is bounded by the cell count, not by the indices, so exactly Max_Null positions
        ' are produced whatever path the indices take.
        Dim Max_Null As Integer = Nx * Ny * Nz
        Dim count_null As Integer = 0

        While count_null < Max_Null

            count_null += 1

            Dim x As Single = 0
            Dim y As Single = 0
            Dim z As Single = 0

            ' Maps index 0..N-1 linearly onto -1..1; e.g. Nx = 5 gives -1, -0.5, 0, 0.5, 1. A
            ' single-cell axis stays at 0, which also avoids dividing by N - 1 = 0.
            If Nx > 1 Then
                x = (2.0F / (Nx - 1)) * newX - 1
            End If
            If Ny > 1 Then
                y = (2.0F / (Ny - 1)) * newY - 1
            End If
            If Nz > 1 Then
                z = (2.0F / (Nz - 1)) * newz - 1
            End If

            Dim myVector As New Vector3(x, y, z)
            List.Add(myVector)


            ' Horizontal steps along x, away from the start corner's side; Vertical steps along y
            ' for front-to-back and along z for back-to-front.
            If orientation = OrientationTypes.Horizontal Then
                If corner = StartCorners.LeftTop Then
                    newX += 1
                End If
                If corner = StartCorners.RightTop Then
                    newX -= 1
                End If
                If corner = StartCorners.LeftBottom Then
                    newX += 1
                End If
                If corner = StartCorners.RightBottom Then
                    newX -= 1
                End If
            Else
                If orientation = OrientationTypes.Vertical Then
                    If corner = StartCorners.LeftTop And zOrder = ZOrders.Front_to_Back Then newY += 1
                    If corner = StartCorners.LeftTop And zOrder = ZOrders.Back_To_Front Then newz -= 1
                    If corner = StartCorners.RightTop And zOrder = ZOrders.Front_to_Back Then newY += 1
                    If corner = StartCorners.RightTop And zOrder = ZOrders.Back_To_Front Then newz -= 1

                    If corner = StartCorners.LeftBottom And zOrder = ZOrders.Front_to_Back Then newY -= 1
                    If corner = StartCorners.LeftBottom And zOrder = ZOrders.Back_To_Front Then newz += 1
                    If corner = StartCorners.RightBottom And zOrder = ZOrders.Front_to_Back Then newY -= 1
                    If corner = StartCorners.RightBottom And zOrder = ZOrders.Back_To_Front Then newz += 1

                End If
            End If


            ' Wrap-around and carry: an index past its upper or lower bound is reset to the other
            ' end and another axis is advanced. The checks run in sequence, so one carry can
            ' cascade within the same iteration. Example, Horizontal, LeftTop, Front_to_Back with
            ' Nx = Ny = 2, Nz = 1: cells (-1,-1,0), (1,-1,0), (-1,1,0), (1,1,0), with x wrapping
            ' to 0 and y advancing after the second cell.
            If orientation = OrientationTypes.Horizontal Then

                If newX > Nx - 1 Then

                    newX = 0

                    If zOrder = ZOrders.Front_to_Back And corner = StartCorners.LeftTop Then newY += 1
                    If zOrder = ZOrders.Front_to_Back And corner = StartCorners.LeftBottom Then newY -= 1
                    If zOrder = ZOrders.Back_To_Front And corner = StartCorners.LeftTop Then newz -= 1
                    If zOrder = ZOrders.Back_To_Front And corner = StartCorners.LeftBottom Then newz += 1
                End If

                If newX < 0 Then

                    newX = Nx - 1

                    If zOrder = ZOrders.Front_to_Back And corner = StartCorners.RightTop Then newY += 1
                    If zOrder = ZOrders.Front_to_Back And corner = StartCorners.RightBottom Then newY -= 1
                    If zOrder = ZOrders.Back_To_Front And corner = StartCorners.RightTop Then newz -= 1
                    If zOrder = ZOrders.Back_To_Front And corner = StartCorners.RightBottom Then newz += 1

                End If

                If newY > Ny - 1 Then

                    newY = 0
                    If zOrder = ZOrders.Front_to_Back And corner = StartCorners.LeftTop Then newz += 1
                    If zOrder = ZOrders.Front_to_Back And corner = StartCorners.RightTop Then newz += 1

                End If

                If newY < 0 Then

                    newY = Ny - 1
                    If zOrder = ZOrders.Front_to_Back Then newz += 1

                End If

                If newz > Nz - 1 Then

                    newz = 0

                    If zOrder = ZOrders.Back_To_Front And corner = StartCorners.LeftTop Then newY += 1
                    If zOrder = ZOrders.Back_To_Front And corner = StartCorners.RightTop Then newY += 1
                    If zOrder = ZOrders.Back_To_Front And corner = StartCorners.LeftBottom Then newY -= 1
                    If zOrder = ZOrders.Back_To_Front And corner = StartCorners.RightBottom Then newY -= 1

                End If

                If newz < 0 Then

                    newz = Nz - 1
                    If zOrder = ZOrders.Back_To_Front And corner = StartCorners.LeftTop Then newY += 1
                    If zOrder = ZOrders.Back_To_Front And corner = StartCorners.RightTop Then newY += 1
                    If zOrder = ZOrders.Back_To_Front And corner = StartCorners.LeftBottom Then newY -= 1
                    If zOrder = ZOrders.Back_To_Front And corner = StartCorners.RightBottom Then newY -= 1

                End If

            Else


                ' Vertical uses the same carry scheme, checking y first, then x, then z.
                If orientation = OrientationTypes.Vertical Then
                    If newY > Ny - 1 Then

                        newY = 0
                        If zOrder = ZOrders.Front_to_Back And corner = StartCorners.LeftTop Then newX += 1
                        If zOrder = ZOrders.Front_to_Back And corner = StartCorners.RightTop Then newX -= 1

                    End If

                    If newY < 0 Then

                        newY = Ny - 1
                        If zOrder = ZOrders.Front_to_Back And corner = StartCorners.LeftBottom Then newX += 1
                        If zOrder = ZOrders.Front_to_Back And corner = StartCorners.RightBottom Then newX -= 1


                    End If

                    If newX > Nx - 1 Then

                        newX = 0
                        If zOrder = ZOrders.Front_to_Back And corner = StartCorners.LeftTop Then newz += 1
                        If zOrder = ZOrders.Front_to_Back And corner = StartCorners.LeftBottom Then newz += 1

                        If zOrder = ZOrders.Back_To_Front And corner = StartCorners.LeftTop Then newY += 1
                        If zOrder = ZOrders.Back_To_Front And corner = StartCorners.LeftBottom Then newY -= 1
                    End If

                    If newX < 0 Then

                        newX = Nx - 1
                        If zOrder = ZOrders.Front_to_Back And corner = StartCorners.RightTop Then newz += 1
                        If zOrder = ZOrders.Front_to_Back And corner = StartCorners.RightBottom Then newz += 1

                        If zOrder = ZOrders.Back_To_Front And corner = StartCorners.RightTop Then newY += 1
                        If zOrder = ZOrders.Back_To_Front And corner = StartCorners.RightBottom Then newY -= 1

                    End If

                    If newz > Nz - 1 Then

                        newz = 0

                        If zOrder = ZOrders.Back_To_Front And corner = StartCorners.LeftTop Then newX += 1
                        If zOrder = ZOrders.Back_To_Front And corner = StartCorners.RightTop Then newX -= 1
                        If zOrder = ZOrders.Back_To_Front And corner = StartCorners.LeftBottom Then newX += 1
                        If zOrder = ZOrders.Back_To_Front And corner = StartCorners.RightBottom Then newX -= 1

                    End If

                    If newz < 0 Then

                        newz = Nz - 1
                        If zOrder = ZOrders.Back_To_Front And corner = StartCorners.LeftTop Then newX += 1
                        If zOrder = ZOrders.Back_To_Front And corner = StartCorners.RightTop Then newX -= 1
                        If zOrder = ZOrders.Back_To_Front And corner = StartCorners.LeftBottom Then newX += 1
                        If zOrder = ZOrders.Back_To_Front And corner = StartCorners.RightBottom Then newX -= 1

                    End If

                End If
            End If

        End While
        Return List
    End Function

    ''' <summary>
    ''' Changing corner, orientation or z-order re-runs the grid arrangement when realtime is on,
    ''' which also draws new random jitter.
    ''' </summary>
    Private Sub cbMatrixAlignMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbMatrixZOrder.SelectedIndexChanged, cbMatrixOrientation.SelectedIndexChanged, cbMatrixStartCorner.SelectedIndexChanged
        If cbRealtimeMatrix.Checked = True Then
            btnArrangeMatrix_Click(Nothing, Nothing)
        End If
    End Sub

#End Region

End Class

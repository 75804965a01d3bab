' A tool window that shows and edits the position, rotation and scale of the current project's
' selected objects. The constructor hooks refreshData to selection, timeline and selection-matrix
' events, and refreshData binds nine value boxes to the selection by property name. Apply records
' an undo step, writes the box values back, then rebuilds world matrices and raises the
' selection-center event. The rotation step buttons change rotations directly in 45-degree steps,
' and label double-clicks only reset box text.
Imports System.Windows.Forms
Imports V3D
Imports Rentelin.Shared
Imports Rentelin.Shared.UndoRedo
Public Class frmScreen_Transformation


    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        V3D.Translator.TranslateForm(Me)

        ' refreshData runs on each of these three events, so the boxes follow the selection, the
        ' timeline position and matrix edits. The constructor does not call it, so the boxes stay
        ' unbound until one of these events fires.
        AddHandler V3D.TEvent.AfterSelectionChange, AddressOf Me.refreshData
        AddHandler V3D.TEvent.Timeline_ChangePosition, AddressOf Me.refreshData
        AddHandler V3D.TEvent.EditorSelectionMatrixWasChanged, AddressOf Me.refreshData

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub refreshData(o As Object)
        Dim m As TBaseProject = Core.Session.Project


        ' With an empty selection the panel and Apply are disabled, but the boxes keep whatever
        ' objects they were last bound to.
        If m.SelectionManager.SelectedObjects.Count = 0 Then
            Me.TableLayoutPanel1.Enabled = False
            Me.btnApply.Enabled = False
        Else

            Me.btnApply.Enabled = True
            Me.TableLayoutPanel1.Enabled = True


            ' DisplayProperty names which property of each bound object a box works on. Each box
            ' then gets its own array of the selected objects.
            Me.tbPosX.DisplayProperty = "Position_X"
            Me.tbPosY.DisplayProperty = "Position_Y"
            Me.tbPosZ.DisplayProperty = "Position_Z"

            Me.tbRotX.DisplayProperty = "Rotation_X"
            Me.tbRotY.DisplayProperty = "Rotation_Y"
            Me.tbRotZ.DisplayProperty = "Rotation_Z"

            Me.tbScaleX.DisplayProperty = "Scale_X"
            Me.tbScaleY.DisplayProperty = "Scale_Y"
            Me.tbScaleZ.DisplayProperty = "Scale_Z"

            Me.tbPosX.Objects = m.SelectionManager.SelectedObjects.Values.ToArray
            Me.tbPosY.Objects = m.SelectionManager.SelectedObjects.Values.ToArray
            Me.tbPosZ.Objects = m.SelectionManager.SelectedObjects.Values.ToArray


            Me.tbRotX.Objects = m.SelectionManager.SelectedObjects.Values.ToArray
            Me.tbRotY.Objects = m.SelectionManager.SelectedObjects.Values.ToArray
            Me.tbRotZ.Objects = m.SelectionManager.SelectedObjects.Values.ToArray

            Me.tbScaleX.Objects = m.SelectionManager.SelectedObjects.Values.ToArray
            Me.tbScaleY.Objects = m.SelectionManager.SelectedObjects.Values.ToArray
            Me.tbScaleZ.Objects = m.SelectionManager.SelectedObjects.Values.ToArray


        End If


    End Sub

    Private Sub frmScreen_Transformation_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Core.Raise_WindowVisibleChange(Me)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        Dim m As TBaseProject = Core.Session.Project


        ' The undo snapshot must be taken before UpdateValues writes, so that undo restores the
        ' Position, Rotation and Scale held before Apply.
        UndoRedo.UndoManager.BeforePropertyChangeList("Transformation Change",
                                                  m.SelectionManager.SelectedObjects.Values, New String() {
                                                  "Position",
                                                  "Rotation",
                                                  "Scale"}.ToArray)

        tbPosX.UpdateValues()
        tbPosY.UpdateValues()
        tbPosZ.UpdateValues()


        tbRotX.UpdateValues()
        tbRotY.UpdateValues()
        tbRotZ.UpdateValues()


        tbScaleX.UpdateValues()
        tbScaleY.UpdateValues()
        tbScaleZ.UpdateValues()

        ' World matrices are rebuilt only after all nine boxes have written, and then the
        ' selection center is updated.
        m.UpdateAllWorldMatrix()
        V3D.TEvent.Raise_EditorUpdateSelectionCenter(Me)

    End Sub

    Private Sub btnRX_Down(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnRZ.MouseDown, btnRY.MouseDown, btnRX.MouseDown
        Dim m As TBaseProject = Core.Session.Project

        Dim step_buffer As Single = 45
        ' Each selected object is cast to TNullObject here.
        For Each o As V3D.Objects.TNullObject In m.SelectionManager.SelectedObjects.Values
            ' The left button steps by +45 and the right by -45. Any other button keeps the
            ' initial +45.
            If e.Button = MouseButtons.Left Then
                step_buffer = 45
            End If
            If e.Button = MouseButtons.Right Then
                step_buffer = -45
            End If
            Dim value As Single = 0
            If sender Is btnRX Then
                value = o.Rotation_X
            End If
            If sender Is btnRY Then
                value = o.Rotation_Y
            End If
            If sender Is btnRZ Then
                value = o.Rotation_Z
            End If

            ' With Alt held, Int floors the stepped value to a multiple of 45. For example,
            ' 30+45=75 gives Int(1.67)*45=45, and 30-45=-15 gives Int(-0.33)*45=-45.
            If Not My.Computer.Keyboard.AltKeyDown Then
                value += step_buffer
            Else
                value += step_buffer
                value = Int(value / 45) * 45
            End If

            ' Mod keeps the sign of the value, so 350+45=395 becomes 35, while -75 stays -75.
            Dim new_value = value Mod 360
            If sender Is btnRX Then
                o.Rotation_X = new_value
            End If
            If sender Is btnRY Then
                o.Rotation_Y = new_value
            End If
            If sender Is btnRZ Then
                o.Rotation_Z = new_value
            End If
        Next
        ' All three boxes are repainted once after every object has changed.
        tbRotX.Refresh()
        tbRotY.Refresh()
        tbRotZ.Refresh()
        m.UpdateAllWorldMatrix()
        V3D.TEvent.Raise_EditorUpdateSelectionCenter(Me)

    End Sub

    ''' <summary>
    ''' Only the text of the three boxes is set to 0. This handler does not call UpdateValues or
    ''' touch the objects.
    ''' </summary>
    Private Sub tbPosX_DoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDoubleClick

        tbPosX.Text = "0"
        tbPosY.Text = "0"
        tbPosZ.Text = "0"



    End Sub

    Private Sub tbRotX_DoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseDoubleClick

        tbRotX.Text = "0"
        tbRotY.Text = "0"
        tbRotZ.Text = "0"
    End Sub

    ''' <summary>
    ''' Scale resets to 1 rather than 0.
    ''' </summary>
    Private Sub tbScaleX_DoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label3.MouseDoubleClick

        tbScaleX.Text = "1"
        tbScaleY.Text = "1"
        tbScaleZ.Text = "1"
    End Sub

End Class

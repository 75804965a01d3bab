' A control that edits one fixture hang tool: its strip of thumbnails shows the tool's entries,
' drag-drops add or replace entries, and the editors write placement settings back to the tool.
' Entries come either from a single scene object, which is duplicated, or from a library package
' file, which is imported. After almost every change the handlers call ArrangeEntries so the tool
' lays the entries out again. SetControlValues copies the tool's state into the controls while
' bLock is set, so the change handlers do not write those values back. Changes to the entry list
' are wrapped in PauseThread_3D_Only and ResumeThread_3D_Only, and ObjectsToPlace is kept
' index-aligned with the strip's items.
Imports System.ComponentModel
Imports Depence_2.Module_Rendering
Imports V3D.Objects
Imports System
Imports SharedHelper
Imports V3D.Objects3D
Imports V3D
Imports DControls
Public Class FixtureHangTool

    ''' <summary>
    ''' The tool being edited; it is passed to the constructor, and every handler reads it or writes
    ''' to it.
    ''' </summary>
    Private hangTool As V3D.TFixtureHangTool

    ''' <summary>
    ''' The message shown when more than one scene object is dropped; HangtoolOnlyOneObject is used
    ''' as its caption.
    ''' </summary>
    <LocalizedField> Private Const HangtoolMultipleObjectsSel As String = "Group multiple objects before use in the Hang-Tool. Drag the Group Object instead."
    <LocalizedField> Private Const HangtoolOnlyOneObject As String = "Only one Object allowed"

    Public Sub New(_Tool As V3D.TFixtureHangTool)
        hangTool = _Tool
        ' Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        'Übersetzen der Controls
        Translator.TranslateControl(Me)
        edNum.Value = hangTool.Count

        HorzImageList1.Items.Clear()
        For Each E As V3D.TFixtureHangtoolEntry In hangTool.ObjectsToPlace
            Dim I As New HorzImageListItem
            I.Name = E.Name
            I.Image = E.Thumpnail
            HorzImageList1.Items.Add(I)
        Next

        ' bLock is set before the combo box is filled so that its SelectedIndexChanged handler
        ' does not write the temporary index 1 into the tool. SetControlValues later sets the real
        ' value and clears bLock.
        bLock = True
        cbSplineAlign.Items.Clear()
        ' The list holds the enum's values, and SetControlValues selects an item by CInt of the
        ' enum value. That works only while each value equals its position in the list.
        cbSplineAlign.DataSource = [Enum].GetValues(GetType(Defines.TOrientation))
        cbSplineAlign.SelectedIndex = 1

        SetControlValues()
    End Sub


    ''' <summary>
    ''' Uses the strip's drag state to pick the mode. When a new item is being dropped, it appends
    ''' both a strip item and a tool entry. Otherwise it overwrites the strip item and the entry at
    ''' DragDropReplaceItem, which must be a valid index. Either way, both lists stay aligned.
    ''' </summary>
    Private Sub AddObjectToFixtureBar(objects As List(Of TNullObject), thumbnail As Image, entryName As String)
        If HorzImageList1.DragDropAddingNewItemDrop Then
            Dim NewItem As New HorzImageListItem
            NewItem.Name = entryName
            NewItem.Image = thumbnail
            HorzImageList1.AddItem(NewItem)
            Dim E As New V3D.TFixtureHangtoolEntry
            E.Name = entryName
            E.Objects = objects
            E.Thumpnail = thumbnail
            hangTool.ObjectsToPlace.Add(E)
        Else
            Dim Index = HorzImageList1.DragDropReplaceItem
            HorzImageList1.Items(Index).Image = thumbnail
            HorzImageList1.Items(Index).Name = entryName
            hangTool.ObjectsToPlace(Index).Name = entryName
            hangTool.ObjectsToPlace(Index).Thumpnail = thumbnail
            hangTool.ObjectsToPlace(Index).Objects = objects
        End If
    End Sub

    ''' <summary>
    ''' Accepts two kinds of data: an array of scene objects, recognised only by the name of the
    ''' first format, or a library drag object that points to a file. The 3D thread stays paused for
    ''' the whole drop.
    ''' </summary>
    Private Sub HorzImageList1_DragDrop(sender As Object, e As DragEventArgs) Handles HorzImageList1.DragDrop

        ThreadSync.PauseThread_3D_Only()

        If e.Data IsNot Nothing Then
            Dim formats() As String = e.Data.GetFormats

            If formats.Length > 0 Then
                If formats(0) = "V3D.Objects.TNullObject[]" Then
                    Dim TNO = CType(e.Data.GetData(formats(0)), TNullObject())
                    If TNO IsNot Nothing Then
                        ' An empty array adds nothing. More than one object shows the message,
                        ' clears the drag state, resumes the thread and leaves without calling
                        ' ArrangeEntries.
                        If TNO.Count > 0 Then
                            If TNO.Count > 1 Then
                                MyMessageBox.Show(HangtoolMultipleObjectsSel, HangtoolOnlyOneObject, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                HorzImageList1.DragDropAddingNewItemDrop = False
                                HorzImageList1.DragDropReplaceItem = -1
                                HorzImageList1.Invalidate()
                                ThreadSync.ResumeThread_3D_Only()
                                Exit Sub
                            End If
                            For Each o As TNullObject In TNO
                                ' The first duplicate is moved to the origin with identity
                                ' rotation before it is stored, so the entry holds an unplaced
                                ' copy rather than the dropped scene object.
                                Dim duplicates = Core.Session.Project.DuplicateObject(o)
                                duplicates(0).Position = SlimDX.Vector3.Zero
                                duplicates(0).Rotation = Defines.Rotation.Identity

                                ' Scene drops get no thumbnail, and the entry takes the name of
                                ' the first duplicate.
                                AddObjectToFixtureBar(duplicates, Nothing, CType(duplicates(0), TDepenceObject).Name)

                            Next
                            ' A drag index of -1 with the adding flag false means there is no drop
                            ' target. DragOver then refuses drops until the strip sets a target
                            ' again.
                            HorzImageList1.DragDropAddingNewItemDrop = False
                            HorzImageList1.DragDropReplaceItem = -1
                            HorzImageList1.Invalidate()
                        End If
                    End If
                End If
            End If

            Dim LibraryObject = e.Data.GetData(GetType(TLibraryDragObject))
            If LibraryObject IsNot Nothing Then
                Dim LibraryData = CType(LibraryObject, TLibraryDragObject)
                Dim PFile = LibraryData.FileToDrop


                ' Only a file that exists and is recognised as a package is imported; any other
                ' library drop adds nothing.
                If (PFile.Exists AndAlso Defines.FileSupport.FileIsPackage(PFile)) Then
                    Try
                    Dim Package As New TPackageFile(Core.Session.V3DEngine)
                    Dim AddedObjects As List(Of TNullObject) = Package.ImportObjectFromFile(PFile.FullName, False)

                    For Each o In AddedObjects
                        If TypeOf o Is TFixture Then
                            Dim F = DirectCast(o, TFixture)
                            F.RevisionDate = LibraryData.RevisionDate
                            ' Copies the library's mode choice onto each imported fixture only
                            ' when it is in range. For example, ModeIndex 2 on a fixture with
                            ' three modes patches Modes(2), while ModeIndex 3 or -1 leaves
                            ' PatchedMode unchanged.
                            If F.Modes.Count > 0 Then
                                If LibraryData.ModeIndex >= 0 And LibraryData.ModeIndex < F.Modes.Count Then F.PatchedMode = F.Modes(LibraryData.ModeIndex)
                            End If
                        End If
                    Next

                    Dim Thumb = TPackageFile.GetThumbnailFromPackageFile(PFile.FullName)

                    ' Package entries are named after the package's asset name and show the
                    ' package's own thumbnail.
                    AddObjectToFixtureBar(AddedObjects, Thumb, Package.PackageInfo.AssetName)

                    HorzImageList1.DragDropAddingNewItemDrop = False
                    HorzImageList1.DragDropReplaceItem = -1
                    HorzImageList1.Invalidate()
                    Catch
                        ThreadSync.ResumeThread_3D_Only()
                        Throw
                    End Try
                End If
            End If

        End If
        ' Reached after every drop except a rejected multi-object drop, so the layout reflects any
        ' entry that was added or replaced.
        hangTool.ArrangeEntries()
        ThreadSync.ResumeThread_3D_Only()
    End Sub

    ''' <summary>
    ''' Rebuilds the strip from ObjectsToPlace in list order; the move handlers call it after
    ''' swapping entries.
    ''' </summary>
    Private Sub UpdateBar()
        HorzImageList1.ClearItems()
        For Each E As V3D.TFixtureHangtoolEntry In hangTool.ObjectsToPlace
            Dim I As New HorzImageListItem
            I.Name = E.Name
            I.Image = E.Thumpnail
            HorzImageList1.AddItem(I)
        Next
    End Sub

    Private Sub HorzImageList1_DragOver(sender As Object, e As DragEventArgs) Handles HorzImageList1.DragOver
        ' Allows the drop effect only while the strip reports a target to add at or to replace.
        If HorzImageList1.DragDropReplaceItem < 0 AndAlso Not HorzImageList1.DragDropAddingNewItemDrop Then Exit Sub
        e.Effect = e.AllowedEffect
    End Sub

    Private Sub edNum_AfterChangeValue(ctrl As Object) Handles edNum.AfterChangeValue
        ' Every editor handler follows this pattern: skip while bLock is set, copy the value into
        ' the tool, then re-arrange.
        If bLock Then Exit Sub

        hangTool.Count = CInt(edNum.Value)
        hangTool.ArrangeEntries()
    End Sub

    Private Sub edFrom_AfterChangeValue(ctrl As Object) Handles edFrom.AfterChangeValue
        If bLock Then Exit Sub

        hangTool.SplineFrom = CSng(edFrom.Value)
        hangTool.ArrangeEntries()
    End Sub

    Private Sub edTo_AfterChangeValue(ctrl As Object) Handles edTo.AfterChangeValue
        If bLock Then Exit Sub

        hangTool.SplineTo = CSng(edTo.Value)
        hangTool.ArrangeEntries()
    End Sub

    Private Sub cbSplineAnglesActive_CheckedChanged(sender As Object, e As EventArgs) Handles cbSplineAnglesActive.CheckedChanged
        If bLock Then Exit Sub

        ' CSng of a Boolean gives -1 for checked and 0 for unchecked.
        hangTool.RailRotationActive = CSng(cbSplineAnglesActive.Checked)
        hangTool.ArrangeEntries()
    End Sub

    Private Sub cbSplineAlign_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbSplineAlign.SelectedIndexChanged
        If bLock Then Exit Sub

        hangTool.SplineRotAlign = CType(CInt(cbSplineAlign.SelectedValue), V3D.Defines.TOrientation)
        hangTool.ArrangeEntries()
    End Sub

    Private Sub edElemFrom_AfterChangeValue(ctrl As Object) Handles edElemFrom.AfterChangeValue
        If bLock Then Exit Sub

        hangTool.ElementLimitFrom = CType(edElemFrom.Value, Single)
        hangTool.ArrangeEntries()
    End Sub

    Private Sub edElemTo_AfterChangeValue(ctrl As Object) Handles edElemTo.AfterChangeValue
        If bLock Then Exit Sub

        hangTool.ElementLimitTo = CType(edElemTo.Value, Single)
        hangTool.ArrangeEntries()
    End Sub

    ''' <summary>
    ''' One handler serves all three offset editors and writes all three values each time.
    ''' </summary>
    Private Sub edSplineRotOff_AfterChangeValue(ctrl As Object) Handles edSplineRotOffX.AfterChangeValue, edSplineRotOffY.AfterChangeValue, edSplineRotOffZ.AfterChangeValue
        If bLock Then Exit Sub

        hangTool.SplineRotXOff = CSng(edSplineRotOffX.Value)
        hangTool.SplineRotYOff = CSng(edSplineRotOffY.Value)
        hangTool.SplineRotZOff = CSng(edSplineRotOffZ.Value)
        hangTool.ArrangeEntries()
    End Sub

    Private Sub edSplineShift_AfterChangeValue(ctrl As Object) Handles edSplineShift.AfterChangeValue
        If bLock Then Exit Sub

        hangTool.SplineShift = CSng(edSplineShift.Value)
        hangTool.ArrangeEntries()
    End Sub

    Private Sub BtnCreateObjects_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Objects are created only along a selected spline. After creation the tool is reset, and
        ' the controls are reloaded from its new state.
        If hangTool.SelectedSplines.Count > 0 Then
            hangTool.CreateObjects()
            hangTool.Reset()
            SetControlValues()
        Else
            V3D.msgboxStop("You need to select a spline or truss pipe!")
        End If
    End Sub
    ''' <summary>
    ''' Set while code fills the controls so their change events do not write back to the tool or
    ''' re-arrange.
    ''' </summary>
    Dim bLock As Boolean = False
    ''' <summary>
    ''' The drag state is cleared here as well, so a refresh after creation or at construction
    ''' starts with no drop target.
    ''' </summary>
    Private Sub SetControlValues()
        bLock = True
        UpdateBar()
        Me.HorzImageList1.DragDropAddingNewItemDrop = False
        Me.HorzImageList1.DragDropReplaceItem = -1
        Me.HorzImageList1.Invalidate()
        edNum.Value = CDbl(hangTool.Count)
        edSplineRotOffX.Value = CSng(hangTool.SplineRotXOff)
        edSplineRotOffY.Value = CSng(hangTool.SplineRotYOff)
        edSplineRotOffZ.Value = CSng(hangTool.SplineRotZOff)
        edSplineShift.Value = CSng(hangTool.SplineShift)

        cbSplineAlign.SelectedIndex = CInt(hangTool.SplineRotAlign)

        edFrom.Value = hangTool.SplineFrom
        edTo.Value = hangTool.SplineTo

        edElemFrom.Value = hangTool.ElementLimitFrom
        edElemTo.Value = hangTool.ElementLimitTo


        Me.cbPerElement.Checked = hangTool.PerElement
        bLock = False
    End Sub

    Private Sub cbPerElement_CheckedChanged(sender As Object, e As EventArgs) Handles cbPerElement.CheckedChanged
        If bLock Then Exit Sub

        hangTool.PerElement = Me.cbPerElement.Checked
        hangTool.ArrangeEntries()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        ' The tool entry is removed at the selected index before DeleteSelected runs, so the same
        ' index is used for both lists.
        If HorzImageList1.SelectedIndex >= 0 Then
            ThreadSync.PauseThread_3D_Only()
            hangTool.ObjectsToPlace.RemoveAt(HorzImageList1.SelectedIndex)
            HorzImageList1.DeleteSelected()
            hangTool.ArrangeEntries()
            ThreadSync.ResumeThread_3D_Only()
        End If
    End Sub

    Private Sub MoveLeftToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoveLeftToolStripMenuItem.Click
        ' Swaps the selected entry with the one before it. For example, with index 2, entries 1
        ' and 2 trade places, the strip is rebuilt and index 1 is selected. Index 0 cannot move.
        If HorzImageList1.SelectedIndex > 0 Then
            Dim index = HorzImageList1.SelectedIndex
            ThreadSync.PauseThread_3D_Only()
            Dim entry = hangTool.ObjectsToPlace(index - 1)
            hangTool.ObjectsToPlace(index - 1) = hangTool.ObjectsToPlace(index)
            hangTool.ObjectsToPlace(index) = entry

            UpdateBar()
            hangTool.ArrangeEntries()
            ThreadSync.ResumeThread_3D_Only()
            HorzImageList1.SelectedIndex = index - 1
        End If
    End Sub

    Private Sub MoveRightToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoveRightToolStripMenuItem.Click
        ' Swaps the selected entry with the next one. With three entries, index 1 swaps with 2 and
        ' selection moves to 2, while index 2 is ignored because nothing follows it.
        If HorzImageList1.SelectedIndex >= 0 And HorzImageList1.SelectedIndex < hangTool.ObjectsToPlace.Count - 1 Then
            Dim index = HorzImageList1.SelectedIndex
            ThreadSync.PauseThread_3D_Only()
            Dim entry = hangTool.ObjectsToPlace(index + 1)
            hangTool.ObjectsToPlace(index + 1) = hangTool.ObjectsToPlace(index)
            hangTool.ObjectsToPlace(index) = entry

            UpdateBar()
            hangTool.ArrangeEntries()
            ThreadSync.ResumeThread_3D_Only()
            HorzImageList1.SelectedIndex = index + 1
        End If
    End Sub
End Class

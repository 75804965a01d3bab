' Shows a mesh painter's settings and list of meshes, and writes every edit straight back into the
' painter object passed to the constructor. The image list and the painter's MeshList are kept in
' step by index, so item i on screen is mesh i. Package files dropped on the list are imported as
' new or replacement meshes. Mesh list changes run while the 3D thread is paused.
Imports V3D
Imports Globals
Public Class TerrainMeshPainterTool
    Private meshPainter As TTerrainMeshPainter
    Public Sub New(terrainMeshPainter As TTerrainMeshPainter)
        InitializeComponent()
        V3D.Translator.TranslateControl(Me)
        Me.meshPainter = terrainMeshPainter
        Me.edToolSize.Value = terrainMeshPainter.ToolSize
        Me.edMinDistance.Value = terrainMeshPainter.MinDistance
        Me.edNumber.Value = terrainMeshPainter.Number
        ' Variations are stored as fractions but edited as percentages, so 0.25 shows as 25; the
        ' matching handlers divide by 100 to convert back.
        Me.edSizeVariance.Value = terrainMeshPainter.SizeVariation * 100
        Me.edRotationVariance.Value = terrainMeshPainter.RotationVariation * 100

        HorzImageList1.ClearItems()
        ' Items are added in MeshList order, which is what later lets one index address both
        ' lists.
        For Each mi As TMeshPainterItem In Me.meshPainter.MeshList
            Dim hil As New DControls.HorzImageListItem
            hil.Image = mi.Thumbnail
            ' The display name drops the last six characters of the file name, so a 12-character
            ' name shows its first 6.
            hil.Name = Strings.Left(mi.Filename.Name, mi.Filename.Name.Length - 6)
            HorzImageList1.AddItem(hil)
        Next
    End Sub

    Private Sub edToolSize_AfterChangeValue(Sender As Object) Handles edToolSize.AfterChangeValue
        meshPainter.ToolSize = edToolSize.Value
    End Sub

    Private Sub edMinDistance_AfterChangeValue(Sender As Object) Handles edMinDistance.AfterChangeValue
        meshPainter.MinDistance = edMinDistance.Value
    End Sub

    Private Sub edNumber_AfterChangeValue(Sender As Object) Handles edNumber.AfterChangeValue
        ' CInt rounds a fractional editor value to the nearest whole number before it becomes the
        ' count.
        meshPainter.Number = CInt(edNumber.Value)
    End Sub

    Private Sub edSizeVariance_AfterChangeValue(Sender As Object) Handles edSizeVariance.AfterChangeValue
        meshPainter.SizeVariation = edSizeVariance.Value / 100
    End Sub

    Private Sub edRotationVariance_AfterChangeValue(Sender As Object) Handles edRotationVariance.AfterChangeValue
        meshPainter.RotationVariation = edRotationVariance.Value / 100
    End Sub

    Private Sub HorzImageList1_DragDrop(sender As Object, e As DragEventArgs) Handles HorzImageList1.DragDrop
        If Not e.Data Is Nothing Then
            Dim ld As Object = e.Data.GetData(GetType(TLibraryDragObject))
            If Not ld Is Nothing Then

                Dim lfd As TLibraryDragObject = CType(ld, TLibraryDragObject)
                Dim fi As IO.FileInfo = lfd.FileToDrop

                ' Drops of missing files or non-package files are ignored without any message.
                If fi.Exists Then

                    If V3D.Defines.FileSupport.FileIsPackage(fi) Then
                        ' Pausing the 3D thread keeps rendering from reading MeshList mid-change,
                        ' and the Finally block resumes it even if the import throws.
                        ThreadSync.PauseThread_3D_Only()
                        Try
                            Dim pf As New TPackageFile(Core.Session.V3DEngine)
                            Dim lst As List(Of Objects.TNullObject) = pf.ImportObjectFromFile(fi.FullName, False)
                            Dim th As Image = TPackageFile.GetThumbnailFromPackageFile(fi.FullName)

                            ' During the drag the control records whether the drop adds a new item
                            ' or replaces the item at DragDropReplaceItem.
                            If HorzImageList1.DragDropAddingNewItemDrop Then
                                Dim hil As New DControls.HorzImageListItem
                                hil.Name = fi.Name
                                hil.Image = th
                                HorzImageList1.AddItem(hil)

                                Dim mi As New TMeshPainterItem
                                mi.Filename = fi
                                mi.ImportedObjects = lst
                                mi.Thumbnail = th
                                meshPainter.MeshList.Add(mi)
                            Else
                                Dim idx As Integer = HorzImageList1.DragDropReplaceItem
                                HorzImageList1.Items(idx).Image = th
                                HorzImageList1.Items(idx).Name = fi.Name
                                ' The replacement reuses the existing TMeshPainterItem at the same
                                ' index, keeping the two lists aligned.
                                meshPainter.MeshList(idx).Filename = fi
                                meshPainter.MeshList(idx).ImportedObjects = lst
                                meshPainter.MeshList(idx).Thumbnail = th
                            End If
                            ' Both drag markers are cleared so the next drag starts with no
                            ' target.
                            HorzImageList1.DragDropAddingNewItemDrop = False
                            HorzImageList1.DragDropReplaceItem = -1

                            HorzImageList1.Invalidate()
                        Finally
                            ThreadSync.ResumeThread_3D_Only()
                        End Try
                    End If
                End If
            End If
        End If


    End Sub

    Private Sub HorzImageList1_DragOver(sender As Object, e As DragEventArgs) Handles HorzImageList1.DragOver
        ' The drop is accepted only when the control has marked a target; otherwise the effect
        ' stays at its default and the drop is refused.
        If HorzImageList1.DragDropAddingNewItemDrop OrElse HorzImageList1.DragDropReplaceItem >= 0 Then
            e.Effect = e.AllowedEffect
        End If
    End Sub

    Private Sub RemoveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveToolStripMenuItem.Click
        If HorzImageList1.SelectedIndex >= 0 Then
            ThreadSync.PauseThread_3D_Only()
            ' The painter's entry is removed first, while SelectedIndex still refers to the chosen
            ' item.
            meshPainter.MeshList.RemoveAt(HorzImageList1.SelectedIndex)
            HorzImageList1.Items.RemoveAt(HorzImageList1.SelectedIndex)
            HorzImageList1.SelectedIndex = -1
            ThreadSync.ResumeThread_3D_Only()
        End If
    End Sub
End Class

' A settings panel that shows the selected 3D models, or their materials, in a property grid, and
' lets the user swap, export or select by material. SetObjects filters the incoming selection down
' to T3DModel instances and stores them in _SelectedObjects. UpdateDisplay rebuilds the grid from
' that field according to the button group's page (0 = model, 1 = material). Every menu and button
' handler reads the same field, so SetObjects must have run before any of them. The material-swap
' handlers pause the 3D thread while they replace materials, then refresh the project sort lists
' and the grid.
Imports System.ComponentModel
Imports DevExpress.XtraVerticalGrid.Events
Imports V3D
Imports V3D.Objects

Public Class MeshObjectsControl
    Implements ISettingsControl

    ''' <summary>
    ''' Holds only T3DModel objects, because SetObjects fills it from a filtered list; stays Nothing
    ''' until the first SetObjects call, which UpdateDisplay checks for.
    ''' </summary>
    Private _SelectedObjects As IEnumerable(Of Object) 'we need it to reselect after

    Public Sub New()
        InitializeComponent()
        SnPropertyGrid1.AllowDrop = True
        Dim itmModel As New DControls.ButtonGroupItem("3D-Model")
        Dim itmMaterial As New DControls.ButtonGroupItem("Material")
        buttonGroup.Items.Add(itmModel)
        buttonGroup.Items.Add(itmMaterial)
        ' In MaterialBuilder start mode the panel opens on the Material page; otherwise it opens
        ' on the 3D-Model page.
        If Core.SessionStartMode = Core.SessionStartModes.MaterialBuilder Then
            buttonGroup.SelectedIndex = 1
        Else
            buttonGroup.SelectedIndex = 0
        End If
        cbCompressTextures.Checked = Globals.GlobalSettings.setting_3DEngine.CompressTexturesOnImport
        ' Every grid edit is routed to a handler that announces the change to the rest of the
        ' program.
        AddHandler SnPropertyGrid1.Grid.CellValueChanging, AddressOf MeshObjectsControl_OnChangeSelectedObjectProperty
    End Sub

    Public Sub SetObjects(ObjList As IEnumerable(Of Object)) Implements ISettingsControl.SetObjects
        Dim txt As String = ""
        ' Label text depends on the count: 0 gives "Nothing Selected.", 1 gives that object's
        ' ToString, and 3 gives "3 Objects selected".
        If ObjList.Count = 0 Then
            txt = "Nothing Selected."
        ElseIf ObjList.Count = 1 Then
            txt = ObjList(0).ToString

        Else
            txt = ObjList.Count & " Objects selected"
        End If
        lbObjectType.Text = txt
        If ObjList.Count > 0 Then
            ' The icon comes from the first object's type, even when that object is not a
            ' T3DModel.
            PictureBox1.BackgroundImage = V3D.Objects.ObjectImages.GetImageForType(ObjList(0).GetType)
        Else
            PictureBox1.BackgroundImage = Nothing
        End If
        Dim ml As New Generic.List(Of V3D.Objects.T3DModel)
        ' Objects that are not T3DModel are dropped here, so with two selected objects of which
        ' one is a model, the label reads "2 Objects selected" but the grid shows only the model.
        For Each o In ObjList
            If TypeOf o Is V3D.Objects.T3DModel Then
                ml.Add(DirectCast(o, V3D.Objects.T3DModel))
            End If
        Next
        _SelectedObjects = ml
        UpdateDisplay()
    End Sub

    Private Sub MeshObjectsControl_OnChangeSelectedObjectProperty(sender As Object, e As CellValueChangedEventArgs)
        Dim isMat As Boolean = (buttonGroup.SelectedIndex = 1)


        ' Fires on every cell edit with this control as the source, whichever page is shown.
        V3D.TEvent.Raise_ObjectSettingsPropertyChanged(Me)
    End Sub

    Private Sub UpdateDisplay()
        If Not _SelectedObjects Is Nothing Then
            If Me.buttonGroup.SelectedIndex = 0 Then
                Me.pnMat.Visible = False
                ' Both selection properties are cleared and the rows refreshed first, so the new
                ' array is loaded into an empty grid.
                SnPropertyGrid1.Grid.SelectedObjects = Nothing
                SnPropertyGrid1.Grid.SelectedObject = Nothing
                SnPropertyGrid1.Grid.UpdateRows()
                SnPropertyGrid1.Grid.SelectedObjects = _SelectedObjects.ToArray
            Else
                Me.pnMat.Visible = True
                ' On the material page the grid edits each model's Material object instead of the
                ' model itself, so edits on shared materials reach every model using them.
                Dim mats As New Generic.List(Of V3D.IMaterial)
                For Each o In _SelectedObjects
                    If TypeOf o Is V3D.Objects.T3DModel Then
                        mats.Add(CType(o, V3D.Objects.T3DModel).Material)
                    End If
                Next
                SnPropertyGrid1.Grid.SelectedObjects = Nothing
                SnPropertyGrid1.Grid.SelectedObject = Nothing
                SnPropertyGrid1.Grid.UpdateRows()
                SnPropertyGrid1.Grid.SelectedObjects = mats.ToArray
                ' The label and the export button follow only the first material. For a PBR model
                ' followed by a water model, this shows "PBR Material" with export enabled. For a
                ' material matching none of the four types, both keep their previous state.
                If mats.Count > 0 Then
                    If TypeOf (mats(0)) Is V3D.TPBRMaterial Then
                        lbType.Text = "PBR Material"
                        Button2.Enabled = True 'Export Material
                    End If
                    If TypeOf (mats(0)) Is V3D.TWaterMaterial Then
                        lbType.Text = "Water Shader"
                        Button2.Enabled = False 'Export Material
                    End If
                    If TypeOf (mats(0)) Is V3D.TBulbMaterial Then
                        lbType.Text = "Light Emitter"
                        Button2.Enabled = False 'Export Material
                    End If
                    If TypeOf (mats(0)) Is V3D.TVideoWallMaterial Then
                        lbType.Text = "Video Wall Material"
                        Button2.Enabled = False 'Export Material
                    End If
                End If


            End If
        End If
    End Sub

    Private Sub buttonGroup_OnChangeSelectedIndex(sender As Object, e As EventArgs) Handles buttonGroup.OnChangeSelectedIndex
        UpdateDisplay()
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Only the first selected model's material is exported, and only when it is a PBR
        ' material; cancelling the dialog writes nothing.
        If _SelectedObjects.Count > 0 Then
            If TypeOf (DirectCast(_SelectedObjects(0), V3D.Objects.T3DModel).Material) Is TPBRMaterial Then
                Dim m As TPBRMaterial = DirectCast(DirectCast(_SelectedObjects(0), V3D.Objects.T3DModel).Material, V3D.TPBRMaterial)
                Using d As New SaveFileDialog
                    d.Filter = "Depence Material|*.dmat"
                    If d.ShowDialog = DialogResult.OK Then
                        Dim p As New TPackageFile(Core.Session.V3DEngine)
                        ' The package is marked as a PBR material before the material is written
                        ' into it at the chosen path.
                        p.PackageInfo.PackageType = PackageType.PBRMaterial
                        p.ExportMaterialToPackage(m, d.FileName)
                    End If
                End Using
            End If
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' MousePosition is in screen coordinates, so the menu opens at the cursor.
        ContextMenuStrip1.Show(MousePosition)
    End Sub

    ''' <summary>
    ''' Frees a replaced material once, also when several of the selected models share it.
    ''' </summary>
    Private Shared Sub FreeOnce(material As V3D.IMaterial, freedMats As Generic.List(Of V3D.IMaterial))
        If freedMats.Contains(material) Then Exit Sub
        freedMats.Add(material)
        Util.FreeObject(material)
    End Sub

    Private Sub PBRMaterialToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PBRMaterialToolStripMenuItem.Click
        V3D.ThreadSync.PauseThread_3D_Only()
        ' freedMats lives for one click. When three selected models share one material, it is
        ' freed for the first model and skipped for the other two.
        Dim freedMats As New Generic.List(Of V3D.IMaterial)

        For Each o In _SelectedObjects
            If TypeOf o Is V3D.Objects.T3DModel Then
                Dim nm As V3D.Objects.T3DModel = DirectCast(o, V3D.Objects.T3DModel)
                ' Models whose material is already PBR are left untouched; the others get a new
                ' material, which is initialised with the session engine right after assignment.
                If Not TypeOf nm.Material Is V3D.TPBRMaterial Then
                    FreeOnce(nm.Material, freedMats)
                    nm.Material = New V3D.TPBRMaterial
                    nm.Material.Init(Core.Session.V3DEngine)
                    ' In fixture builder mode with a current material, the material builder is
                    ' pointed at each newly created material in turn, so it ends on the last one.
                    If Globals.TGlobal.IsFixtureBuilder And Core.MainForm.CurrentMaterial IsNot Nothing Then
                        Core.MainForm.MaterialBuilderChangeCurrentMatrial(nm.Material)
                    End If
                End If
            End If
        Next
        ' Sort lists are rebuilt once after all swaps, then the grid is refreshed, and only then
        ' is the 3D thread resumed.
        Core.Session.Project.UpdateSortLists()
        Me.UpdateDisplay()
        V3D.ThreadSync.ResumeThread_3D_Only()
    End Sub

    Private Sub WaterShaderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WaterShaderToolStripMenuItem.Click
        V3D.ThreadSync.PauseThread_3D_Only()
        Dim freedMats As New Generic.List(Of V3D.IMaterial)

        For Each o In _SelectedObjects
            If TypeOf o Is V3D.Objects.T3DModel Then
                Dim nm As V3D.Objects.T3DModel = DirectCast(o, V3D.Objects.T3DModel)
                ' Same flow as the PBR swap, but it targets the water material type.
                If Not TypeOf nm.Material Is V3D.TWaterMaterial Then
                    FreeOnce(nm.Material, freedMats)
                    nm.Material = New V3D.TWaterMaterial
                    nm.Material.Init(Core.Session.V3DEngine)
                    If Globals.TGlobal.IsFixtureBuilder And Core.MainForm.CurrentMaterial IsNot Nothing Then
                        Core.MainForm.MaterialBuilderChangeCurrentMatrial(nm.Material)
                    End If
                End If
            End If
        Next
        Core.Session.Project.UpdateSortLists()
        Me.UpdateDisplay()
        V3D.ThreadSync.ResumeThread_3D_Only()
    End Sub

    Private Sub LightEmitterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LightEmitterToolStripMenuItem.Click
        V3D.ThreadSync.PauseThread_3D_Only()
        Dim freedMats As New Generic.List(Of V3D.IMaterial)

        For Each o In _SelectedObjects
            If TypeOf o Is V3D.Objects.T3DModel Then
                Dim nm As V3D.Objects.T3DModel = DirectCast(o, V3D.Objects.T3DModel)
                ' Same flow as the PBR swap, but it targets the bulb material type, shown as
                ' "Light Emitter".
                If Not TypeOf nm.Material Is V3D.TBulbMaterial Then
                    FreeOnce(nm.Material, freedMats)
                    nm.Material = New V3D.TBulbMaterial
                    nm.Material.Init(Core.Session.V3DEngine)
                    If Globals.TGlobal.IsFixtureBuilder And Core.MainForm.CurrentMaterial IsNot Nothing Then
                        Core.MainForm.MaterialBuilderChangeCurrentMatrial(nm.Material)
                    End If
                End If
            End If
        Next
        Core.Session.Project.UpdateSortLists()
        Me.UpdateDisplay()
        V3D.ThreadSync.ResumeThread_3D_Only()
    End Sub


    Private Sub VideoWallToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VideoWallToolStripMenuItem.Click
        V3D.ThreadSync.PauseThread_3D_Only()
        Dim freedMats As New Generic.List(Of V3D.IMaterial)

        For Each o In _SelectedObjects
            If TypeOf o Is V3D.Objects.T3DModel Then
                Dim nm As V3D.Objects.T3DModel = DirectCast(o, V3D.Objects.T3DModel)
                ' Same flow as the PBR swap, but it targets the video wall material type.
                If Not TypeOf nm.Material Is V3D.TVideoWallMaterial Then
                    FreeOnce(nm.Material, freedMats)
                    nm.Material = New V3D.TVideoWallMaterial
                    nm.Material.Init(Core.Session.V3DEngine)
                    If Globals.TGlobal.IsFixtureBuilder And Core.MainForm.CurrentMaterial IsNot Nothing Then
                        Core.MainForm.MaterialBuilderChangeCurrentMatrial(nm.Material)
                    End If
                End If
            End If
        Next
        Core.Session.Project.UpdateSortLists()
        Me.UpdateDisplay()
        V3D.ThreadSync.ResumeThread_3D_Only()
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The first selected model stands for the whole selection. If it is Nothing, the menu does
        ' not open.
        Dim SelectedObject As V3D.Objects.T3DModel = DirectCast(_SelectedObjects(0), V3D.Objects.T3DModel)
        If SelectedObject Is Nothing Then
            e.Cancel = True
            Return
        End If
        ' Exactly one item is checked when the material is one of the four known types; otherwise
        ' none is checked.
        PBRMaterialToolStripMenuItem.Checked = TypeOf SelectedObject.Material Is V3D.TPBRMaterial
        WaterShaderToolStripMenuItem.Checked = TypeOf SelectedObject.Material Is V3D.TWaterMaterial
        LightEmitterToolStripMenuItem.Checked = TypeOf SelectedObject.Material Is V3D.TBulbMaterial
        VideoWallToolStripMenuItem.Checked = TypeOf SelectedObject.Material Is V3D.TVideoWallMaterial

    End Sub

    Private Sub cbCompressTextures_CheckedChanged(sender As Object, e As EventArgs) Handles cbCompressTextures.CheckedChanged
        ' Writes straight to the global setting that the constructor loaded into this checkbox, so
        ' the two stay in step.
        Globals.GlobalSettings.setting_3DEngine.CompressTexturesOnImport = cbCompressTextures.Checked
    End Sub

    Private Sub SelectAllMeshesWithSameMaterialToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectAllMeshesWithSameMaterialToolStripMenuItem.Click
        Dim ol As New Generic.List(Of TNullObject)
        ' The reference material is the first selected model's material.
        Dim m As IMaterial = DirectCast(_SelectedObjects(0), V3D.Objects.T3DModel).Material
        For Each m0 In Core.Session.Project.All3DModels
            ' Each project model's material is cast to IComparable and counted when CompareTo
            ' against the reference returns 1, so every material compared here must implement
            ' IComparable.
            If CType(m0.Material, IComparable).CompareTo(m) = 1 Then
                ol.Add(m0)
            End If
        Next
        ' The current selection is replaced only when at least one model matched; otherwise it
        ' stays as it was.
        If ol.Count > 0 Then
            Core.Session.Project.SelectionManager.Selection_Clear(Me, False)
            Core.Session.Project.SelectionManager.Selection_Add(Me, ol, True)
        End If
    End Sub

    Private Sub btnUVMapper_Click(sender As Object, e As EventArgs) Handles btnUVMapper.Click
        Dim ol As New Generic.List(Of IUVMappable)
        ' Because the field holds only models, this collects the selected models that also
        ' implement IUVMappable.
        For Each o In _SelectedObjects
            If TypeOf o Is V3D.IUVMappable Then
                ol.Add(CType(o, IUVMappable))
            End If
        Next
        If ol.Count > 0 Then
            Dim f As New dlgUVMapper
            f.AddObjects(ol)
            ' The dialog is modeless and owned by the main form, and it opens only when at least
            ' one mappable object was found.
            f.Show(Core.MainForm)
        End If
    End Sub

    Public Sub SelectMaterialPage()
        buttonGroup.SelectedIndex = 1
        ' UpdateDisplay is called directly so the grid refreshes even when the index was already
        ' 1, in which case the change event may not fire.
        UpdateDisplay()
    End Sub
End Class

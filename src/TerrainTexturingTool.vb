''' <summary>
''' A docked tool panel that edits a terrain's texture layers and the brush used to paint them. The
''' constructor copies size, strength, hardness and mode from the painter into the controls, takes
''' the terrain from the painter and fills the layer strip. Afterwards each control writes straight
''' back to the painter. The layer strip's items are kept index-aligned with tterrain.Layers, so a
''' strip index is used directly as a layer index and as the painter's ActiveLayer. Add, delete and
''' drag-drop changes to Layers are wrapped in a pause and resume of the 3D thread.
''' </summary>
Public Class TerrainTexturingTool
    Dim tterrainTexturePainter As V3D.TTerrainTexturePainter
    ''' <summary>
    ''' Taken from the painter and possibly Nothing; most layer handlers test it before touching
    ''' Layers.
    ''' </summary>
    Dim tterrain As V3D.Objects.TTerrain

    ''' <summary>
    ''' string_0 and string_1 serve as the confirmation text for both the fill and the clear
    ''' buttons.
    ''' </summary>
    <V3D.LocalizedField()>
    Private Const string_0 As String = "Are you sure you want to fill the whole layer?"
    <V3D.LocalizedField()>
    Private Const string_1 As String = "Fill"
    <V3D.LocalizedField()>
    Private Const string_2 As String = "Do you want to delete that Layer?"
    <V3D.LocalizedField()>
    Private Const string_3 As String = "Delete"

    Public Sub New(ByVal tterrainTexturePainter As V3D.TTerrainTexturePainter)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        V3D.Translator.TranslateControl(Me)

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.edToolSize.Value = tterrainTexturePainter.ToolSize
        Me.edStrength.Value = tterrainTexturePainter.Strength
        Me.edHardness.Value = tterrainTexturePainter.Hardness
        Me.tterrainTexturePainter = tterrainTexturePainter
        Me.tterrain = Me.tterrainTexturePainter.GetTerrain

        ' Only Paint and Erase are handled; any other mode leaves both buttons as the designer set
        ' them.
        Select Case tterrainTexturePainter.Mode
            Case V3D.TerrainTexturingMode.Paint : Me.btnErase.Checked = False : Me.btnPaint.Checked = True
            Case V3D.TerrainTexturingMode.Erase : Me.btnErase.Checked = True : Me.btnPaint.Checked = False
        End Select

        Me.SnPropertyGrid1.Grid.OptionsView.ShowRootCategories = True

        ' Texture edits made in the property grid come back through this event so the strip
        ' thumbnails can follow.
        AddHandler Me.SnPropertyGrid1.OnTextureWasChanged, AddressOf SnPropertyGrid1_OnTextureWasChanged

        Me.RefreshLayerList()
    End Sub

    Private Sub RefreshLayerList()
        ' Rebuilds the whole strip from Layers, which restores index alignment after a delete or a
        ' reorder.
        Me.HorzImageList1.ClearItems()

        If (Not Me.tterrain Is Nothing) Then
            For Each l As V3D.TTerrainLayer In Tterrain.Layers
                Dim sl As New DControls.HorzImageListItem
                sl.Name = l.Name
                If (l.IsGrass = True) Then
                    sl.Image = My.Resources.Grass_Icon
                End If
                ' Placed after the grass check, so a grass layer that also has a diffuse map shows
                ' the diffuse thumbnail here.
                If (Not l.DiffuseMap Is Nothing) Then sl.Image = l.DiffuseMap.Thumbnail
                Me.HorzImageList1.AddItem(sl)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Updates the existing strip items by index without rebuilding them; it depends on Items
    ''' having the same count and order as Layers. Grass takes priority over a diffuse map here, and
    ''' a layer with neither gets its image cleared.
    ''' </summary>
    Private Sub SnPropertyGrid1_OnTextureWasChanged(sender As Object, e As EventArgs)
        'update thumbnails
        For i As Integer = 0 To tterrain.Layers.Count - 1
            Dim l As V3D.TTerrainLayer = Me.tterrain.Layers(i)
            If (l.IsGrass = True) Then
                Me.HorzImageList1.Items(i).Image = My.Resources.Grass_Icon
            ElseIf (Not l.DiffuseMap Is Nothing) Then
                Me.HorzImageList1.Items(i).Image = l.DiffuseMap.Thumbnail
            Else
                Me.HorzImageList1.Items(i).Image = Nothing
            End If
        Next
    End Sub

    Private Sub AddLayerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddLayerToolStripMenuItem.Click

        If (Not Me.tterrain Is Nothing) Then
            ' The cap is eight layers; the drag-drop path enforces the same limit for new layers.
            If (Me.tterrain.Layers.Count >= 8) Then
                MessageBox.Show("Max 8 Layers supported!", "Layers", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            V3D.ThreadSync.PauseThread_3D_Only()

            Dim l As New V3D.TTerrainLayer(Me.tterrain)
            ' Numbering follows the count before the Add: with 2 layers the new one is named
            ' "Layer 3".
            l.Name = "Layer " & Me.tterrain.Layers.Count + 1
            Me.tterrain.Layers.Add(l)

            Dim sl As New DControls.HorzImageListItem
            sl.Name = l.Name
            ' A fresh layer has no diffuse map yet, so a placeholder image is shown until a
            ' texture arrives.
            sl.Image = My.Resources.NoThumbnail

            Me.HorzImageList1.AddItem(sl)

            V3D.ThreadSync.ResumeThread_3D_Only()

        End If

    End Sub

    ''' <summary>
    ''' Unlike the plain add, this path applies no layer-count check.
    ''' </summary>
    Private Sub AddGrassLayerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddGrassLayerToolStripMenuItem.Click

        If (Not Me.tterrain Is Nothing) Then
            V3D.ThreadSync.PauseThread_3D_Only()

            Dim l As New V3D.TTerrainLayer(Me.tterrain)
            l.Name = "Grass"
            l.IsGrass = True
            Me.tterrain.Layers.Add(l)

            Dim sl As New DControls.HorzImageListItem
            sl.Name = "Grass"
            sl.Image = My.Resources.Grass_Icon
            Me.HorzImageList1.AddItem(sl)

            V3D.ThreadSync.ResumeThread_3D_Only()
        End If

    End Sub

    Private Sub HorzImageList1_OnSelectionChange(sender As Object, e As EventArgs) Handles HorzImageList1.OnSelectionChange

        If (Not Me.tterrain Is Nothing) Then
            ' Both selection properties are cleared and the rows updated, so the grid starts from
            ' an empty selection before the new layer is assigned.
            Me.SnPropertyGrid1.Grid.SelectedObjects = Nothing
            Me.SnPropertyGrid1.Grid.SelectedObject = Nothing

            Me.SnPropertyGrid1.Grid.UpdateRows()

            Dim tterrainLayer As V3D.TTerrainLayer = Nothing
            ' An index outside Layers leaves tterrainLayer as Nothing, which leaves the grid
            ' empty.
            If (HorzImageList1.SelectedIndex >= 0 AndAlso HorzImageList1.SelectedIndex < Me.tterrain.Layers.Count) Then
                tterrainLayer = Me.tterrain.Layers(Me.HorzImageList1.SelectedIndex)
            End If

            Me.SnPropertyGrid1.Grid.SelectedObject = tterrainLayer
            ' The raw index is passed on, so the painter receives -1 when nothing is selected.
            Me.tterrainTexturePainter.ActiveLayer = Me.HorzImageList1.SelectedIndex

        End If

    End Sub

    Private Sub edToolSize_AfterChangeValue(ByVal object_0 As Object) Handles edToolSize.AfterChangeValue
        If (Not Me.tterrainTexturePainter Is Nothing) Then
            Me.tterrainTexturePainter.ToolSize = Me.edToolSize.Value
        End If
    End Sub

    Private Sub edStrength_AfterChangeValue(ByVal object_0 As Object) Handles edStrength.AfterChangeValue
        If (Not Me.tterrainTexturePainter Is Nothing) Then
            Me.tterrainTexturePainter.Strength = Me.edStrength.Value
        End If
    End Sub

    Private Sub edHardness_AfterChangeValue(ByVal object_0 As Object) Handles edHardness.AfterChangeValue
        If (Not Me.tterrainTexturePainter Is Nothing) Then
            Me.tterrainTexturePainter.Hardness = Me.edHardness.Value
        End If
    End Sub

    Private Sub btnFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFill.Click
        If (Helpers.ShowMessage(string_0, string_1, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
            Me.tterrainTexturePainter.FillLayer()
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If (Helpers.ShowMessage(string_0, string_1, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
            Me.tterrainTexturePainter.ClearLayer()
        End If
    End Sub

    Private Sub btnPaint_Click(sender As Object, e As EventArgs) Handles btnPaint.Click
        Me.btnPaint.Checked = True
        Me.btnErase.Checked = False

        Me.tterrainTexturePainter.Mode = V3D.TerrainTexturingMode.Paint
    End Sub

    Private Sub btnErase_Click(sender As Object, e As EventArgs) Handles btnErase.Click
        Me.btnPaint.Checked = False
        Me.btnErase.Checked = True

        Me.tterrainTexturePainter.Mode = V3D.TerrainTexturingMode.Erase
    End Sub

    Private Sub DeleteLayerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteLayerToolStripMenuItem.Click
        If (Me.HorzImageList1.SelectedIndex >= 0) Then
            If (Helpers.ShowMessage(string_2, string_3, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                V3D.ThreadSync.PauseThread_3D_Only()

                ' The strip index is removed from Layers directly; RefreshLayerList then rebuilds
                ' the strip so later indexes line up again.
                tterrain.Layers.RemoveAt(Me.HorzImageList1.SelectedIndex)

                RefreshLayerList()
                V3D.ThreadSync.ResumeThread_3D_Only()
            End If
        End If
    End Sub

    Private Sub MoveUpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoveUpToolStripMenuItem.Click
        ' Index 0 cannot move up. With layers A B C and C selected at 2, A and C... rather B and C
        ' swap, giving A C B, and the selection moves to 1.
        If (Me.HorzImageList1.SelectedIndex > 0) Then
            Dim oldIdx As Integer = Me.HorzImageList1.SelectedIndex
            Dim l As V3D.TTerrainLayer = Me.tterrain.Layers(oldIdx - 1)
            Me.tterrain.Layers(oldIdx - 1) = Me.tterrain.Layers(oldIdx)
            Me.tterrain.Layers(oldIdx) = l

            Me.RefreshLayerList()
            Me.HorzImageList1.SelectedIndex = oldIdx - 1
            ' Called directly so the grid and the painter's ActiveLayer follow the layer to its
            ' new index.
            Me.HorzImageList1_OnSelectionChange(Nothing, New EventArgs)
        End If
    End Sub

    Private Sub MoveDownToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoveDownToolStripMenuItem.Click
        ' The last index cannot move down; with 3 layers only indexes 0 and 1 qualify.
        If (Me.HorzImageList1.SelectedIndex >= 0 And Me.HorzImageList1.SelectedIndex < Me.tterrain.Layers.Count - 1) Then
            Dim oldIdx As Integer = Me.HorzImageList1.SelectedIndex
            Dim l As V3D.TTerrainLayer = Me.tterrain.Layers(oldIdx + 1)
            Me.tterrain.Layers(oldIdx + 1) = Me.tterrain.Layers(oldIdx)
            Me.tterrain.Layers(oldIdx) = l

            Me.RefreshLayerList()
            Me.HorzImageList1.SelectedIndex = oldIdx + 1
            Me.HorzImageList1_OnSelectionChange(Nothing, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Shared click handler for every pattern entry. A Tag of Nothing marks the default entry and
    ''' restores the round brush; otherwise the entry's image is registered in the engine texture
    ''' pool and becomes the painter's pattern.
    ''' </summary>
    Private Sub NoneToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim m As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        If (m.Tag Is Nothing) Then
            Me.tterrainTexturePainter.Pattern = Nothing
            Me.btnPattern.Image = My.Resources.Circle
        Else
            Me.tterrainTexturePainter.Pattern = Core.Session.V3DEngine.TexturePool.AddFromImage(CType(m.Tag, Image), False)
            Me.btnPattern.Image = CType(m.Tag, Image)
        End If
    End Sub

    Private Sub btnPattern_DropDownOpening(sender As Object, e As EventArgs) Handles btnPattern.DropDownOpening
        ' The menu is rebuilt each time it opens. Old item images are disposed first, except the
        ' one the button is currently showing.
        For Each oldItem As ToolStripItem In Me.btnPattern.DropDownItems
            Dim oldImg As Image = TryCast(oldItem.Tag, Image)
            If (oldImg IsNot Nothing AndAlso oldImg IsNot Me.btnPattern.Image) Then oldImg.Dispose()
        Next
        Me.btnPattern.DropDownItems.Clear()

        Dim miDefault As New ToolStripMenuItem()
        miDefault.Text = "Default"
        miDefault.Tag = Nothing
        Me.btnPattern.DropDownItems.Add(miDefault)
        AddHandler miDefault.Click, AddressOf NoneToolStripMenuItem_Click

        Dim dirPatterns As IO.DirectoryInfo = Globals.Folders.Path_TerrainPattern
        If (dirPatterns.Exists = True) Then
            For Each f As IO.FileInfo In dirPatterns.GetFiles("*.png")
                Dim mi As New ToolStripMenuItem()
                Dim img As Image
                ' Image.FromFile keeps the file locked until the image is disposed; copying into a
                ' new Bitmap and disposing the source releases the file at once.
                Using src As Image = Image.FromFile(f.FullName)
                    img = New Bitmap(src)
                End Using
                mi.Tag = img
                mi.Image = img
                ' Strips the four-character ".png" suffix, so "rock.png" is shown as "rock".
                mi.Text = Microsoft.VisualBasic.Left(f.Name, f.Name.Length - 4)
                AddHandler mi.Click, AddressOf NoneToolStripMenuItem_Click
                Me.btnPattern.DropDownItems.Add(mi)
            Next
        End If
    End Sub

    Private Sub HorzImageList1_DragOver(sender As Object, e As DragEventArgs) Handles HorzImageList1.DragOver
        ' A drop is accepted only over an existing item to replace or over the strip's add-new
        ' area; elsewhere the effect is left unchanged.
        If Me.HorzImageList1.DragDropReplaceItem >= 0 OrElse Me.HorzImageList1.DragDropAddingNewItemDrop = True Then
            e.Effect = e.AllowedEffect
        End If
    End Sub

    Private Sub HorzImageList1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles HorzImageList1.DragDrop

        If (Not Me.tterrain Is Nothing) Then
            V3D.ThreadSync.PauseThread_3D_Only()

            If (e.Data IsNot Nothing) Then
                Dim data As Object = e.Data.GetData(GetType(V3D.TLibraryDragObject))
                If (data Is Nothing = False) Then
                    Dim file As IO.FileInfo = CType(data, V3D.TLibraryDragObject).FileToDrop
                    ' Only library drags that carry an existing file recognised as a material are
                    ' handled; everything else falls through to the resume.
                    If (file.Exists = True AndAlso V3D.Defines.FileSupport.FileIsMaterial(file) = True) Then
                        Dim imp As New V3D.TPackageFile(Core.Session.V3DEngine)
                        Dim m As V3D.IMaterial = imp.ImportMaterialFromPackage(file)
                        ' Materials other than TPBRMaterial are ignored, as are drops that would add a ninth layer.
                        If (TypeOf (m) Is V3D.TPBRMaterial AndAlso Not (Me.HorzImageList1.DragDropAddingNewItemDrop = True AndAlso Me.tterrain.Layers.Count >= 8)) Then
                            Dim pbr As V3D.TPBRMaterial = CType(m, V3D.TPBRMaterial)

                            Dim l As V3D.TTerrainLayer = Nothing
                            If (Me.HorzImageList1.DragDropAddingNewItemDrop = True) Then
                                'backward addon (add new layer on d&d)
                                l = New V3D.TTerrainLayer(Me.tterrain)
                                l.Name = "Layer " & Me.tterrain.Layers.Count + 1
                                Me.tterrain.Layers.Add(l)

                                Dim sl As New DControls.HorzImageListItem
                                ' This name is taken before the Add, so with 3 layers before the
                                ' drop the new fourth item is labelled "Layer 4".
                                sl.Name = l.Name
                                Me.HorzImageList1.AddItem(sl)
                            Else
                                ' Replace mode: the layer under the cursor keeps its name and
                                ' position and only its maps change.
                                Dim layerIdx As Integer = Me.HorzImageList1.DragDropReplaceItem
                                l = Me.tterrain.Layers(layerIdx)
                            End If

                            l.DiffuseMap = pbr.DiffuseMap
                            l.NormalMap = pbr.NormalMap
                            ' Without a roughness map the material's RoughnessOffset is copied
                            ' over; with one, a fixed roughness of 80 is used.
                            If (pbr.RoughnessMap Is Nothing) Then
                                l.Roughness = pbr.RoughnessOffset
                            Else
                                l.Roughness = 80
                            End If

                            ' Refreshes every thumbnail, which covers both the newly added item
                            ' and the replaced one.
                            SnPropertyGrid1_OnTextureWasChanged(Nothing, Nothing)

                            'reset d&d function
                            Me.HorzImageList1.DragDropAddingNewItemDrop = False
                            Me.HorzImageList1.DragDropReplaceItem = -1
                            Me.HorzImageList1.Invalidate()
                        End If
                    End If
                End If
            End If
            V3D.ThreadSync.ResumeThread_3D_Only()
        End If

    End Sub

End Class

' Plain stand-in for the engine's project (TBaseProject, TProject), its selection manager and
' groups. The project keeps the scene's objects and layers: they are added, removed, grouped,
' selected and found again by GUID or name, and PatchAndWorldData_ToXML/FromXML write and read
' them, so a saved project opens again with its objects. The show-control managers it carries
' (patch manager, channel info, schematic view, multi-patch, hardware manager) are made with it;
' their classes belong to the show part.
Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports SlimDX
Imports V3D.Objects

Namespace V3D
    Partial Public Class TBaseProject
        Public Sub New()
            SelectionManager = New TSelectionManager(Me)
            FixturePatchManager = New TFixturePatchManager(Me)
            ChannelInfo = New TChannelInfo(Me)
            SchematicView = New TSchematicView()
            MultiPatch = New TMultiPatch()
        End Sub

        Public ReadOnly Property SelectionManager As TSelectionManager
        Public ReadOnly Property AllObjects As New List(Of TNullObject)
        ''' <summary>Selection groups and their folders.</summary>
        Public ReadOnly Property SelectionGroups As New List(Of TBaseGroup)
        Public Property ChaseManager As TChaseManager = New TChaseManager()
        Public Property FadeMath As TFadeMath = New TFadeMath()
        Public Property ProgrammerTools As TProgrammerTools = New TProgrammerTools(Me)
        Public Property ProjectInfo As New TProjectInfo()

        ''' <summary>Show-control managers (patch, channels, schematic, multi-patch), made with the project.</summary>
        Public ReadOnly Property ChannelInfo As TChannelInfo
        Public ReadOnly Property FixturePatchManager As TFixturePatchManager
        Public ReadOnly Property SchematicView As TSchematicView
        Public ReadOnly Property MultiPatch As TMultiPatch

        ''' <summary>The fixtures but those inside a fixture module, which the fixture manager lists under their module.</summary>
        Public ReadOnly Property AllFixtures As List(Of TFixture)
            Get
                Return EveryFixture.Where(Function(f) Not InModule(f)).ToList()
            End Get
        End Property

        ''' <summary>Every fixture, a module's too, for the patch and the channel map.</summary>
        Friend ReadOnly Property EveryFixture As List(Of TFixture)
            Get
                Return AllObjects.OfType(Of TFixture)().ToList()
            End Get
        End Property

        Private Shared Function InModule(ByVal obj As TNullObject) As Boolean
            Dim p = obj.ParentObject
            While p IsNot Nothing AndAlso Not (TypeOf p Is TFixture AndAlso DirectCast(p, TFixture).IsAggregat)
                p = p.ParentObject
            End While
            Return p IsNot Nothing
        End Function

        ''' <summary>The virtual masters among the show content.</summary>
        Public Overridable Function GetAllVirtualMaster() As List(Of TVirtualMaster)
            Return New List(Of TVirtualMaster)
        End Function

        ''' <summary>World matrices are computed from the parents when read: this links each object to
        ''' the parent its ParentObjectGUID names now (an undo may have set it back). Children an undo or
        ''' redo took out of the project leave their parent, keeping its GUID to be linked again, and
        ''' leave the selection (raising AfterSelectionChange).</summary>
        Public Sub UpdateAllWorldMatrix()
            Dim inProject As New HashSet(Of TNullObject)(AllObjects.Concat(DirectCast(Me, TProject).BackgroundObjects))
            For Each c In AllObjects.SelectMany(Function(o) o.Childs).Where(Function(o) Not inProject.Contains(o)).ToList()
                Dim pg = c.ParentObjectGUID
                c.ParentObject = Nothing
                c.ParentObjectGUID = pg
            Next
            Dim gone = SelectionManager.SelectedObjects.Values.Where(Function(o) Not inProject.Contains(o)).ToList()
            If gone.Count > 0 Then SelectionManager.Selection_Remove(Me, gone, True)
            DirectCast(Me, TProject).UpdateSceneGraph()
        End Sub
    End Class

    ''' <summary>Serial and version stamps of the project file.</summary>
    Public Class TProjectInfo
        Public Property Name As String = ""
        Public Property FullName As String = ""
        Public Property D2SerialNumber As String = ""
        Public Property D2Version_Major As Integer
        Public Property D2Version_Minor As Integer
        Public Property D2CNum As String = ""
    End Class

    Partial Public Class TProject
        ''' <param name="contentPath">The folder of the project's 3D content.</param>
        Public Sub New(ByVal contentPath As Object, ByVal engine As TV3DEngine, ByVal isPreview As Boolean)
            Me.ContentPath = contentPath
            Me.Engine = engine
            Me.IsPreview = isPreview
            HardwareManager = New THardwareManager(Me)
            ClearDefaultDataBeforeLoad()
            ' A new project holds one sequence for the sequencer.
            AllShowContentObjects.Add(New TSequence(Me))
        End Sub

        Public ReadOnly Property ContentPath As Object
        Public ReadOnly Property Engine As TV3DEngine
        Public ReadOnly Property IsPreview As Boolean
        Public Property HardwareManager As IHardwareManager
        Public Property IsAssetBuilder As Boolean
        Public Property Name As String = "Project"
        Public Property SecCode As String = ""
        Public Property CurrentGroup As TNullObject
        Public Property CurrentChoreographer As TChoreographer

        Public ReadOnly Property AllLayers As New List(Of TLayer)
        Public ReadOnly Property AllChoreographer As New List(Of TChoreographer)
        Public ReadOnly Property AllShowContentObjects As New List(Of Global.Globals.TBaseShowTime)
        Public ReadOnly Property AllEffectTypes As New List(Of TFXBase)
        Public ReadOnly Property VideoSources As New List(Of TBaseVideoSource)
        Public ReadOnly Property RenderSettings As New List(Of TRenderSettings)
        Public ReadOnly Property ListOfMissingShowContentFiles As New List(Of String)
        ''' <summary>Background objects (atmosphere, sky ...) that are not part of the scene tree.</summary>
        Public ReadOnly Property BackgroundObjects As New List(Of TNullObject)

        Private _currentLayer As TLayer
        Public Property CurrentActiveLayer As TLayer
            Get
                If _currentLayer Is Nothing OrElse Not AllLayers.Contains(_currentLayer) Then _currentLayer = AllLayers.FirstOrDefault()
                Return _currentLayer
            End Get
            Set(ByVal value As TLayer)
                _currentLayer = value
            End Set
        End Property

        ' Typed views of the objects.
        Public ReadOnly Property All3DModels As List(Of T3DModel)
            Get
                Return AllObjects.OfType(Of T3DModel)().ToList()
            End Get
        End Property
        Public ReadOnly Property AllAtmospheres As List(Of TAtmosphere)
            Get
                Return AllObjects.Concat(BackgroundObjects).OfType(Of TAtmosphere)().ToList()
            End Get
        End Property
        Public ReadOnly Property AllTerrains As List(Of TTerrain)
            Get
                Return AllObjects.Concat(BackgroundObjects).OfType(Of TTerrain)().ToList()
            End Get
        End Property
        Public ReadOnly Property AllCameras As List(Of TRTSCamera)
            Get
                Return AllObjects.OfType(Of TRTSCamera)().ToList()
            End Get
        End Property
        Public ReadOnly Property AllSpotlights As List(Of TLight)
            Get
                Return AllObjects.OfType(Of TLight)().ToList()
            End Get
        End Property
        Public ReadOnly Property AllBoneAnimators As List(Of TBoneAnimation)
            Get
                Return AllObjects.OfType(Of TBoneAnimation)().ToList()
            End Get
        End Property
        Public ReadOnly Property AllEffectEmitter As List(Of TEffectEmitter)
            Get
                Return AllObjects.OfType(Of TEffectEmitter)().ToList()
            End Get
        End Property
        Public ReadOnly Property AllFountainObjects As List(Of TFountainObject)
            Get
                Return AllObjects.OfType(Of TFountainObject)().ToList()
            End Get
        End Property
        Public ReadOnly Property AllParticleEmitter As List(Of TParticleEmitter)
            Get
                Return AllObjects.OfType(Of TParticleEmitter)().ToList()
            End Get
        End Property
        Public ReadOnly Property AllMoveMotorObjects As List(Of TMoveMotor)
            Get
                Return AllObjects.OfType(Of TMoveMotor)().ToList()
            End Get
        End Property
        Public ReadOnly Property AllWheelObjects As List(Of TWheelObject)
            Get
                Return AllObjects.OfType(Of TWheelObject)().ToList()
            End Get
        End Property
        Public ReadOnly Property AllVideoSourceObjects As List(Of TVideoProjector)
            Get
                Return AllObjects.OfType(Of TVideoProjector)().ToList()
            End Get
        End Property
        Public ReadOnly Property AllLaser As List(Of TLaser)
            Get
                Return AllObjects.OfType(Of TLaser)().ToList()
            End Get
        End Property
        Public ReadOnly Property AllFXController As List(Of TFXController)
            Get
                Return AllObjects.OfType(Of TFXController)().ToList()
            End Get
        End Property
        ''' <summary>Water surfaces: models with a water material.</summary>
        Public ReadOnly Property AllWaterSurfaces As List(Of T3DModel)
            Get
                Return All3DModels.Where(Function(m) TypeOf m.Material Is TWaterMaterial).ToList()
            End Get
        End Property
        ' The live list (background objects are kept apart), so a view bound to it sees later additions.
        Public ReadOnly Property AllNullObjectsNoBackground As List(Of TNullObject)
            Get
                Return AllObjects
            End Get
        End Property

        Public Function GetAllSequences() As List(Of TSequence)
            Return AllShowContentObjects.OfType(Of TSequence)().ToList()
        End Function

        Public Function GetAllScenes() As List(Of TScene)
            Return AllShowContentObjects.OfType(Of TScene)().ToList()
        End Function

        Public Overrides Function GetAllVirtualMaster() As List(Of TVirtualMaster)
            Return AllShowContentObjects.OfType(Of TVirtualMaster)().ToList()
        End Function

        ''' <summary>The objects without a parent.</summary>
        Public Function GetRootObjects() As List(Of TNullObject)
            Return AllObjects.Where(Function(o) o.ParentObject Is Nothing).ToList()
        End Function

        ' Adding and removing
        ''' <summary>Adds a scene object, or a layer to AllLayers.</summary>
        Public Sub AddObject(ByVal obj As TDepenceObject)
            If TypeOf obj Is TLayer Then
                If Not AllLayers.Contains(DirectCast(obj, TLayer)) Then AllLayers.Add(DirectCast(obj, TLayer))
                Return
            End If
            AddObjects(New List(Of TNullObject) From {DirectCast(obj, TNullObject)})
        End Sub

        ''' <summary>The selected objects of type T.</summary>
        Public Function GetSelectedObjectFilterBy(Of T As TNullObject)() As List(Of T)
            Return SelectionManager.SelectedObjectsSorted.OfType(Of T)().ToList()
        End Function

        ''' <summary>Adds the objects and their children, links parents by GUID and raises AfterAddObject.</summary>
        Public Sub AddObjects(ByVal objects As IEnumerable(Of TNullObject))
            Dim added As New List(Of TDepenceObject)
            For Each o In objects.ToList()
                Dim tree As New List(Of TNullObject)
                o.GetAllChildsRecursive(tree, True)
                For Each t In tree
                    If Not AllObjects.Contains(t) Then
                        If t.MyEngine Is Nothing Then t.MyEngine = Engine
                        If t.Layer Is Nothing AndAlso t.LayerGUID = Guid.Empty Then t.Layer = CurrentActiveLayer
                        AllObjects.Add(t)
                        added.Add(t)
                        If TypeOf t Is TFixture Then TFixture.PatchVersion += 1
                    End If
                Next
            Next
            UpdateSceneGraph()
            If added.Count > 0 Then TEvent.Raise_AfterAddObject(Me, added)
        End Sub

        Public Sub AddBackgroundObject(ByVal obj As TNullObject)
            If Not BackgroundObjects.Contains(obj) Then BackgroundObjects.Add(obj)
            If obj.MyEngine Is Nothing Then obj.MyEngine = Engine
        End Sub

        ''' <summary>A new distributor at position: a fixture with one input and four outputs of the
        ''' connector type (power, water or light), named after it ("Water Distributor").</summary>
        Public Function AddDistributor(ByVal connectorType As Type, ByVal position As Vector3) As TFixture
            Dim d As New TFixture With {.Position = position}
            For i = 0 To 4
                Dim c = DirectCast(Activator.CreateInstance(connectorType), Global.V3D.TBaseConnector)
                c.ConnectorType = If(i = 0, Global.V3D.Objects.ConnectorType.InputConnector, Global.V3D.Objects.ConnectorType.OutputConnector)
                c.MyFixture = d
                d.Connectors.Add(c)
            Next
            d.Name = connectorType.Name.Substring(1).Replace("Connector", " Distributor")
            AddObject(d)
            Return d
        End Function

        Public Sub DeleteObject(ByVal obj As TNullObject)
            UpdateSceneGraph() ' children given another parent (ungroup) stay
            DeleteObjects(New List(Of TDepenceObject) From {obj}, True)
        End Sub

        ''' <summary>Removes the objects with their children (when withChilds), else the children not removed with them move up;
        ''' raises AfterChangeObjectList.</summary>
        Public Sub DeleteObjects(ByVal objects As IEnumerable(Of TDepenceObject), ByVal withChilds As Boolean)
            For Each o In objects.OfType(Of TNullObject)().ToList()
                Dim tree As New List(Of TNullObject)
                If withChilds Then
                    o.GetAllChildsRecursive(tree, True)
                Else
                    tree.Add(o)
                    For Each c In o.Childs.ToList()
                        If Not objects.Contains(c) Then c.ParentObject = o.ParentObject
                    Next
                End If
                For Each t In tree
                    AllObjects.Remove(t)
                    If TypeOf t Is TFixture Then TFixture.PatchVersion += 1
                    SelectionManager.Selection_Remove(Me, t, False)
                Next
                Dim pg = o.ParentObjectGUID
                o.ParentObject = Nothing
                o.ParentObjectGUID = pg ' kept, so an undo that puts it back links it under its parent again
                BackgroundObjects.Remove(o)
            Next
            TEvent.Raise_AfterChangeObjectList(Me)
        End Sub

        ''' <summary>A deep copy added next to the original: the copy first, then its children (all levels).</summary>
        Public Function DuplicateObject(ByVal obj As TNullObject) As List(Of TNullObject)
            Dim c = obj.Clone(True)
            c.ParentObject = obj.ParentObject
            AddObject(c)
            Dim copies As New List(Of TNullObject)
            c.GetAllChildsRecursive(copies, True)
            Return copies
        End Function

        ''' <summary>count copies of the selected root objects, each moved offset further, added as one undo action.</summary>
        Public Sub DuplicateSelection(ByVal count As Integer, ByVal offset As Vector3, ByVal selectNew As Boolean)
            Dim sources = SelectionManager.SelectedObjects.Values.Where(Function(o) Not SelectionManager.SelectedObjects.ContainsKey(If(o.ParentObject Is Nothing, Guid.Empty, o.ParentObject.GUID))).ToList()
            Dim created As New List(Of TNullObject)
            For i = 1 To count
                For Each s In sources
                    Dim c = s.Clone(True)
                    c.ParentObject = s.ParentObject
                    c.Position = s.Position + offset * i
                    created.Add(c)
                Next
            Next
            AddObjects(created)
            Dim all As New List(Of TNullObject)
            created.ForEach(Sub(c) c.GetAllChildsRecursive(all, True))
            Global.Rentelin.Shared.UndoRedo.UndoManager.SingleActionAddObjectList("Duplicate", AllObjects, all)
            If selectNew Then
                SelectionManager.Selection_Clear(Me, False)
                SelectionManager.Selection_Add(Me, created, True)
            End If
        End Sub

        Public Sub GetAllChilds(ByVal obj As TDepenceObject, ByVal list As List(Of TDepenceObject))
            Dim n = TryCast(obj, TNullObject)
            If n Is Nothing Then Return
            For Each c In n.Childs
                list.Add(c)
                GetAllChilds(c, list)
            Next
        End Sub

        ' Finding
        Public Function FindObjectByGUID(ByVal guid As Guid) As TNullObject
            Return AllObjects.Concat(BackgroundObjects).FirstOrDefault(Function(o) o.GUID = guid)
        End Function

        Public Function FindObjectByName(ByVal name As String) As TNullObject
            Return AllObjects.FirstOrDefault(Function(o) o.Name = name)
        End Function

        Public Function FindFixtureByGUID(ByVal guid As Object) As TFixture
            Dim g As Guid = If(TypeOf guid Is Guid, DirectCast(guid, Guid), New Guid(CStr(guid)))
            Return TryCast(FindObjectByGUID(g), TFixture)
        End Function

        Public Function FindShowContentObject(ByVal guid As Guid) As Global.Globals.TBaseShowTime
            Return AllShowContentObjects.FirstOrDefault(Function(s) CObj(s).GUID = guid)
        End Function

        ''' <summary>The type's name followed by the first number not yet used ("Light 3").</summary>
        Public Function GetNameForNewObject(ByVal obj As TNullObject) As String
            Dim baseName = obj.GetType().Name
            If baseName.StartsWith("T3D") Then
                baseName = baseName.Substring(3)
            ElseIf baseName.StartsWith("T") Then
                baseName = baseName.Substring(1)
            End If
            Dim names As New HashSet(Of String)(AllObjects.Select(Function(o) o.Name))
            Dim i = 1
            While names.Contains(baseName & " " & i)
                i += 1
            End While
            Return baseName & " " & i
        End Function

        ''' <summary>Links each object to the parent named by its ParentObjectGUID and to its layer.</summary>
        Public Sub UpdateSceneGraph(Optional ByVal objects As IEnumerable(Of TNullObject) = Nothing)
            Dim byGuid As New Dictionary(Of Guid, TNullObject)
            For Each o In AllObjects
                byGuid(o.GUID) = o
            Next
            For Each o In If(objects, AllObjects).ToList()
                Dim pg = o.ParentObjectGUID
                If pg = Guid.Empty Then o.ParentObject = Nothing
                If pg <> Guid.Empty AndAlso (o.ParentObject Is Nothing OrElse o.ParentObject.GUID <> pg) Then
                    Dim p As TNullObject = Nothing
                    If byGuid.TryGetValue(pg, p) AndAlso p IsNot o Then o.ParentObject = p
                End If
                If o.Layer Is Nothing AndAlso o.LayerGUID <> Guid.Empty Then
                    o.Layer = AllLayers.FirstOrDefault(Function(l) l.GUID = o.LayerGUID)
                End If
            Next
        End Sub

        Public Sub UpdateSortLists()
        End Sub

        Public Sub UpdateLayerHierachy()
            For Each l In AllLayers
                l.Childs.Clear()
            Next
            For Each l In AllLayers
                If l.ParentLayer IsNot Nothing Then l.ParentLayer.Childs.Add(l)
            Next
        End Sub

        Public Sub UpdateStaticVisibility()
        End Sub

        Public Sub ReorgAfterProjectLoad()
            UpdateSceneGraph()
            UpdateLayerHierachy()
        End Sub

        Public Sub ReorgShowContent()
        End Sub

        ''' <summary>The centre of the selected objects' world positions.</summary>
        Public ReadOnly Property SelectionCenter As Vector3
            Get
                Return SelectionManager.SelectionCenter
            End Get
        End Property

        ''' <summary>Makes one aggregate of fixtures group the selected fixtures.</summary>
        Public Sub SelectionGroup_CreateHirachie()
            TEvent.Raise_AfterSelectionGroupListChanged(Me)
        End Sub

        ' Deleted fixtures leave the scenes, the sequences (their scenes, blocks' scenes and fixture
        ' tracks) and the selection groups; recorded for undo, as the delete runs these inside its action.
        Public Sub RemoveFixturesFromScenes(ByVal fixtures As List(Of TFixture))
            For Each s In GetAllScenes()
                RemoveFixtureItems(s.Items, Function(i) fixtures.Contains(If(i.Fixture, i.Source?.MyFixture)))
            Next
        End Sub
        Public Sub RemoveFixturesFromSequences(ByVal fixtures As List(Of TFixture))
            For Each q In AllShowContentObjects.OfType(Of TSequence)()
                Dim blockScenes = q.GetAllTracks.SelectMany(Function(t) t.Blocks).OfType(Of TBlock_WithScene)().Select(Function(b) b.Scene)
                For Each s In q.InternalSceneList.Concat(blockScenes).Where(Function(x) x IsNot Nothing).Distinct()
                    RemoveFixtureItems(s.Items, Function(i) fixtures.Contains(If(i.Fixture, i.Source?.MyFixture)))
                Next
                For Each t In q.GetAllTracks.OfType(Of TTrack_FixtureGroup)().Where(Function(x) x.FixtureGroup IsNot Nothing)
                    RemoveFixtureItems(t.FixtureGroup.Items, Function(i) fixtures.Contains(i.Fixture))
                Next
            Next
        End Sub
        Public Sub RemoveFixturesFromSelectionGroup(ByVal fixtures As List(Of TFixture))
            For Each g In SelectionGroups.OfType(Of TSelectionGroup)()
                RemoveFixtureItems(g.Items, Function(i) fixtures.Contains(i.Fixture))
            Next
        End Sub
        Private Shared Sub RemoveFixtureItems(Of T)(ByVal items As List(Of T), ByVal ofFixture As Predicate(Of T))
            Dim gone = items.FindAll(ofFixture)
            Global.Rentelin.Shared.UndoRedo.UndoManager.DeleteObjectList(items, gone)
            items.RemoveAll(Function(x) gone.Contains(x))
        End Sub
        Public Sub RemoveObjectWithKeyframeTracksFromSequences(ByVal objects As List(Of TNullObject))
        End Sub

        ''' <summary>Connects the selected fixtures one after another (output to input).</summary>
        Public Sub AutoConnectFixtures(ByVal sameType As Boolean)
            Dim fixtures = SelectionManager.SelectedFixtures.Values.ToList()
            For i = 0 To fixtures.Count - 2
                SingleConnect(fixtures(i + 1), fixtures(i), sameType, False)
            Next
        End Sub

        Public Sub DisconnectSelectedFixtures(ByVal all As Boolean)
            For Each f In SelectionManager.SelectedFixtures.Values
                For Each c In f.Connectors
                    If c.ConnectedTo IsNot Nothing Then c.ConnectedTo.ConnectedTo = Nothing
                    c.ConnectedTo = Nothing
                Next
            Next
        End Sub

        ''' <summary>Plugs the first free output of source into the first free input of target (the
        ''' fixture it feeds, named first as the importer's calls name it). With force, a plugged
        ''' connector is taken only when no free one is left.</summary>
        Public Sub SingleConnect(ByVal target As TFixture, ByVal source As TFixture, ByVal sameType As Boolean, ByVal force As Boolean)
            For Each o In source.Connectors.Where(Function(c) c.ConnectorType = Global.V3D.Objects.ConnectorType.OutputConnector AndAlso (force OrElse c.ConnectedTo Is Nothing)).OrderBy(Function(c) c.ConnectedTo IsNot Nothing)
                Dim i = target.Connectors.Where(Function(c) c.ConnectorType <> Global.V3D.Objects.ConnectorType.OutputConnector AndAlso c.GetType() Is o.GetType() AndAlso (force OrElse c.ConnectedTo Is Nothing)).OrderBy(Function(c) c.ConnectedTo IsNot Nothing).FirstOrDefault()
                If i IsNot Nothing Then
                    o.ConnectedTo = i
                    i.ConnectedTo = o
                    Return
                End If
            Next
        End Sub

        ''' <summary>Frees nothing: the stand-in holds no GPU resources.</summary>
        Public Sub CleanupRessources(ByVal full As Boolean)
        End Sub

        Public Function GetMemoryConsumption() As ProjectRessourceUsage
            Return New ProjectRessourceUsage()
        End Function

        Public ReadOnly Property GetImport3DModelDialogFilter As String
            Get
                Return "3D models|*.obj;*.fbx;*.3ds;*.dae;*.gltf;*.glb;*.stl|All files|*.*"
            End Get
        End Property

        ''' <summary>Reads the file (AssimpNetter, through TAssimpImporter.ReadScene) and adds its node
        ''' tree: a node becomes a TNullObject, each of its meshes a T3DModel under it, as big as its
        ''' vertices' box and placed at the box's middle; positions and sizes are times scale. The file's
        ''' own root node is left out (its transform goes to its children). With asGroup the objects hang
        ''' under one top object named after the file; with center the middle of their box goes to the
        ''' origin. Returns the objects made, the top one first; none for a file that can't be read.</summary>
        Public Function Import3DModel(ByVal file As FileInfo, ByVal asGroup As Boolean, ByVal center As Boolean, Optional ByVal scale As Single = 1) As List(Of TNullObject)
            Dim made As New List(Of TNullObject)
            Dim scene = TAssimpImporter.ReadScene(file.FullName)
            If scene Is Nothing Then Return made
            ' One material for each of the file's materials, which its meshes share.
            Dim materials = scene.Materials.Select(AddressOf ImportedMaterial).ToList()
            Dim top As TNullObject = Nothing
            If asGroup Then
                top = New TNullObject With {.Name = Path.GetFileNameWithoutExtension(file.Name)}
                made.Add(top)
            End If
            Dim rootMatrix = ImportedMatrix(scene.RootNode, scale)
            Dim roots As New List(Of TNullObject)
            For Each index In scene.RootNode.MeshIndices
                roots.Add(ImportedModel(scene, materials, index, top, scale, made))
            Next
            For Each child In scene.RootNode.Children
                roots.Add(ImportedNode(scene, materials, child, top, scale, made))
            Next
            For Each r In roots
                r.BringInMatrix(rootMatrix)
            Next
            Dim models = made.OfType(Of T3DModel)()
            If center AndAlso models.Any() Then
                Dim box = models.Select(Function(m) m.GetWSBoundingBoxForMapping()).Aggregate(AddressOf BoundingBox.Merge)
                For Each r In roots
                    r.Position -= (box.Minimum + box.Maximum) * 0.5F
                Next
            End If
            AddObjects(If(asGroup, {top}.ToList(), roots))
            Return made
        End Function

        ''' <summary>The node's transform (the file's is for column vectors), its position times scale.</summary>
        Private Shared Function ImportedMatrix(ByVal node As Assimp.Node, ByVal scale As Single) As Matrix
            Dim s As System.Numerics.Vector3, r As System.Numerics.Quaternion, t As System.Numerics.Vector3
            System.Numerics.Matrix4x4.Decompose(System.Numerics.Matrix4x4.Transpose(node.Transform), s, r, t)
            Return Matrix.Scaling(s.X, s.Y, s.Z) * Matrix.RotationQuaternion(New Quaternion(r.X, r.Y, r.Z, r.W)) * Matrix.Translation(New Vector3(t.X, t.Y, t.Z) * scale)
        End Function

        ''' <summary>A TNullObject for the node under parent, with T3DModels for its meshes and objects for its children.</summary>
        Private Function ImportedNode(ByVal scene As Assimp.Scene, ByVal materials As List(Of TPBRMaterial), ByVal node As Assimp.Node, ByVal parent As TNullObject, ByVal scale As Single, ByVal made As List(Of TNullObject)) As TNullObject
            Dim obj As New TNullObject With {.Name = node.Name, .ParentObject = parent}
            obj.BringInMatrix(ImportedMatrix(node, scale))
            made.Add(obj)
            For Each index In node.MeshIndices
                ImportedModel(scene, materials, index, obj, scale, made)
            Next
            For Each child In node.Children
                ImportedNode(scene, materials, child, obj, scale, made)
            Next
            Return obj
        End Function

        ''' <summary>A PBR material with the file material's name and diffuse colour.</summary>
        Private Shared Function ImportedMaterial(ByVal m As Assimp.Material) As TPBRMaterial
            Dim material As New TPBRMaterial()
            If m.HasName Then material.Name = m.Name
            If m.HasColorDiffuse Then
                Dim c = System.Numerics.Vector4.Clamp(m.ColorDiffuse, System.Numerics.Vector4.Zero, System.Numerics.Vector4.One) * 255
                material.DiffuseColor = System.Drawing.Color.FromArgb(CInt(c.W), CInt(c.X), CInt(c.Y), CInt(c.Z))
            End If
            Return material
        End Function

        ''' <summary>A T3DModel for the scene's mesh under parent: its vertices' box and the material made for its file material.</summary>
        Private Function ImportedModel(ByVal scene As Assimp.Scene, ByVal materials As List(Of TPBRMaterial), ByVal index As Integer, ByVal parent As TNullObject, ByVal scale As Single, ByVal made As List(Of TNullObject)) As T3DModel
            Dim mesh = scene.Meshes(index)
            Dim low = mesh.Vertices.Aggregate(AddressOf System.Numerics.Vector3.Min) * scale, high = mesh.Vertices.Aggregate(AddressOf System.Numerics.Vector3.Max) * scale
            Dim model As New T3DModel With {.Name = mesh.Name, .ParentObject = parent, .Material = If(materials.ElementAtOrDefault(mesh.MaterialIndex), New TPBRMaterial()),
                .Mesh = New Global.V3D.Meshes.TBaseMesh(mesh.Name, New Vector3(high.X - low.X, high.Y - low.Y, high.Z - low.Z)),
                .Position = New Vector3(low.X + high.X, low.Y + high.Y, low.Z + high.Z) * 0.5F}
            made.Add(model)
            Return model
        End Function

        ''' <summary>Writes the object's settings (name, transform) as XML.</summary>
        Public Sub ExportObjectSettingsToFile(ByVal fileName As String, ByVal obj As TNullObject)
            Dim doc As New XmlDocument()
            doc.AppendChild(WriteObject(doc, obj))
            doc.Save(fileName)
        End Sub

        ''' <summary>Reads settings written by ExportObjectSettingsToFile into the object (its GUID, parent and layer stay).</summary>
        Public Sub ImportObjectSettingsFromFile(ByVal fileName As String, ByVal obj As TNullObject)
            Dim doc As New XmlDocument()
            doc.Load(fileName)
            Dim guid = obj.GUID, parent = obj.ParentObjectGUID, layer = obj.Layer
            ReadObjectSettings(DirectCast(doc.DocumentElement, XmlElement), obj)
            obj.GUID = guid
            obj.ParentObjectGUID = parent
            obj.Layer = layer
        End Sub

        ''' <summary>Would renew the fixtures from their asset library definitions. The stand-in has no
        ''' asset library to read them from, so the fixtures stay as they are.</summary>
        Public Sub UpdateFixturesFromLibrary(ByVal fixtures As List(Of TFixture))
        End Sub

        Public Sub StartAllThreads()
        End Sub

        ''' <summary>Takes the fixtures' patch as it is now into the channel map and the multi-patch.</summary>
        Public Sub ValidatePatch()
            ChannelInfo.Update()
            FixturePatchManager.UpdateCurrentMultiPatch()
        End Sub

        ''' <summary>An empty project: one layer, one render setting, no objects, no show content.</summary>
        Public Sub ClearDefaultDataBeforeLoad()
            AllObjects.Clear()
            AllShowContentObjects.Clear()
            TFixture.PatchVersion += 1
            BackgroundObjects.Clear()
            AllLayers.Clear()
            AllLayers.Add(New TLayer() With {.Name = "Default"})
            RenderSettings.Clear()
            RenderSettings.Add(New TRenderSettings())
            SelectionManager.Selection_Clear(Me, False)
        End Sub

        Public Sub Dispose()
            SelectionManager.Selection_Clear(Me, False)
        End Sub

        ' Saving and loading
        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        ''' <summary>Writes layers, objects (with their transforms, parents and patch, a projector with its video source, a model with the GUID of an earlier model that has its material), render settings, video sources, trackers, selection groups, the saved effects and the schematic pages.</summary>
        Public Sub PatchAndWorldData_ToXML(ByVal node As XmlNode)
            Dim doc = node.OwnerDocument
            Dim e = DirectCast(node, XmlElement)
            e.SetAttribute("Name", Name)
            e.SetAttribute("SecCode", SecCode)
            Dim info = doc.CreateElement("ProjectInfo")
            info.SetAttribute("D2SerialNumber", ProjectInfo.D2SerialNumber)
            info.SetAttribute("D2Version_Major", ProjectInfo.D2Version_Major.ToString(Inv))
            info.SetAttribute("D2Version_Minor", ProjectInfo.D2Version_Minor.ToString(Inv))
            info.SetAttribute("D2CNum", ProjectInfo.D2CNum)
            node.AppendChild(info)
            Dim layers = node.AppendChild(doc.CreateElement("Layers"))
            For Each l In AllLayers
                Dim n = doc.CreateElement("Layer")
                n.SetAttribute("GUID", l.GUID.ToString())
                n.SetAttribute("Name", l.Name)
                n.SetAttribute("Color", l.Color.ToArgb().ToString(Inv))
                n.SetAttribute("Visible", l.Visible.ToString())
                n.SetAttribute("Locked", l.Locked.ToString())
                n.SetAttribute("Parent", If(l.ParentLayer Is Nothing, "", l.ParentLayer.GUID.ToString()))
                layers.AppendChild(n)
            Next
            Dim objs = node.AppendChild(doc.CreateElement("Objects"))
            Dim firstWith As New Dictionary(Of IMaterial, TNullObject)
            For Each o In AllObjects
                Dim n = objs.AppendChild(WriteObject(doc, o))
                ' A material shared by several models: each after the first names the first model that has it.
                Dim m = TryCast(o, T3DModel)?.Material
                If m IsNot Nothing AndAlso firstWith.ContainsKey(m) Then DirectCast(n, XmlElement).SetAttribute("MaterialOf", firstWith(m).GUID.ToString())
                If m IsNot Nothing AndAlso Not firstWith.ContainsKey(m) Then firstWith(m) = o
                ' The video source a projector or a model's video wall material shows, by its place among the project's video sources.
                Dim wall = TryCast(TryCast(o, T3DModel)?.Material, TVideoWallMaterial)
                If TypeOf o Is TVideoProjector Then DirectCast(n, XmlElement).SetAttribute("VideoSource", VideoSources.IndexOf(DirectCast(o, TVideoProjector).VideoSource).ToString(Inv))
                If wall IsNot Nothing Then DirectCast(n, XmlElement).SetAttribute("VideoSource", VideoSources.IndexOf(wall.VideoSource).ToString(Inv))
            Next
            Dim bg = node.AppendChild(doc.CreateElement("Background"))
            For Each o In BackgroundObjects
                bg.AppendChild(WriteObject(doc, o))
            Next
            Dim rs = node.AppendChild(doc.CreateElement("RenderSettings"))
            For Each r In RenderSettings
                Dim n = doc.CreateElement("RenderSetting")
                n.SetAttribute("Name", r.Name)
                n.SetAttribute("AutoExposure", r.PostFX.AutoExposure.ToString())
                n.SetAttribute("Exposure", r.PostFX.Exposure.ToString(Inv))
                ' Which parts (scene, lighting, laser, fountain) are rendered.
                n.SetAttribute("Enabled", String.Join(";", New Object() {r.Scene.Enabled, r.Lighting.Enabled, r.Laser.Enabled, r.Fountain.Enabled}))
                rs.AppendChild(n)
            Next
            WriteItems(node, "VideoSources", "VideoSource", VideoSources)
            WriteItems(node, "Trackers", "Tracker", Tracker)
            WriteItems(node, "TrackerCameras", "Camera", Camera)
            WriteItems(node, "SelectionGroups", "Group", SelectionGroups)
            WriteItems(node, "Effects", "Effect", AllEffectTypes)
            ' The schematic pages (name, view, zoom, lock) with their objects: place and size, a fixture's object with its
            ' fixture's GUID and sub fixture number, a text with its text, colour and font.
            WriteItems(node, "SchematicPages", "Page", SchematicView.Pages)
            Dim pageNodes = node.SelectNodes("SchematicPages/Page")
            For i = 0 To pageNodes.Count - 1
                For Each o In SchematicView.Pages(i).Items
                    Dim n = DirectCast(pageNodes(i).AppendChild(doc.CreateElement("Object")), XmlElement)
                    n.SetAttribute("Bounds", Vec(o.x, o.y, o.Width, o.Height))
                    Dim sf = TryCast(o, TSchematic_FixtureObject)?.SubFixture, t = TryCast(o, TSchematic_TextObject)
                    If sf?.ParentFixture IsNot Nothing Then n.SetAttribute("SubFixture", sf.ParentFixture.GUID.ToString() & ";" & sf.SubFixID.ToString(Inv))
                    If t IsNot Nothing Then n.SetAttribute("Text", t.Text) : n.SetAttribute("Color", t.Color.ToArgb().ToString(Inv)) : n.SetAttribute("Font", If(t.Font Is Nothing, "", New FontConverter().ConvertToInvariantString(t.Font)))
                Next
            Next
        End Sub

        ''' <summary>Reads what PatchAndWorldData_ToXML wrote; object types that cannot be found are skipped.</summary>
        Public Sub PatchAndWorldData_FromXML(ByVal node As XmlNode)
            Dim e = DirectCast(node, XmlElement)
            If e.HasAttribute("Name") Then Name = e.GetAttribute("Name")
            SecCode = e.GetAttribute("SecCode")
            Dim info = TryCast(node.SelectSingleNode("ProjectInfo"), XmlElement)
            If info IsNot Nothing Then
                ProjectInfo.D2SerialNumber = info.GetAttribute("D2SerialNumber")
                Integer.TryParse(info.GetAttribute("D2Version_Major"), NumberStyles.Integer, Inv, ProjectInfo.D2Version_Major)
                Integer.TryParse(info.GetAttribute("D2Version_Minor"), NumberStyles.Integer, Inv, ProjectInfo.D2Version_Minor)
                ProjectInfo.D2CNum = info.GetAttribute("D2CNum")
            End If
            Dim layerNodes = node.SelectNodes("Layers/Layer")
            If layerNodes.Count > 0 Then
                AllLayers.Clear()
                Dim parents As New Dictionary(Of TLayer, String)
                For Each n As XmlElement In layerNodes
                    Dim l As New TLayer() With {.GUID = New Guid(n.GetAttribute("GUID")), .Name = n.GetAttribute("Name"), .Color = Color.FromArgb(Integer.Parse(n.GetAttribute("Color"), Inv)), .Visible = Boolean.Parse(n.GetAttribute("Visible")), .Locked = n.GetAttribute("Locked") = Boolean.TrueString}
                    parents(l) = n.GetAttribute("Parent")
                    AllLayers.Add(l)
                Next
                For Each kv In parents
                    If kv.Value <> "" Then kv.Key.ParentLayer = AllLayers.FirstOrDefault(Function(l) l.GUID.ToString() = kv.Value)
                Next
            End If
            Dim loaded As New List(Of TNullObject)
            For Each n As XmlElement In node.SelectNodes("Objects/Object")
                Dim o = ReadObject(n)
                If o IsNot Nothing Then loaded.Add(o)
            Next
            For Each o In loaded
                If o.MyEngine Is Nothing Then o.MyEngine = Engine
                If Not AllObjects.Contains(o) Then AllObjects.Add(o)
            Next
            ' Features' linked objects and plugged connectors, once every object is there: each connector names the fixture
            ' and the index of the connector it is plugged into (a fixture no longer in the project plugs in nothing).
            For Each n As XmlElement In node.SelectNodes("Objects/Object")
                ReadLinks(n, AddressOf FindObjectByGUID)
                Dim cns = n.SelectNodes("Connector")
                For i = 0 To cns.Count - 1
                    Dim link = DirectCast(cns(i), XmlElement).GetAttribute("ConnectedTo").Split(";"c)
                    If link.Length = 2 Then FindFixtureByGUID(n.GetAttribute("GUID")).Connectors(i).ConnectedTo = FindFixtureByGUID(link(0))?.Connectors(Integer.Parse(link(1), Inv))
                Next
            Next
            For Each n As XmlElement In node.SelectNodes("Objects/Object[@MaterialOf]")
                DirectCast(FindObjectByGUID(New Guid(n.GetAttribute("GUID"))), T3DModel).Material = DirectCast(FindObjectByGUID(New Guid(n.GetAttribute("MaterialOf"))), T3DModel).Material
            Next
            For Each n As XmlElement In node.SelectNodes("Background/Object")
                Dim o = ReadObject(n)
                If o IsNot Nothing Then AddBackgroundObject(o)
            Next
            Dim rsNodes = node.SelectNodes("RenderSettings/RenderSetting")
            If rsNodes.Count > 0 Then
                RenderSettings.Clear()
                For Each n As XmlElement In rsNodes
                    Dim r As New TRenderSettings() With {.Name = n.GetAttribute("Name")}
                    r.PostFX.AutoExposure = Boolean.Parse(n.GetAttribute("AutoExposure"))
                    r.PostFX.Exposure = Single.Parse(n.GetAttribute("Exposure"), Inv)
                    ' An older file without the parts renders them all.
                    Dim parts = n.GetAttribute("Enabled").Split(";"c)
                    r.Scene.Enabled = parts(0) <> Boolean.FalseString
                    r.Lighting.Enabled = parts.ElementAtOrDefault(1) <> Boolean.FalseString
                    r.Laser.Enabled = parts.ElementAtOrDefault(2) <> Boolean.FalseString
                    r.Fountain.Enabled = parts.ElementAtOrDefault(3) <> Boolean.FalseString
                    RenderSettings.Add(r)
                Next
            End If
            Dim firstSource = VideoSources.Count
            ReadItems(node, "VideoSources/VideoSource", VideoSources)
            For Each n As XmlElement In node.SelectNodes("Objects/Object[@VideoSource]")
                Dim i = Integer.Parse(n.GetAttribute("VideoSource"), Inv)
                Dim shows = FindObjectByGUID(New Guid(n.GetAttribute("GUID")))
                If i < 0 Then Continue For
                If TypeOf shows Is TVideoProjector Then DirectCast(shows, TVideoProjector).VideoSource = VideoSources(firstSource + i) Else DirectCast(DirectCast(shows, T3DModel).Material, TVideoWallMaterial).VideoSource = VideoSources(firstSource + i)
            Next
            ReadItems(node, "Trackers/Tracker", Tracker)
            ReadItems(node, "TrackerCameras/Camera", Camera)
            ReadItems(node, "SelectionGroups/Group", SelectionGroups)
            ReadItems(node, "Effects/Effect", AllEffectTypes)
            For Each g In SelectionGroups
                g.Reorg(Me)
                For Each i In If(TryCast(g, TSelectionGroup)?.Items, New List(Of TFixtureGroupItem))
                    i.Fixture = FindFixtureByGUID(i.FixtureGUID)
                Next
                TryCast(g, TSelectionGroup)?.UpdateSubFixtures()
            Next
            Dim firstPage = SchematicView.Pages.Count
            ReadItems(node, "SchematicPages/Page", SchematicView.Pages)
            Dim pageNodes = node.SelectNodes("SchematicPages/Page")
            For i = 0 To pageNodes.Count - 1
                Dim page = SchematicView.Pages(firstPage + i)
                For Each n As XmlElement In pageNodes(i).SelectNodes("Object")
                    Dim o As TSchematic_BaseObject, link = n.GetAttribute("SubFixture").Split(";"c), b = Nums(n.GetAttribute("Bounds"))
                    If n.HasAttribute("Text") Then
                        o = New TSchematic_TextObject(page) With {.Text = n.GetAttribute("Text"), .Color = Color.FromArgb(Integer.Parse(n.GetAttribute("Color"), Inv)), .Font = If(n.GetAttribute("Font") = "", Nothing, DirectCast(New FontConverter().ConvertFromInvariantString(n.GetAttribute("Font")), Font))}
                    Else
                        Dim f = If(link.Length = 2, FindFixtureByGUID(link(0)), Nothing)
                        o = New TSchematic_FixtureObject With {.SubFixture = f?.SubFixtures.FirstOrDefault(Function(s) s.ParentFixture Is f AndAlso s.SubFixID = Integer.Parse(link(1), Inv))}
                    End If
                    o.x = b(0) : o.y = b(1) : o.Width = b(2) : o.Height = b(3)
                    page.Items.Add(o)
                Next
            Next
            UpdateSceneGraph()
            UpdateLayerHierachy()
        End Sub

        ''' <summary>Writes one choreographer (a show file) into node, with the scenes it owns.</summary>
        Public Sub ShowDataObjects_ToXML(ByVal node As XmlNode, ByVal choreographer As TChoreographer)
            choreographer.ToXML(node)
            For Each s In GetAllScenes().Where(Function(x) x.Choreographer Is choreographer)
                s.ToXML(node)
            Next
        End Sub

        ''' <summary>Reads a choreographer from a show file and adds it to AllChoreographer, its scenes to the show content
        ''' (a file without scenes adds none).</summary>
        Public Sub ShowDataObjects_FromXML(ByVal node As XmlNode)
            Dim c As New TChoreographer()
            c.FromXML(node)
            AllChoreographer.Add(c)
            For Each n As XmlElement In node.SelectNodes("Scene")
                Dim s As New TScene With {.Choreographer = c}
                s.FromXML(n, Me)
                AllShowContentObjects.Add(s)
            Next
        End Sub
    End Class

    ''' <summary>Writes and reads scene objects as XML elements (projects and packages); a fixture keeps its modes, their sources with the sources' features (with what the feature settings grid edits and the objects linked to each, by GUID), its connectors (with the fixture and connector each is plugged into) and its weight; a light keeps its photometric curves, a fountain its nozzle heights, a terrain its texture layers.</summary>
    Friend Module SceneXml
        Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        Public Function WriteObject(ByVal doc As XmlDocument, ByVal o As TNullObject) As XmlElement
            Dim n = doc.CreateElement("Object")
            n.SetAttribute("Type", o.GetType().AssemblyQualifiedName)
            n.SetAttribute("GUID", o.GUID.ToString())
            n.SetAttribute("Name", o.Name)
            n.SetAttribute("Category", o.Category)
            n.SetAttribute("Parent", o.ParentObjectGUID.ToString())
            n.SetAttribute("Layer", o.LayerGUID.ToString())
            n.SetAttribute("LibraryGuid", If(o.LibraryGuid, ""))
            n.SetAttribute("SpecifiedObjectGUID", o.SpecifiedObjectGUID.ToString())
            n.SetAttribute("ImportReference", o.ImportReference)
            n.SetAttribute("FixtureID", o.FixtureID.ToString(Inv))
            n.SetAttribute("Position", Vec(o.Position.X, o.Position.Y, o.Position.Z))
            Dim q = o.Rotation.RotationQuaternion
            n.SetAttribute("Rotation", Vec(q.X, q.Y, q.Z, q.W))
            n.SetAttribute("Scale", Vec(o.Scale.X, o.Scale.Y, o.Scale.Z))
            Dim f = TryCast(o, TFixture)
            If f IsNot Nothing Then
                n.SetAttribute("DMXLine", f.DMXLine.ToString(Inv))
                n.SetAttribute("DMXStartAddr", f.DMXStartAddr.ToString(Inv))
                n.SetAttribute("Manufacturer", f.Manufacturer)
                n.SetAttribute("IsAggregat", f.IsAggregat.ToString())
                n.SetAttribute("UserPosition", f.UserPosition)
                n.SetAttribute("PatchedMode", f.PatchedModeIndex.ToString(Inv))
                n.SetAttribute("Weight", f.Weight.ToString("R", Inv))
                For Each m In f.Modes
                    Dim mn = DirectCast(n.AppendChild(doc.CreateElement("Mode")), XmlElement)
                    mn.SetAttribute("Name", m.Name)
                    mn.SetAttribute("GUID", m.GUID)
                    For Each src In m.DataSources
                        Dim sn = DirectCast(mn.AppendChild(doc.CreateElement("Source")), XmlElement)
                        sn.SetAttribute("Name", src.Name)
                        sn.SetAttribute("ShortName", src.ShortName)
                        sn.SetAttribute("Parameter", src.Parameter.ToString())
                        sn.SetAttribute("Slot1", src.Slot1.ToString(Inv))
                        sn.SetAttribute("Slot2", src.Slot2.ToString(Inv))
                        sn.SetAttribute("SlotType", src.SlotType.ToString())
                        sn.SetAttribute("SubFixtureID", src.SubFixtureID.ToString(Inv))
                        sn.SetAttribute("IdentifyGUID", src.IdentifyGUID.ToString())
                        ' The channel's patch settings (home, blackout and highlight values, flags, priority).
                        Dim fu = src.Function
                        sn.SetAttribute("Function", Vec(fu.DMXHomeValue, fu.DMXBlackOutValue, fu.DMXHighLightValue, fu.ChannelOffset, fu.ChannelDelay, fu.ArrangerValue))
                        sn.SetAttribute("FunctionFlags", String.Join(";", New Object() {fu.BlackOutEnabled, fu.HighLightEnabled, fu.HideInProgrammer, fu.Snap, fu.UserChangedBlackOutValue, fu.UserChangedHightLightValue}))
                        sn.SetAttribute("Priority", fu.Priority.ToString())
                        For Each ft In src.Features
                            Dim fn = DirectCast(sn.AppendChild(doc.CreateElement("Feature")), XmlElement)
                            fn.SetAttribute("Type", ft.GetType().AssemblyQualifiedName)
                            fn.SetAttribute("Text", ft.Text)
                            fn.SetAttribute("Range", Vec(ft.Minimum_Value, ft.Maximum_Value, ft.Default_Value))
                            fn.SetAttribute("Logical", Vec(ft.Logical_Min, ft.Logical_Max))
                            fn.SetAttribute("Unit", ft.Logical_Unit)
                            fn.SetAttribute("Hidden", ft.Hidden.ToString())
                            fn.SetAttribute("Description", ft.Description)
                            fn.SetAttribute("IdentifyKey", ft.IdentifyKey)
                            fn.SetAttribute("FeatureGroup", ft.FeatureGroup.ToString())
                            ' The objects linked to the feature (the fixture's wheels, lights ...), by GUID.
                            fn.SetAttribute("Linked", String.Join(";", ft.LinkedObjects.OfType(Of TDepenceObject)().Select(Function(x) x.GUID.ToString())))
                            ' Each condition of the feature, its ranges as from;to pairs.
                            For Each cd In ft.Conditions
                                DirectCast(fn.AppendChild(doc.CreateElement("Condition")), XmlElement).SetAttribute("Ranges", Vec(cd.Ranges.SelectMany(Function(r) {r.Minimum, r.Maximum}).ToArray()))
                            Next
                        Next
                    Next
                Next
                For Each c In f.Connectors
                    Dim cn = DirectCast(n.AppendChild(doc.CreateElement("Connector")), XmlElement)
                    cn.SetAttribute("Type", c.GetType().AssemblyQualifiedName)
                    cn.SetAttribute("Name", c.Name)
                    cn.SetAttribute("ConnectorType", c.ConnectorType.ToString())
                    If c.ConnectedTo IsNot Nothing Then cn.SetAttribute("ConnectedTo", c.ConnectedTo.MyFixture.GUID.ToString() & ";" & c.ConnectedTo.MyFixture.Connectors.IndexOf(c.ConnectedTo).ToString(Inv))
                Next
            End If
            ' A wheel's slots: colour, prism facets (x;y;scale;rotation each), and the picture's file
            ' (empty for a slot filled with its colour).
            Dim w = TryCast(o, TWheelObject)
            If w IsNot Nothing Then
                For Each sl In w.Slots.Entries
                    Dim wn = DirectCast(n.AppendChild(doc.CreateElement("Slot")), XmlElement)
                    wn.SetAttribute("Color", sl.Color.ToArgb().ToString(Inv))
                    wn.SetAttribute("Prism", String.Join(";", New Object() {sl.IsPrism, sl.Kaleidoscope}))
                    wn.SetAttribute("BeamFactor", sl.BeamFactor.ToString("R", Inv))
                    wn.SetAttribute("Facets", Vec(sl.PrismFacetPosScale.SelectMany(Function(v) {v.X, v.Y, v.Z, v.W}).ToArray()))
                    If sl.Tex IsNot Nothing Then wn.SetAttribute("Texture", If(sl.Tex.File Is Nothing, "", sl.Tex.File.FullName))
                Next
            End If
            ' A light's photometric curves: name, peak candela and field angle, and the relative values.
            For Each c In If(TryCast(o, TLight)?.Photometric.Entries, New List(Of TPhotometricInfo))
                Dim pn = DirectCast(n.AppendChild(doc.CreateElement("Photometric")), XmlElement)
                pn.SetAttribute("Name", c.Name)
                pn.SetAttribute("Peak", Vec(c.PeakCandela, c.MaxFieldAngle))
                pn.SetAttribute("Values", Vec(c.CandelaValues.ToArray()))
            Next
            ' A fountain's nozzle heights: the level and the height the nozzle sprays to at it.
            For Each i In If(TryCast(o, TFountainObject)?.Characteristic.Items, New List(Of TNozzleHeightInfo))
                DirectCast(n.AppendChild(doc.CreateElement("Nozzle")), XmlElement).SetAttribute("Height", Vec(i.Value, i.Height))
            Next
            ' A terrain's texture layers with their simple settings and maps (by their files).
            Dim tr = TryCast(o, TTerrain)
            If tr IsNot Nothing Then
                For Each layer In tr.Layers
                    WriteSettings(DirectCast(n.AppendChild(doc.CreateElement("TerrainLayer")), XmlElement), layer, False)
                Next
            End If
            WriteSettings(n, o, True)
            Return n
        End Function

        Public Function ReadObject(ByVal n As XmlElement) As TNullObject
            Dim t = Type.GetType(n.GetAttribute("Type"), False)
            If t Is Nothing OrElse Not GetType(TNullObject).IsAssignableFrom(t) Then Return Nothing
            Dim o As TNullObject
            Try
                o = DirectCast(Activator.CreateInstance(t), TNullObject)
            Catch ex As MissingMethodException
                Return Nothing
            End Try
            ReadObjectSettings(n, o)
            Return o
        End Function

        Public Sub ReadObjectSettings(ByVal n As XmlElement, ByVal o As TNullObject)
            If n.HasAttribute("GUID") Then o.GUID = New Guid(n.GetAttribute("GUID"))
            o.Name = n.GetAttribute("Name")
            o.Category = n.GetAttribute("Category")
            If n.HasAttribute("Parent") Then o.ParentObjectGUID = New Guid(n.GetAttribute("Parent"))
            If n.HasAttribute("Layer") Then o.LayerGUID = New Guid(n.GetAttribute("Layer"))
            o.LibraryGuid = n.GetAttribute("LibraryGuid")
            If n.HasAttribute("SpecifiedObjectGUID") Then o.SpecifiedObjectGUID = New Guid(n.GetAttribute("SpecifiedObjectGUID"))
            o.ImportReference = n.GetAttribute("ImportReference")
            If n.HasAttribute("FixtureID") Then o.FixtureID = Integer.Parse(n.GetAttribute("FixtureID"), Inv)
            Dim p = Nums(n.GetAttribute("Position"))
            If p.Length = 3 Then o.Position = New Vector3(p(0), p(1), p(2))
            Dim r = Nums(n.GetAttribute("Rotation"))
            If r.Length = 4 Then o.Rotation = New Global.V3D.Defines.Rotation(New Quaternion(r(0), r(1), r(2), r(3)))
            Dim s = Nums(n.GetAttribute("Scale"))
            If s.Length = 3 Then o.Scale = New Vector3(s(0), s(1), s(2))
            Dim f = TryCast(o, TFixture)
            If f IsNot Nothing AndAlso n.HasAttribute("DMXLine") Then
                f.DMXLine = Integer.Parse(n.GetAttribute("DMXLine"), Inv)
                f.DMXStartAddr = Integer.Parse(n.GetAttribute("DMXStartAddr"), Inv)
                f.Manufacturer = n.GetAttribute("Manufacturer")
                f.IsAggregat = Boolean.Parse(n.GetAttribute("IsAggregat"))
                f.UserPosition = n.GetAttribute("UserPosition")
                f.Modes.Clear()
                For Each mn As XmlElement In n.SelectNodes("Mode")
                    Dim m As New TFeatureMode(f) With {.Name = mn.GetAttribute("Name"), .GUID = mn.GetAttribute("GUID")}
                    For Each sn As XmlElement In mn.SelectNodes("Source")
                        Dim src As New TSource_DMX With {
                            .Name = sn.GetAttribute("Name"), .ShortName = sn.GetAttribute("ShortName"),
                            .Parameter = [Enum].Parse(GetType(Globals.PARAMETER_TYPES), sn.GetAttribute("Parameter")),
                            .Slot1 = Integer.Parse(sn.GetAttribute("Slot1"), Inv), .Slot2 = Integer.Parse(sn.GetAttribute("Slot2"), Inv),
                            .SlotType = [Enum].Parse(GetType(TSource_DMX.SlotTypes), sn.GetAttribute("SlotType")),
                            .SubFixtureID = Integer.Parse(sn.GetAttribute("SubFixtureID"), Inv), .MyFixture = f}
                        If sn.HasAttribute("IdentifyGUID") Then src.IdentifyGUID = New Guid(sn.GetAttribute("IdentifyGUID"))
                        If sn.HasAttribute("Function") Then
                            Dim fu = src.Function
                            Dim v = Nums(sn.GetAttribute("Function"))
                            Dim b = sn.GetAttribute("FunctionFlags").Split(";"c).Select(AddressOf Boolean.Parse).ToArray()
                            fu.DMXHomeValue = CInt(v(0)) : fu.DMXBlackOutValue = CInt(v(1)) : fu.DMXHighLightValue = CInt(v(2))
                            fu.ChannelOffset = v(3) : fu.ChannelDelay = v(4) : fu.ArrangerValue = v(5)
                            fu.BlackOutEnabled = b(0) : fu.HighLightEnabled = b(1) : fu.HideInProgrammer = b(2)
                            fu.Snap = b(3) : fu.UserChangedBlackOutValue = b(4) : fu.UserChangedHightLightValue = b(5)
                            fu.Priority = [Enum].Parse(GetType(TFixtureFunction.ChannelPrioritys), sn.GetAttribute("Priority"))
                        End If
                        For Each fn As XmlElement In sn.SelectNodes("Feature")
                            Dim feature = DirectCast(Activator.CreateInstance(Type.GetType(fn.GetAttribute("Type"))), TBaseFeature)
                            Dim range = Nums(fn.GetAttribute("Range"))
                            feature.Source = src
                            feature.Text = fn.GetAttribute("Text")
                            feature.Minimum_Value = range(0)
                            feature.Maximum_Value = range(1)
                            feature.Default_Value = range(2)
                            Dim logical = Nums(fn.GetAttribute("Logical"))
                            feature.Logical_Min = logical(0)
                            feature.Logical_Max = logical(1)
                            feature.Logical_Unit = fn.GetAttribute("Unit")
                            feature.Hidden = Boolean.Parse(fn.GetAttribute("Hidden"))
                            feature.Description = fn.GetAttribute("Description")
                            feature.IdentifyKey = fn.GetAttribute("IdentifyKey")
                            feature.FeatureGroup = [Enum].Parse(GetType(Globals.FEATURE_CATEGORYS), fn.GetAttribute("FeatureGroup"))
                            For Each cdn As XmlElement In fn.SelectNodes("Condition")
                                Dim cd As New TCondition
                                Dim pairs = Nums(cdn.GetAttribute("Ranges"))
                                For i = 0 To pairs.Length - 2 Step 2
                                    cd.Ranges.Add(New TConditionRange With {.Minimum = pairs(i), .Maximum = pairs(i + 1)})
                                Next
                                feature.Conditions.Add(cd)
                            Next
                            src.Features.Add(feature)
                        Next
                        m.DataSources.Add(src)
                    Next
                    f.Modes.Add(m)
                Next
                f.Connectors.Clear()
                For Each cn As XmlElement In n.SelectNodes("Connector")
                    Dim c = DirectCast(Activator.CreateInstance(Type.GetType(cn.GetAttribute("Type"))), TBaseConnector)
                    c.Name = cn.GetAttribute("Name")
                    c.ConnectorType = [Enum].Parse(GetType(ConnectorType), cn.GetAttribute("ConnectorType"))
                    c.MyFixture = f
                    f.Connectors.Add(c)
                Next
                If n.HasAttribute("Weight") Then f.Weight = Single.Parse(n.GetAttribute("Weight"), Inv)
                If n.HasAttribute("PatchedMode") Then f.PatchedModeIndex = Integer.Parse(n.GetAttribute("PatchedMode"), Inv)
            End If
            Dim w = TryCast(o, TWheelObject)
            If w IsNot Nothing Then
                w.Slots.Entries.Clear()
                For Each wn As XmlElement In n.SelectNodes("Slot")
                    Dim b = wn.GetAttribute("Prism").Split(";"c).Select(AddressOf Boolean.Parse).ToArray()
                    Dim v = Nums(wn.GetAttribute("Facets"))
                    Dim sl As New TWheelSlot With {.Color = Color.FromArgb(Integer.Parse(wn.GetAttribute("Color"), Inv)), .IsPrism = b(0), .Kaleidoscope = b(1),
                        .BeamFactor = Single.Parse(wn.GetAttribute("BeamFactor"), Inv)}
                    For i = 0 To v.Length - 4 Step 4
                        sl.PrismFacetPosScale.Add(New Vector4(v(i), v(i + 1), v(i + 2), v(i + 3)))
                    Next
                    w.Slots.Entries.Add(sl)
                    If wn.GetAttribute("Texture") <> "" Then
                        w.Slots.SetSlotImage(w.Slots.Entries.Count - 1, wn.GetAttribute("Texture"))
                    ElseIf wn.HasAttribute("Texture") Then
                        w.Slots.FillSlotWithColor(w.Slots.Entries.Count - 1, sl.Color)
                    End If
                Next
            End If
            Dim l = TryCast(o, TLight)
            If l IsNot Nothing AndAlso n.SelectNodes("Photometric").Count > 0 Then
                l.Photometric.Entries.Clear()
                For Each pn As XmlElement In n.SelectNodes("Photometric")
                    Dim peak = Nums(pn.GetAttribute("Peak"))
                    l.Photometric.Entries.Add(New TPhotometricInfo With {.Name = pn.GetAttribute("Name"), .PeakCandela = peak(0), .MaxFieldAngle = peak(1), .CandelaValues = Nums(pn.GetAttribute("Values")).ToList()})
                Next
            End If
            Dim fo = TryCast(o, TFountainObject)
            If fo IsNot Nothing AndAlso n.SelectNodes("Nozzle").Count > 0 Then
                fo.Characteristic.Items.Clear()
                For Each nn As XmlElement In n.SelectNodes("Nozzle")
                    Dim h = Nums(nn.GetAttribute("Height"))
                    fo.Characteristic.Items.Add(New TNozzleHeightInfo With {.Value = h(0), .Height = h(1)})
                Next
            End If
            Dim tr = TryCast(o, TTerrain)
            If tr IsNot Nothing Then
                tr.Layers.Clear()
                For Each ln As XmlElement In n.SelectNodes("TerrainLayer")
                    Dim layer As New TTerrainLayer(tr)
                    ReadSettings(ln, layer)
                    tr.Layers.Add(layer)
                Next
            End If
            ReadSettings(n, o)
        End Sub

        ''' <summary>Links the features of the fixture n holds to the objects their Linked attribute names,
        ''' found by find once every object is read (one not found is left out).</summary>
        Public Sub ReadLinks(ByVal n As XmlElement, ByVal find As Func(Of Guid, TNullObject))
            Dim f = TryCast(find(New Guid(n.GetAttribute("GUID"))), TFixture)
            If f Is Nothing Then Return
            Dim features = f.Modes.SelectMany(Function(m) m.DataSources).SelectMany(Function(s) s.Features).ToList()
            Dim fns = n.SelectNodes("Mode/Source/Feature")
            For i = 0 To fns.Count - 1
                For Each g In DirectCast(fns(i), XmlElement).GetAttribute("Linked").Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim linked = find(New Guid(g))
                    If linked Is Nothing Then Continue For
                    features(i).LinkedObjects.Add(linked)
                    features(i).LinkedObjectGUIDs.Add(linked.SpecifiedObjectGUID)
                Next
            Next
        End Sub

        ''' <summary>The project's video sources, trackers, tracker cameras, selection groups or effects (a scene item's too): each as an element with its type and its settings (a selection group with its fixtures, a wave with its key points, a gradient with its colours).</summary>
        Public Sub WriteItems(ByVal node As XmlNode, ByVal listName As String, ByVal itemName As String, ByVal items As IEnumerable)
            Dim l = node.AppendChild(node.OwnerDocument.CreateElement(listName))
            For Each item In items
                Dim n = node.OwnerDocument.CreateElement(itemName)
                n.SetAttribute("Type", item.GetType().AssemblyQualifiedName)
                WriteSettings(n, item, False)
                For Each i In If(TryCast(item, TSelectionGroup)?.Items, New List(Of TFixtureGroupItem))
                    Dim e = DirectCast(n.AppendChild(n.OwnerDocument.CreateElement("Item")), XmlElement)
                    e.SetAttribute("Fixture", i.FixtureGUID.ToString())
                    e.SetAttribute("SelectionIndex", i.SelectionIndex.ToString(Inv))
                Next
                Dim w = TryCast(item, TFXWave), g = TryCast(item, TFXColorGardient)
                If w IsNot Nothing Then n.SetAttribute("KeyPoints", Vec(w.KeyPointList.SelectMany(Function(k) {k.x, k.y}).ToArray()))
                If g IsNot Nothing Then n.SetAttribute("Positions", Vec(g.GetPositions())) : n.SetAttribute("Colors", String.Join(";", g.GetColors.Select(Function(c) c.ToArgb().ToString(Inv))))
                l.AppendChild(n)
            Next
        End Sub

        ''' <summary>Adds what WriteItems wrote to the list; types that cannot be found are skipped, a file without the elements adds none.</summary>
        Public Sub ReadItems(Of T)(ByVal node As XmlNode, ByVal path As String, ByVal items As List(Of T))
            For Each n As XmlElement In node.SelectNodes(path)
                Dim ty = Type.GetType(n.GetAttribute("Type"), False)
                If ty Is Nothing OrElse Not GetType(T).IsAssignableFrom(ty) Then Continue For
                Dim item = Activator.CreateInstance(ty)
                ReadSettings(n, item)
                For Each e As XmlElement In n.SelectNodes("Item")
                    DirectCast(item, TSelectionGroup).Items.Add(New TFixtureGroupItem With {.FixtureGUID = New Guid(e.GetAttribute("Fixture")), .SelectionIndex = Integer.Parse(e.GetAttribute("SelectionIndex"), Inv)})
                Next
                Dim w = TryCast(item, TFXWave), g = TryCast(item, TFXColorGardient), v = Nums(n.GetAttribute("KeyPoints"))
                If w IsNot Nothing Then w.KeyPointList = Enumerable.Range(0, v.Length \ 2).Select(Function(i) New TKeyPoint(v(2 * i), v(2 * i + 1))).ToList() : w.UpdateEffect()
                If g IsNot Nothing Then g.SetGradient(Nums(n.GetAttribute("Positions")), n.GetAttribute("Colors").Split({";"c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(c) Color.FromArgb(Integer.Parse(c, Inv))).ToArray())
                items.Add(DirectCast(item, T))
            Next
        End Sub

        ' Held by the attributes above (position, scale, rotation, address, patched mode) or the
        ' selection's state: no settings of their own.
        Private ReadOnly NoSetting As String() = {"Position_X", "Position_Y", "Position_Z", "Scale_X", "Scale_Y", "Scale_Z",
            "Rotation_X", "Rotation_Y", "Rotation_Z", "DMXAddress", "PatchedModeIndex", "Selected", "SelectionIndex", "ParentObjectGUID", "LayerGUID"}

        ''' <summary>The properties the property grid shows and edits.</summary>
        Private Function Settings(ByVal o As Object) As List(Of ComponentModel.PropertyDescriptor)
            Return ComponentModel.TypeDescriptor.GetProperties(o).Cast(Of ComponentModel.PropertyDescriptor)().Where(Function(p) p.IsBrowsable AndAlso Not p.IsReadOnly AndAlso Not NoSetting.Contains(p.Name)).ToList()
        End Function

        ''' <summary>Writes each setting of a simple kind (numbers, Boolean, text, enums, colours, vectors;
        ''' a texture by its file) that no attribute holds as a Setting child; the settings objects of the scene objects'
        ''' namespace (e.g. a projector's geometric correction) and a model's material and mesh (with
        ''' their types) one level deep the same way.</summary>
        Public Sub WriteSettings(ByVal n As XmlElement, ByVal o As Object, ByVal nested As Boolean)
            For Each p In Settings(o)
                Dim v = p.GetValue(o), t = p.PropertyType
                If v Is Nothing OrElse n.Name <> "Setting" AndAlso n.HasAttribute(p.Name) Then Continue For ' a Setting's own Name is no setting of its object
                Dim sn = n.OwnerDocument.CreateElement("Setting")
                sn.SetAttribute("Name", p.Name)
                If t.IsPrimitive OrElse t.IsEnum OrElse t Is GetType(String) OrElse t Is GetType(Color) OrElse t Is GetType(Guid) Then
                    sn.SetAttribute("Value", p.Converter.ConvertToInvariantString(v))
                ElseIf t.Namespace = "SlimDX" AndAlso t.Name.StartsWith("Vector") Then
                    sn.SetAttribute("Value", Vec(t.GetFields().Select(Function(x) CSng(x.GetValue(v))).ToArray()))
                ElseIf TypeOf v Is TTexture AndAlso DirectCast(v, TTexture).File IsNot Nothing Then
                    sn.SetAttribute("File", DirectCast(v, TTexture).File.FullName)
                ElseIf nested AndAlso (t.Namespace = GetType(TNullObject).Namespace AndAlso Not TypeOf v Is TDepenceObject OrElse TypeOf v Is IMaterial OrElse TypeOf v Is Global.V3D.Meshes.TBaseMesh) Then
                    If TypeOf v Is IMaterial OrElse TypeOf v Is Global.V3D.Meshes.TBaseMesh Then sn.SetAttribute("Type", v.GetType().AssemblyQualifiedName)
                    WriteSettings(sn, v, False)
                    If Not sn.HasChildNodes AndAlso Not sn.HasAttribute("Type") Then Continue For
                Else
                    Continue For
                End If
                n.AppendChild(sn)
            Next
        End Sub

        ''' <summary>Sets back what WriteSettings wrote; a setting the file lacks keeps its default.</summary>
        Public Sub ReadSettings(ByVal n As XmlElement, ByVal o As Object)
            Dim props = Settings(o)
            For Each sn As XmlElement In n.SelectNodes("Setting")
                Dim name = sn.GetAttribute("Name")
                Dim p = props.FirstOrDefault(Function(x) x.Name = name)
                If p Is Nothing Then Continue For
                Dim t = p.PropertyType
                If sn.HasAttribute("Type") Then p.SetValue(o, Activator.CreateInstance(Type.GetType(sn.GetAttribute("Type"))))
                If sn.HasAttribute("File") Then
                    p.SetValue(o, New TTexturePool().AddFromFile(sn.GetAttribute("File")))
                ElseIf Not sn.HasAttribute("Value") Then
                    If p.GetValue(o) IsNot Nothing Then ReadSettings(sn, p.GetValue(o))
                ElseIf t.Namespace = "SlimDX" Then
                    p.SetValue(o, Activator.CreateInstance(t, Nums(sn.GetAttribute("Value")).Cast(Of Object)().ToArray()))
                Else
                    p.SetValue(o, p.Converter.ConvertFromInvariantString(sn.GetAttribute("Value")))
                End If
            Next
        End Sub

        Public Function Vec(ParamArray v As Single()) As String
            Return String.Join(";", v.Select(Function(x) x.ToString("R", Inv)))
        End Function

        Public Function Nums(ByVal s As String) As Single()
            If String.IsNullOrEmpty(s) Then Return New Single() {}
            Return s.Split(";"c).Select(Function(x) Single.Parse(x, Inv)).ToArray()
        End Function
    End Module

    ''' <summary>A group of objects or a folder of groups.</summary>
    Partial Public Class TBaseGroup
        Implements Global.Globals.IOrderableObject
        Public Property GUID As Guid = Guid.NewGuid()
        Public Property Name As String = ""
        ' A new group has no place yet: it comes after its siblings until the tree numbers them.
        Public Property Order As Integer = Integer.MaxValue Implements Global.Globals.IOrderableObject.Order
        Public Property Hiden As Boolean
        Public Property Parent As TBaseGroup
        Public Property ParentFolderGUID As Guid

        ''' <summary>Links Parent from ParentFolderGUID among the project's selection groups.</summary>
        Public Sub Reorg(ByVal project As TBaseProject)
            If ParentFolderGUID = Guid.Empty Then
                Parent = Nothing
                Return
            End If
            Parent = project.SelectionGroups.FirstOrDefault(Function(g) g.GUID = ParentFolderGUID)
        End Sub
    End Class
End Namespace

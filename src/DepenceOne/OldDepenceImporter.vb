' Imports a legacy show project, read from an XML file with a RentelinShowProject root, into a
' newly opened session stored under a folder of the same name in the projects directory.
' ImportProject drives the import: ImportOldDepence opens the session and reads fixtures, and then
' the optional SyncroWorld3D.xml file beside the project adds null objects and 3D models. Fixtures
' are created only after the user finishes the matching dialog, whose MatchingDone event runs
' FixImportMatching. That handler then links dependencies, imports selection groups and builds the
' patch. It relies on list_Fixtures, projectXmlNode, projectFile and projectDirectory, which the
' earlier steps left on this instance.
Imports System.IO
Imports Rentelin.Shared
Imports Rentelin.V3D
Imports SlimDX

Namespace DepenceOne
''' <summary>
''' The class import old Depence 1 Projects into Depence 2
''' </summary>
''' <remarks></remarks>
Public Class OldDepenceImporter

    ''' <summary>
    ''' Material settings for one model object from the world file's ObjectTags section, keyed by
    ''' ObjectGUID and applied to the matching model node in ImportObjectTree.
    ''' </summary>
    Private Class KeyTag
        Implements IXML
        ''' <summary>
        ''' Matched against the model node's GUID attribute; an empty value matches only a node with
        ''' an empty or missing GUID.
        ''' </summary>
        Public ObjectGUID As String = ""
        Public TagType As Integer = 0

        Public TextureMap As String = ""
        Public OpaqueMap As String = ""
        Public BumpMap As String = ""
        Public MapFlags As Integer
        Public LightMap As String = ""

        ''' <summary>
        ''' Copied unchanged into the model material's UOffset, VOffset, UScale and VScale.
        ''' </summary>
        Public UOff As Single = 0.0F
        Public VOff As Single = 0.0F

        Public UScale As Single = 0.0F
        Public VScale As Single = 0.0F

        Public Sub ToXML(ByVal n As System.Xml.XmlNode) Implements Rentelin.Shared.IXML.ToXML
        End Sub

        ''' <summary>
        ''' Reads every attribute except MapFlags, so MapFlags always keeps its default of zero.
        ''' </summary>
        Public Sub FromXML(ByVal n As System.Xml.XmlNode) Implements Rentelin.Shared.IXML.FromXML
            XMLIO.GetAttribute(n, "ObjectGUID", ObjectGUID)
            XMLIO.GetAttribute(n, "TagType", TagType)

            XMLIO.GetAttribute(n, "TextureMap", TextureMap)
            XMLIO.GetAttribute(n, "OpaqueMap", OpaqueMap)
            XMLIO.GetAttribute(n, "BumpMap", BumpMap)
            XMLIO.GetAttribute(n, "LightMap", LightMap)

            XMLIO.GetAttribute(n, "UOff", UOff)
            XMLIO.GetAttribute(n, "VOff", VOff)
            XMLIO.GetAttribute(n, "UScale", UScale)
            XMLIO.GetAttribute(n, "VScale", VScale)
        End Sub
    End Class

    'Matching Dialog
    Private fixtureMatching As TFixtureMatching
    ''' <summary>
    ''' Filled by ImportD1Fixtures and read later by FixImportMatching and ConnectDependencies, so
    ''' the matching dialog must finish before either of those runs.
    ''' </summary>
    Private list_Fixtures As List(Of DP1_Fixture)
    ''' <summary>
    ''' Stays Nothing until FixImportMatching runs; FixImportAbort checks it for that reason.
    ''' </summary>
    Private list_ImportedObjects As List(Of Objects.TNullObject)

    ''' <summary>
    ''' Import an old Depence 1 project.
    ''' </summary>
    ''' <param name="ProjectFile">depence project file</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ImportProject(ByVal ProjectFile As FileInfo) As Boolean
        ' A missing file fails at once, before any session is opened or folder created.
        If Not ProjectFile.Exists Then Return False

        ' The world file is read only if the main import succeeded, which requires at least one
        ' fixture with a resource file, so a project without fixtures brings in no 3D world
        ' either.
        If ImportOldDepence(ProjectFile) Then

            ' The world file is looked up in the source project's folder, not in the new target
            ' folder.
            Dim syncroWorldFile As New System.IO.FileInfo(System.IO.Path.Combine(ProjectFile.Directory.FullName, "SyncroWorld3D.xml"))

            If syncroWorldFile.Exists Then
                ImportSyncro3DWorld(syncroWorldFile)
            End If

            ' True means the session was opened and the matching dialog was shown; the fixture
            ' objects themselves are created later, when the dialog raises MatchingDone.
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Kept for FixImportMatching, which passes it to ImportD1Groups once matching is done.
    ''' </summary>
    Private projectXmlNode As System.Xml.XmlNode = Nothing
    ''' <summary>
    ''' After ImportOldDepence this holds the new project file in the target folder, not the legacy
    ''' file that was imported.
    ''' </summary>
    Private projectFile As FileInfo
    Private projectDirectory As DirectoryInfo

    Private Function ImportOldDepence(fileInfo_ As FileInfo) As Boolean
        projectFile = fileInfo_

        ' Builds the target folder from the source folder's name, e.g. a source folder "Show"
        ' gives "Show" inside the projects directory.
        Dim dirProject = ImportD1Project(fileInfo_.Directory)
        If dirProject Is Nothing Then
            Return False
        End If

        ' The new session file always gets this fixed name, so importing two source folders with
        ' the same name ends up in the same target folder and file.
        projectFile = New FileInfo(System.IO.Path.Combine(dirProject.FullName, "importD1Project.depence"))
        Globals.ProjectBrowserInfo.AddLastUsedProject(projectFile)
        projectDirectory = dirProject
        ' The session must be open before any XML is read, because ImportD1Fixtures receives
        ' Core.Session.Project.
        If Not Core.OpenSession(projectFile, Core.SessionStartModes.Depence2) Then
            Return False
        Else
            ' The legacy files are parsed with German culture settings, so decimal values use the
            ' German number format.
            XMLIO.MyCulture = New System.Globalization.CultureInfo("de-DE")

            Dim doc As New System.Xml.XmlDocument
            Try
                ' The original legacy file is read, not the new session file.
                doc.Load(fileInfo_.FullName)
                Dim n As System.Xml.XmlNode = XMLIO.GetNode(doc, "RentelinShowProject")

                If n IsNot Nothing Then
                    projectXmlNode = n

                    ' These steps run in order and the first False stops the import before
                    ' fixtures are read.
                    If Not ImportD1Options(n) Then
                        Return False
                    End If

                    If Not ImportD1MVRSettings(n) Then
                        Return False
                    End If

                    ' The return value of ImportD1Fixtures decides the overall result: it is False
                    ' when there is no objects node or no fixture could be read.
                    If ImportD1Fixtures(n, Core.Session.Project, fileInfo_.Directory, dirProject) Then
                        Return True
                    Else

                        Return False
                    End If
                Else
                    Return False
                End If

            Catch ex As Exception
                ' Any exception from loading or parsing is shown to the user and turned into False
                ' instead of being passed on.
                ShowMsgBox(ex.Message, MsgBoxStyle.Critical, Nothing)
                Return False
            Finally
                doc = Nothing
                XMLIO.MyCulture = System.Globalization.CultureInfo.InvariantCulture ' A refused or failed file leaves no German number format behind.
            End Try
        End If
    End Function

    Private Function ImportD1Options(n As System.Xml.XmlNode) As Boolean
        Return True
    End Function

    Private Function ImportD1MVRSettings(n As System.Xml.XmlNode) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Returns the target folder for the import, creating it when it does not exist; an existing
    ''' folder is reused with whatever it already holds.
    ''' </summary>
    Private Function ImportD1Project(dirProjectToImportFrom As DirectoryInfo) As DirectoryInfo


        Dim pathAllProjects As DirectoryInfo = Globals.Folders.Path_AllProjects
        Dim dirProject As New DirectoryInfo(System.IO.Path.Combine(pathAllProjects.FullName, dirProjectToImportFrom.Name))
        If Not dirProject.Exists Then
            dirProject.Create()
        End If

        Return dirProject
    End Function

    Private Function ImportD1FolderList(n As System.Xml.XmlNode, tbaseProject As TBaseProject, directoryInfo_In As DirectoryInfo, directoryInfo_To As DirectoryInfo) As Boolean

        Return False
    End Function
    Private Function ImportD1ObjectList(n As System.Xml.XmlNode, tbaseProject As TBaseProject, directoryInfo_In As DirectoryInfo, directoryInfo_To As DirectoryInfo) As Boolean

        Return False
    End Function
    ''' <summary>
    ''' Copies the position, rotation, scale and name attributes of a node onto an object;
    ''' hasMoreObjects has no effect on what is read.
    ''' </summary>
    Private Sub SetNodeInfo(tObj As Objects.TNullObject, n As System.Xml.XmlNode, Optional hasMoreObjects As Boolean = False)
        XMLIO.GetAttribute(n, "X", tObj.Position_X)
        XMLIO.GetAttribute(n, "Y", tObj.Position_Y)
        XMLIO.GetAttribute(n, "Z", tObj.Position_Z)

        XMLIO.GetAttribute(n, "RotX", tObj.Rotation_X)
        XMLIO.GetAttribute(n, "RotY", tObj.Rotation_Y)
        XMLIO.GetAttribute(n, "RotZ", tObj.Rotation_Z)
        XMLIO.GetAttribute(n, "ScaleX", tObj.Scale_X)
        XMLIO.GetAttribute(n, "ScaleY", tObj.Scale_Y)
        XMLIO.GetAttribute(n, "ScaleZ", tObj.Scale_Z)

        XMLIO.GetAttribute(n, "Name", tObj.Name)

    End Sub
    ''' <summary>
    ''' Walks one world-file node and its descendants depth first, adding each created object to
    ''' importedObjListToAddItems with its parent set to rootObj. Only ObjectType 0 and 1 are
    ''' handled; a node of any other type is skipped together with all its children.
    ''' </summary>
    Private Sub ImportObjectTree(n As System.Xml.XmlNode, importedObjListToAddItems As List(Of Objects.TNullObject), ByVal dicModelTags As Dictionary(Of String, KeyTag), modelDirectory As DirectoryInfo, rootObj As Objects.TNullObject)
        Dim objectType As Integer = 0
        XMLIO.GetAttribute(n, "ObjectType", objectType)
        Dim objectGUID As String = ""
        XMLIO.GetAttribute(n, "GUID", objectGUID)

        '0: Null Object
        '1: 3D Model
        '2: Fixture
        '3: Light
        '4: Camera
        '5: Region
        '6: Shape
        '7: Power Connector 
        '8: Water Connector 
        '9: LightConnector

        If objectType = 0 Then

            Dim newObj As New Objects.TNullObject()
            ' A null object only groups things, so it gets its transform and name from the node
            ' and becomes the parent of everything under it.
            newObj.Init(Core.Session.V3DEngine)

            SetNodeInfo(newObj, n, True)

            If rootObj IsNot Nothing Then
                newObj.ParentObjectGUID = rootObj.GUID
                newObj.ParentObject = rootObj
            End If

            importedObjListToAddItems.Add(newObj)

            For Each child As System.Xml.XmlNode In n.ChildNodes
                ' Children are parented to this new object, so the nesting of the XML becomes the
                ' object hierarchy.
                ImportObjectTree(child, importedObjListToAddItems, dicModelTags, modelDirectory, newObj)
            Next
        ElseIf objectType = 1 Then
            Dim modelfilePath As String = ""
            XMLIO.GetAttribute(n, "File3D", modelfilePath)
            ' Model paths in the file are relative to the folder of the world file.
            modelfilePath = System.IO.Path.Combine(modelDirectory.FullName, modelfilePath)

            Dim objModelinfo As New FileInfo(modelfilePath)
            If objModelinfo.Exists = True Then

                Dim modelObjList As List(Of Objects.TNullObject)

                ' Models are cached by full path: the first occurrence imports the file and stores
                ' that same list, and each later occurrence adds clones of the stored objects
                ' instead of reading the file again.
                If importedModelsDic.ContainsKey(objModelinfo.FullName) = True Then
                    modelObjList = New List(Of Objects.TNullObject)
                    Dim modelObjTemplate As List(Of Objects.TNullObject) = importedModelsDic(objModelinfo.FullName)

                    For Each item As Objects.TNullObject In modelObjTemplate
                        modelObjList.Add(item.Clone(False))
                    Next
                Else
                    ' The list that comes back is both added to the scene below and kept as the
                    ' template for later clones.
                    modelObjList = Core.Session.Project.Import3DModel(objModelinfo, True, True, 1.0F)
                    importedModelsDic.Add(objModelinfo.FullName, modelObjList)
                End If

                If modelObjList.Count > 0 Then

                    ' Only the first object of a model gets the node's transform; the rest stay
                    ' attached to it through their parent GUID, so they follow it.
                    SetNodeInfo(modelObjList(0), n, modelObjList.Count > 1)

                    If modelObjList.Count > 1 Then
                        ' For a model that imports as three objects, objects 1 and 2 get object
                        ' 0's GUID as parent GUID.
                        For k As Integer = 1 To modelObjList.Count - 1
                            modelObjList(k).ParentObjectGUID = modelObjList(0).GUID
                        Next
                    End If

                    'Additional Info
                    'Do correct Materialing

                    If dicModelTags.ContainsKey(objectGUID) = True Then
                        ' One tag applies to every T3DModel object produced from the model file,
                        ' so all its meshes get the same offsets, scales and maps.
                        Dim tag As KeyTag = dicModelTags(objectGUID)

                        For Each obj As Objects.TNullObject In modelObjList
                            If TypeOf obj Is Objects.T3DModel Then
                                Dim mat As TPBRMaterial = CType(obj, Objects.T3DModel).Material
                                mat.UOffset = tag.UOff
                                mat.VOffset = tag.VOff
                                mat.UScale = tag.UScale
                                mat.VScale = tag.VScale
                                mat.RoughnessOffset = 30 'Alle Aluteile hüpschen ;)

                                ' Texture files are looked up in an "images" folder under the
                                ' world file's folder; a map whose file is missing is left as the
                                ' material already had it.
                                Dim fnDiffuseMap As New FileInfo(System.IO.Path.Combine(modelDirectory.FullName, "images\" & tag.TextureMap))
                                If fnDiffuseMap.Exists = True Then
                                    mat.DiffuseMap = Core.Session.V3DEngine.TexturePool.AddFromFile(fnDiffuseMap, True, False, False)
                                End If

                                Dim fnNormalMap As New FileInfo(System.IO.Path.Combine(modelDirectory.FullName, "images\" & tag.BumpMap))
                                If fnNormalMap.Exists = True Then
                                    mat.NormalMap = Core.Session.V3DEngine.TexturePool.AddFromFile(fnNormalMap, True, False, False)
                                End If
                            End If
                        Next

                    End If

                    ' Only the first object is linked to the enclosing node; the other model
                    ' objects keep the parent GUID set above.
                    If rootObj IsNot Nothing Then
                        modelObjList(0).ParentObjectGUID = rootObj.GUID
                        modelObjList(0).ParentObject = rootObj
                    End If

                    importedObjListToAddItems.AddRange(modelObjList)

                    For Each child As System.Xml.XmlNode In n.ChildNodes
                        ' Child nodes of a model are attached to the model's first object.
                        ImportObjectTree(child, importedObjListToAddItems, dicModelTags, modelDirectory, modelObjList(0))
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the 3D world file: first the object tags into a dictionary, then the object tree, and
    ''' adds all resulting objects to the project in one call. Errors are shown to the user and
    ''' swallowed, so ImportProject still reports success.
    ''' </summary>
    Private Sub ImportSyncro3DWorld(worldFile As FileInfo)

        Dim objList As New List(Of Objects.TNullObject)
        Dim d1P1KeyTagsDic As New Dictionary(Of String, KeyTag)

        Dim doc As New System.Xml.XmlDocument
        TCommand.CurrentProgress = "Import 3D World..."
        ' A percent of -1 is used throughout this importer while steps have no measurable
        ' progress.
        TCommand.CurrentProgressPercent = -1

        ' Set before loading so the world file's numbers are read with the same German format as
        ' the project file; the finally block restores the invariant culture.
        XMLIO.MyCulture = New System.Globalization.CultureInfo("de-DE")
        Try

            doc.Load(worldFile.FullName)
            Dim nRoot As System.Xml.XmlNode = XMLIO.GetNode(doc, "RentelinShowProject")

            If nRoot IsNot Nothing Then

                Dim n3D As System.Xml.XmlNode = XMLIO.GetNode(nRoot, "SN3D")
                If n3D IsNot Nothing Then

                    Dim nKeyTags As System.Xml.XmlNode = XMLIO.GetNode(n3D, "ObjectTags")
                    If nKeyTags IsNot Nothing Then
                        For Each ch As System.Xml.XmlNode In nKeyTags.ChildNodes
                            Dim ktag As New KeyTag
                            ktag.FromXML(ch)
                            ' Indexer assignment instead of Add, so a repeated ObjectGUID replaces
                            ' the earlier tag and does not throw.
                            d1P1KeyTagsDic(ktag.ObjectGUID) = ktag
                        Next

                    End If



                End If
                ' The objects node is looked up under the root, independent of whether an SN3D
                ' section was present.
                Dim nobjects As System.Xml.XmlNode = XMLIO.GetNode(nRoot, "objects")
                If nobjects IsNot Nothing Then
                    For Each ch As Object In nobjects.ChildNodes
                        ' Each top-level node starts its own tree with no parent object.
                        ImportObjectTree(ch, objList, d1P1KeyTagsDic, worldFile.Directory, Nothing)
                    Next

                    If objList.Count > 0 Then
                        ' The scene graph is updated for the new objects before they are added to
                        ' the project.
                        Core.Session.Project.UpdateSceneGraph(objList)
                        Core.Session.Project.AddObjects(objList)
                    End If
                End If

            End If

        Catch ex As Exception
            ShowMsgBox(ex.Message, MsgBoxStyle.Critical, Nothing)
        Finally
            doc = Nothing
            XMLIO.MyCulture = Globalization.CultureInfo.InvariantCulture
        End Try

    End Sub
    ''' <summary>
    ''' Reads every "fixture" child of the objects node into list_Fixtures and opens the matching
    ''' dialog for them. Fixtures without a FixtureRessourceFile attribute, or which ImportD1Fixture
    ''' cannot read, are skipped.
    ''' </summary>
    Private Function ImportD1Fixtures(n As System.Xml.XmlNode, tbaseProject As TBaseProject, directoryInfo_In As DirectoryInfo, directoryInfo_To As DirectoryInfo) As Boolean
        Dim nFixtures As System.Xml.XmlNode = XMLIO.GetNode(n, "objects")
        If nFixtures Is Nothing Then Return False

        Dim d1LibFixs As New List(Of String)
        'Old Package GUID
        list_Fixtures = New List(Of DP1_Fixture)
        For Each n1 As System.Xml.XmlNode In nFixtures
            If n1.Name = "fixture" Then
                Dim fixFile As String = ""
                XMLIO.GetAttribute(n1, "FixtureRessourceFile", fixFile)
                If fixFile <> "" Then
                    Dim fix As DP1_Fixture = ImportD1Fixture(n1)
                    If fix IsNot Nothing Then
                        ' The matching key joins the resource file and the channel count, e.g.
                        ' "spot.xml" with 16 functions gives "spot.xml -  Chn: 16", so fixtures
                        ' from the same file with different function counts are matched
                        ' separately.
                        fixFile = fixFile & " -  Chn: " & fix.Functions.Count
                        ' The key replaces the LibGUID read from the XML, because
                        ' FixImportMatching looks up the matching result by this key.
                        fix.LibGUID = fixFile
                        d1LibFixs.Add(fixFile)
                        list_Fixtures.Add(fix)
                    End If
                End If
            End If
        Next
        XMLIO.MyCulture = System.Globalization.CultureInfo.InvariantCulture 'Damit wieder auf den englischen formatiert wird.
        If d1LibFixs.Count > 0 Then
            ' The key list may repeat a key once per fixture of the same type; TFixtureMatching
            ' receives it as collected.
            fixtureMatching = New TFixtureMatching(d1LibFixs)
            Dim fe As New frmFixtureMatch
            ' The rest of the import continues in these handlers: MatchingDone creates the
            ' fixtures and MatchingAbort only adds objects already imported.
            AddHandler fe.MatchingDone, AddressOf FixImportMatching
            AddHandler fe.MatchingAbort, AddressOf FixImportAbort
            fe.Show(Core.MainForm, fixtureMatching)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Creates one project fixture for each legacy fixture whose match allows import, then adds
    ''' them to the project, links dependencies, imports groups, fills the patch and reloads the
    ''' project. All other threads are paused for the whole run and resumed in the finally block,
    ''' even after an exception.
    ''' </summary>
    Private Sub FixImportMatching()
        Dim i As Integer = 0
        ' A rotation of angle 0 about Z is the identity, so the product below equals the stored
        ' rotation, normalized.
        Dim rotX As Quaternion = Quaternion.RotationAxis(Vector3.UnitZ, 0)
        list_ImportedObjects = New List(Of Objects.TNullObject)
        TCommand.CurrentProgress = "Import Fixture: "
        TCommand.CurrentProgressPercent = -1

        ThreadSync.PauseThread_All()
        Try

        For Each fix As DP1_Fixture In list_Fixtures
            Dim libGuid As String = fix.LibGUID
            TCommand.CurrentProgress = "Import Fixture: " & fix.Name
            ' Progress is the share of fixtures already handled, e.g. the fourth of 12 fixtures (i
            ' = 3) shows 25 percent.
            TCommand.CurrentProgressPercent = CInt(i / list_Fixtures.Count * 100)

            ' The lookup uses the key built in ImportD1Fixtures from resource file and channel
            ' count.
            Dim fmd As FixtureMatchDefinition = fixtureMatching.Dictionary(libGuid)
            ' A match that is still open or not allowed for import is skipped; its legacy fixture
            ' then has no project fixture, and later lookups by Tag return Nothing for it.
            If fmd.Open = False And fmd.AllowImport = True Then
                Dim fixlist As List(Of Objects.TNullObject) = (New TPackageFile(Core.Session.V3DEngine)).ImportObjectFromFile(fmd.Filename, False)
                ' The first object of the imported package is taken as the fixture; the rest of
                ' the list is added to the project with it.
                Dim newFix As Objects.TFixture = fixlist(0)
                ' The Tag links the new fixture back to its legacy record;
                ' GetTFixtureFromDP1Fixture finds fixtures only through this reference.
                newFix.Tag = fix
                ' The legacy GUID is kept, so parent GUIDs and group references from the old
                ' project still point at this fixture; the children are re-pointed to it for the
                ' same reason.
                newFix.GUID = fix.GUID
                For Each n As Objects.TNullObject In newFix.Childs
                    n.ParentFixture = newFix
                    n.ParentObjectGUID = newFix.GUID
                Next

                newFix.DMXLine = fix.DMXLine
                newFix.DMXStartAddr = fix.DMXChan
                newFix.FixtureID = fix.PatchID

                ' A mode is chosen only when the package defines any, at the index the user picked
                ' in the matching dialog.
                If newFix.Modes.Count > 0 Then
                    newFix.PatchedMode = newFix.Modes(fmd.ModeIndex)
                End If

                newFix.ParentObjectGUID = fix.ParentObjectGUID
                newFix.Position = fix.Position
                newFix.RevisionDate = fmd.RevisionDate
                Dim rot As Quaternion = rotX * fix.Rotation.RotationQuaternion
                rot.Normalize()
                newFix.Rotation = New Defines.Rotation(rot)

                ' Needs PatchedMode to be set first, so it runs after the mode choice above.
                SetValuesForDP1_Fixture(fix, newFix)

                list_ImportedObjects.AddRange(fixlist)
            End If
            i += 1
        Next

        TCommand.CurrentProgress = "Update Patch"
        TCommand.CurrentProgressPercent = -1

        ' The fixtures must be in the project before ConnectDependencies and the patch step, both
        ' of which search Project.AllFixtures.
        Core.Session.Project.AddObjects(list_ImportedObjects)

        Core.Session.Project.ChannelInfo.Update()

        TCommand.CurrentProgress = "Connect Dependencies"
        TCommand.CurrentProgressPercent = -1
        ConnectDependencies()

        TCommand.CurrentProgress = "Import Selection Groups"
        TCommand.CurrentProgressPercent = -1
        ImportD1Groups(projectXmlNode, Core.Session.Project, projectFile.Directory, projectDirectory)

        TCommand.CurrentProgress = "Patching Fixtures"
        TCommand.CurrentProgressPercent = -1
        ' Every fixture in the project gets a patch item, not just the ones imported here.
        For Each fix As Objects.TFixture In Core.Session.Project.AllFixtures
            Dim patchItem As New TPatchInfoFixtureItem
            patchItem.Fixture = fix
            patchItem.FixtureGUID = fix.GUID
            patchItem.IsPatched = fix.IsPatched
            ' A fixture without a mode gets a patch item with its patched flag only, without mode,
            ' line or address.
            If fix.PatchedMode IsNot Nothing Then
                patchItem.ModeGUID = fix.PatchedMode.GUID
                patchItem.dmxLine = fix.DMXLine
                patchItem.dmxChan = fix.DMXStartAddr
            End If

            Core.Session.Project.MultiPatch.CurrentPatch.Items.Add(patchItem)
        Next

        TCommand.CurrentProgress = "Update Project"
        TCommand.CurrentProgressPercent = -1
        Core.Session.Project.ReorgAfterProjectLoad()
        TEvent.Raise_AfterLoadProject(Core.Session.Project)

        TCommand.CurrentProgress = "Please wait!"
        TCommand.CurrentProgressPercent = -1

        Finally
            ThreadSync.ResumeThread_All()
        End Try

    End Sub

    ''' <summary>
    ''' Imports an importFixture class of depence1 fixture from depence 1 project
    ''' </summary>
    ''' <param name="n">Xml Node of the actual fixture node in project file</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ImportD1Fixture(n As System.Xml.XmlNode) As DP1_Fixture

        ' Any exception while reading this node turns into Nothing, and the caller then skips the
        ' fixture.
        Try
            Dim fixtureInfo As New DP1_Fixture
            fixtureInfo.Category = "Fixture"
            XMLIO.GetAttribute(n, "DMXLine", fixtureInfo.DMXLine)
            XMLIO.GetAttribute(n, "DMXAddress", fixtureInfo.DMXChan)
            XMLIO.GetAttribute(n, "LibGUID", fixtureInfo.LibGUID) 'PackageName
            XMLIO.GetAttribute(n, "FixGUID", fixtureInfo.GUID)
            XMLIO.GetAttribute(n, "LayerGUID", fixtureInfo.LayerGUID)
            XMLIO.GetAttribute(n, "Name", fixtureInfo.Name)
            XMLIO.GetAttribute(n, "PatchID", fixtureInfo.PatchID)


            XMLIO.GetAttribute(n, "X", fixtureInfo.Position_X)
            XMLIO.GetAttribute(n, "Y", fixtureInfo.Position_Y)
            XMLIO.GetAttribute(n, "Z", fixtureInfo.Position_Z)

            XMLIO.GetAttribute(n, "RotX", fixtureInfo.Rotation_X)
            XMLIO.GetAttribute(n, "RotY", fixtureInfo.Rotation_Y)
            XMLIO.GetAttribute(n, "RotZ", fixtureInfo.Rotation_Z)
            XMLIO.GetAttribute(n, "ScaleX", fixtureInfo.Scale_X)
            XMLIO.GetAttribute(n, "ScaleY", fixtureInfo.Scale_Y)
            XMLIO.GetAttribute(n, "ScaleZ", fixtureInfo.Scale_Z)

            If fixtureInfo.DMXLine >= 0 And fixtureInfo.DMXLine <= 127 And fixtureInfo.DMXChan >= 1 And fixtureInfo.DMXChan <= 512 Then
                fixtureInfo.IsPatched = True
            End If

            'Funktionen
            Dim nFuncts As Xml.XmlNode
            Dim nFunct As Xml.XmlNode
            ' Functions sit two levels down, in parameter/<child>/functions/<child>; each entry
            ' becomes one DP1_Function in document order.
            nFuncts = XMLIO.GetNode(n, "parameter")
            If nFuncts IsNot Nothing Then
                For Each ch As System.Xml.XmlNode In nFuncts
                    nFunct = XMLIO.GetNode(ch, "functions")
                    ' A parameter child without a functions node leaves nFunct as Nothing, the For
                    ' Each throws, and the whole fixture is dropped through the catch.
                    For Each ch2 As System.Xml.XmlNode In nFunct
                        Dim func As New DP1_Function
                        XMLIO.GetAttribute(ch2, "UID", func.UID)
                        XMLIO.GetAttribute(ch2, "FunctionType", func.FunctionType)
                        XMLIO.GetAttribute(ch2, "Channel", func.Channel)
                        XMLIO.GetAttribute(ch2, "ChannelFine", func.ChannelFine)
                        XMLIO.GetAttribute(ch2, "HighLightValue", func.HighLightDMXValue)
                        XMLIO.GetAttribute(ch2, "Home", func.Home)
                        XMLIO.GetAttribute(ch2, "Name", func.Name)
                        XMLIO.GetAttribute(ch2, "Snap", func.Snap)
                        XMLIO.GetAttribute(ch2, "UseHighLight", func.UseHighLight)

                        fixtureInfo.Functions.Add(func)
                    Next
                Next
            End If

            'Abhängigkeiten
            Dim nDependency As Xml.XmlNode
            ' Each dependency holds a function type and the UID of a function on another fixture;
            ' ConnectDependencies resolves that UID later.
            nDependency = XMLIO.GetNode(n, "dependencies")
            If nDependency IsNot Nothing Then
                For Each xn As Xml.XmlNode In nDependency
                    Dim depcom As New DP1_Dependency
                    XMLIO.GetAttribute(xn, "DependencieType", depcom.AllowFunctionType)
                    XMLIO.GetAttribute(xn, "UID", depcom.ConnectWith_UID)
                    fixtureInfo.Dependencies.Add(depcom)
                Next
            End If

            Return fixtureInfo
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Copies function settings from a legacy fixture to the DMX data sources of the new fixture's
    ''' patched mode, matching by channel number. For example, a function on channel 3 updates every
    ''' data source whose Slot1 is 3, and a function with no such data source changes nothing.
    ''' </summary>
    Private Sub SetValuesForDP1_Fixture(fix As DP1_Fixture, tfix As Objects.TFixture)
        If tfix.PatchedMode IsNot Nothing Then
            For Each f As DP1_Function In fix.Functions
                Dim chn As Integer = f.Channel
                For Each ds As TSource_DMX In tfix.PatchedMode.DataSources
                    If ds.Slot1 = chn Then
                        ' The legacy UID is kept on the data source, so it can still be found by
                        ' the old function UID.
                        ds.TEMP_DP1_UID = f.UID
                        ds.Function.Snap = f.Snap
                        ds.Function.DMXHomeValue = f.Home
                        ds.Function.DMXHighLightValue = f.HighLightDMXValue
                        ds.Function.HighLightEnabled = f.UseHighLight
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs when matching is aborted and adds objects only if an earlier matching run on this
    ''' importer already filled the list.
    ''' </summary>
    Private Sub FixImportAbort()
        If list_ImportedObjects IsNot Nothing Then
            Core.Session.Project.AddObjects(list_ImportedObjects)
        End If
    End Sub

    <LocalizedField>
    Private Const msg_1 As String = "Project file must be created with Depence 1 Version 2019 or higher!"
    ''' <summary>
    ''' Caches imported model objects by full file path for the lifetime of this importer;
    ''' ImportObjectTree clones from it.
    ''' </summary>
    Private importedModelsDic As New Dictionary(Of String, List(Of Objects.TNullObject))
    ''' <summary>
    ''' Cleared at the start of each ConnectDependencies run; holds one entry per connected fixture
    ''' pair and connection type.
    ''' </summary>
    Private list_DummyConns As New List(Of TDummyConnection)
    Private list_FixCon As New List(Of FixtureConnectedWith)

    ''' <summary>
    ''' Turns legacy dependencies into project connections in three passes. First each dependency is
    ''' resolved to the fixture owning the referenced function, and pairs are kept once per type
    ''' regardless of direction. Then the pairs are grouped by their destination fixture and type.
    ''' Finally a group with one member is connected directly, and a larger group gets a connector
    ''' object placed between all its fixtures.
    ''' </summary>
    Private Sub ConnectDependencies()
        list_DummyConns.Clear()

        Dim total As Integer = list_Fixtures.Count
        Dim idx As Integer = 0

        For Each fix As DP1_Fixture In list_Fixtures
            idx += 1
            ' The text shows how many fixtures are still left, e.g. 10 fixtures at idx 4 show
            ' "Connect Dependencies 6".
            TCommand.CurrentProgress = "Connect Dependencies " & total - idx
            TCommand.CurrentProgressPercent = CInt(idx / total * 100)

            For Each dep As DP1_Dependency In fix.Dependencies
                dep.ParentFixture = fix
                Dim fixID As Integer = dep.ConnectWith_UID
                ' Zero or negative UIDs are treated as no connection and skipped.
                If fixID > 0 Then
                    Dim cFix As DP1_Fixture = GetDP1ConnectedFixFromDP1_Fixes(list_Fixtures, fixID)
                    If cFix IsNot Nothing Then
                        ' cFix is the fixture that owns the function with this UID, not the
                        ' fixture with this number.
                        dep.AllConnectedFixtures.Add(cFix)
                        Dim connControllerType As Objects.DistributorType = GetDist(dep)

                        ' All four cases do the same: a pair already known for this type, in
                        ' either direction, is skipped, otherwise it is recorded with the current
                        ' fixture as source.
                        Select Case connControllerType
                            Case Objects.DistributorType.Water
                                If GetDummyConnection(connControllerType, fix, cFix) IsNot Nothing Then
                                    Continue For
                                End If
                                'Neuer Eintrag
                                AddToDummyCollection(connControllerType, fix, cFix)
                            Case Objects.DistributorType.Strom
                                If GetDummyConnection(connControllerType, fix, cFix) IsNot Nothing Then
                                    Continue For
                                End If
                                'Neuer Eintrag
                                AddToDummyCollection(connControllerType, fix, cFix)
                            Case Objects.DistributorType.Light
                                If GetDummyConnection(connControllerType, fix, cFix) IsNot Nothing Then
                                    Continue For
                                End If
                                'Neuer Eintrag
                                AddToDummyCollection(connControllerType, fix, cFix)
                            Case Objects.DistributorType.Data
                                If GetDummyConnection(connControllerType, fix, cFix) IsNot Nothing Then
                                    Continue For
                                End If
                                'Neuer Eintrag
                                AddToDummyCollection(connControllerType, fix, cFix)
                        End Select
                    End If
                End If
            Next
        Next


        'Objectinfos erstellen
        list_FixCon.Clear()

        For Each dc As TDummyConnection In list_DummyConns
            ' Grouping is by the pair's destination fixture, which becomes the source of the new
            ' entry, while the pair's source fixtures are collected as destinations.
            Dim ifc As FixtureConnectedWith = GetFixConnectedWith(dc.DestFixture, dc.ConType)
            If ifc Is Nothing Then
                ifc = New FixtureConnectedWith
                ifc.SourceFixture = dc.DestFixture

                ifc.DestinationFixtures.Add(dc.SourceFixture)
                ifc.CNType = dc.ConType
                list_FixCon.Add(ifc)
            Else
                ifc.DestinationFixtures.Add(dc.SourceFixture)
            End If
        Next

        'Objekte Connecten 
        'Wer zu mehreren angeschlossen ist hat 2 oder mehr Dummys

        idx = 0

        total = list_FixCon.Count

        For Each ifc As FixtureConnectedWith In list_FixCon
            idx += 1
            TCommand.CurrentProgress = "Connect Dependencies " & total - idx
            TCommand.CurrentProgressPercent = CInt(idx / total * 100)

            ' A group with a single destination is connected directly, without a connector object.
            If ifc.DestinationFixtures.Count = 1 Then
                'Direkt connection herstellen

                Dim sfix As Objects.TFixture = GetTFixtureFromDP1Fixture(ifc.SourceFixture)
                Dim dfix As Objects.TFixture = GetTFixtureFromDP1Fixture(ifc.DestinationFixtures(0))

                If sfix IsNot Nothing And dfix IsNot Nothing Then
                    ' Skipped when either legacy fixture has no project fixture, e.g. because its
                    ' match was not imported.
                    Core.Session.Project.SingleConnect(dfix, sfix, False, True)
                End If
            ElseIf ifc.DestinationFixtures.Count > 1 Then
                'Verteiler herstellen

                Dim ty As Type = Nothing
                ' The connector class follows the connection type: Light, Strom and Water each
                ' select their own class here.
                If ifc.CNType = Objects.DistributorType.Light Then
                    ty = GetType(Objects.TLightConnector)
                End If
                If ifc.CNType = Objects.DistributorType.Strom Then
                    ty = GetType(Objects.TPowerConnector)
                End If

                If ifc.CNType = Objects.DistributorType.Water Then
                    ty = GetType(Objects.TWaterConnector)
                End If

                ' The connector is placed at the centre of the box around the source and all
                ' destinations.
                Dim disPos As Vector3 = GetMiddePos(ifc)

                Dim dis As Objects.TFixture = Core.Session.Project.AddDistributor(ty, disPos)
                Dim sfix As Objects.TFixture = GetTFixtureFromDP1Fixture(ifc.SourceFixture)
                ' The source connects to the connector, and each destination that has a project
                ' fixture connects from it in the loop below.
                If sfix IsNot Nothing Then
                    Core.Session.Project.SingleConnect(dis, sfix, False, True)
                End If

                For Each fix As DP1_Fixture In ifc.DestinationFixtures
                    Dim dfix As Objects.TFixture = GetTFixtureFromDP1Fixture(fix)
                    If dfix IsNot Nothing Then
                        Core.Session.Project.SingleConnect(dfix, dis, False, True)
                    End If
                Next
            End If
        Next

        'Objekt Sortorder updaten
        Core.Session.Project.UpdateSortLists()
        ' Sort lists and scene graph are refreshed once after all connections, not per connection.
        Core.Session.Project.UpdateSceneGraph()

    End Sub

    ''' <summary>
    ''' Returns the centre of the axis-aligned box around the source and all destination positions.
    ''' For example, positions (0,0,0), (4,2,0) and (2,6,0) give min (0,0,0), max (4,6,0) and centre
    ''' (2,3,0).
    ''' </summary>
    Private Function GetMiddePos(fixCw As FixtureConnectedWith) As Vector3
        Dim lSPs As New List(Of Vector3)
        lSPs.Add(fixCw.SourceFixture.Position)
        For Each df As DP1_Fixture In fixCw.DestinationFixtures
            lSPs.Add(df.Position)
        Next

        ' The bounds start at the extreme Single values so the first position always replaces
        ' them; the list always holds at least the source.
        Dim minPos As New Vector3(Single.MaxValue, Single.MaxValue, Single.MaxValue)
        Dim maxPos As New Vector3(Single.MinValue, Single.MinValue, Single.MinValue)

        For Each posV3 As Vector3 In lSPs

            If posV3.X < minPos.X Then
                minPos.X = posV3.X
            End If

            If posV3.Y < minPos.Y Then
                minPos.Y = posV3.Y
            End If
            If posV3.Z < minPos.Z Then
                minPos.Z = posV3.Z
            End If

            If posV3.X > maxPos.X Then
                maxPos.X = posV3.X
            End If
            If posV3.Y > maxPos.Y Then
                maxPos.Y = posV3.Y
            End If
            If posV3.Z > maxPos.Z Then
                maxPos.Z = posV3.Z
            End If
        Next

        Return New Vector3(((maxPos.X - minPos.X) / 2 + minPos.X), ((maxPos.Y - minPos.Y) / 2 + minPos.Y), ((maxPos.Z - minPos.Z) / 2 + minPos.Z))

    End Function

    ''' <summary>
    ''' Finds the project fixture created from a legacy fixture by reference equality on Tag,
    ''' scanning all project fixtures; Nothing when none was created for it.
    ''' </summary>
    Private Function GetTFixtureFromDP1Fixture(dp1_Fixture As DP1_Fixture) As Objects.TFixture
        For Each fix As Objects.TFixture In Core.Session.Project.AllFixtures
            If fix.Tag Is dp1_Fixture Then Return fix
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Matches a pair in either direction for the given type, so A to B and B to A count as the
    ''' same connection.
    ''' </summary>
    Private Function GetDummyConnection([ctype] As Objects.DistributorType, fSour As DP1_Fixture, fDest As DP1_Fixture) As TDummyConnection
        For Each dc As TDummyConnection In list_DummyConns
            If dc.ConType = [ctype] Then
                If dc.SourceFixture Is fSour And dc.DestFixture Is fDest Then
                    Return dc
                ElseIf dc.DestFixture Is fSour And dc.SourceFixture Is fDest Then
                    Return dc
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Records the pair in the order given; GetDummyConnection treats either order as the same
    ''' pair.
    ''' </summary>
    Private Sub AddToDummyCollection([cType] As Objects.DistributorType, fix1 As DP1_Fixture, fix2 As DP1_Fixture)
        Dim newDC As New TDummyConnection
        newDC.SourceFixture = fix1
        newDC.DestFixture = fix2
        newDC.ConType = [cType]
        list_DummyConns.Add(newDC)
    End Sub

    ''' <summary>
    ''' Returns the first fixture in list order that owns a function with the given UID, or Nothing
    ''' when no function has it.
    ''' </summary>
    Private Function GetDP1ConnectedFixFromDP1_Fixes(list_fixes As List(Of DP1_Fixture), intUidToConnectFix As Integer) As DP1_Fixture
        For Each fix As DP1_Fixture In list_fixes
            For Each func As DP1_Function In fix.Functions
                If func.UID = intUidToConnectFix Then
                    Return fix
                End If
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Maps a dependency's function type code to a connection category; any code not listed, e.g.
    ''' 32, falls to Data.
    ''' </summary>
    Private Function GetDist(dep As DP1_Dependency) As Objects.DistributorType
        Select Case dep.AllowFunctionType
            Case 18, 19, 20, 21
                Return Objects.DistributorType.Water
            Case 0, 1, 2, 9, 10, 11, 22, 23, 26, 27, 28, 29, 30, 31, 33, 34, 35, 36
                Return Objects.DistributorType.Strom
            Case 3, 4, 5, 6, 7, 8, 12, 13, 14, 15, 16, 17, 24, 25, 37
                Return Objects.DistributorType.Light
            Case Else
                Return Objects.DistributorType.Data
        End Select
    End Function

    ''' <summary>
    ''' Returns the first grouping entry for this source fixture and type; ConnectDependencies
    ''' creates only one per pair of fixture and type.
    ''' </summary>
    Private Function GetFixConnectedWith(fix As DP1_Fixture, ct As Objects.DistributorType) As FixtureConnectedWith
        For Each fcw As FixtureConnectedWith In list_FixCon
            If fcw.SourceFixture Is fix And fcw.CNType = ct Then
                Return fcw
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Reads groups from both the groups and the grouptree nodes, converts each one to a project
    ''' group and links parents by GUID. Returns False without adding anything when there is no
    ''' groups node, even if a grouptree node exists.
    ''' </summary>
    Private Function ImportD1Groups(n As System.Xml.XmlNode, tbaseProject As TBaseProject, directoryInfo_In As DirectoryInfo, directoryInfo_To As DirectoryInfo) As Boolean
        Dim nGroups As System.Xml.XmlNode = XMLIO.GetNode(n, "groups")
        If nGroups Is Nothing Then Return False

        Dim dp1Groups As New List(Of DP1Group)

        For Each n2 As System.Xml.XmlNode In nGroups
            Dim g As New DP1Group
            g.FromXML(n2)
            dp1Groups.Add(g)
        Next

        Dim nGroupTree As System.Xml.XmlNode = XMLIO.GetNode(n, "grouptree")

        If nGroupTree IsNot Nothing Then
            For Each n2 As System.Xml.XmlNode In nGroupTree
                Dim g As New DP1Group
                g.FromXML(n2)
                dp1Groups.Add(g)
            Next
        End If


        ' Each legacy group becomes exactly one project group, in the order read.
        Dim importedGroups As New List(Of TBaseGroup)

        For Each pg As DP1Group In dp1Groups
            importedGroups.Add(pg.GetDepence2Group())
        Next

        'Setze Parent 
        For Each item As TBaseGroup In importedGroups
            ' Parents are searched only among the groups imported here, and the first one with the
            ' matching GUID wins; a parent GUID with no match leaves Parent unset.
            If item.ParentFolderGUID = Guid.Empty = False Then
                For Each potentialParent As TBaseGroup In importedGroups
                    If item.ParentFolderGUID = potentialParent.GUID Then
                        item.Parent = potentialParent
                        Exit For
                    End If
                Next
            End If
        Next


        ' All imported groups are added together after parents are linked, so a parent may appear
        ' after its child in the file.
        Core.Session.Project.SelectionGroups.AddRange(importedGroups.ToArray)

        Return True
    End Function

End Class
End Namespace

' Imports a legacy project XML into a newly opened session. ImportProject creates the project
' folder, opens the session and walks the patch/AllObjects tree through ReadObjects, which hands
' each node to ReadModel, ReadNullObject or ReadFixture. Models and plain objects collect in
' oldObjects, while fixtures are held as TDummyFixture placeholders in NewFixtures. When
' placeholders exist, a matching form is shown, and the real fixtures are built in OnMatchingDone
' or left out in OnMatchingAbort. Either handler adds oldObjects to the project.
Imports Rentelin.Shared
Imports Rentelin.Shared.Globals
Imports Globals
Imports System.IO
Imports System.Drawing
Imports SlimDX.Direct3D9
Imports SlimDX

Namespace RealizzerOne
    Public Class OldRealizzerImporter

        Dim DirInfo As DirectoryInfo
        Dim ModelsPath As DirectoryInfo
        Dim ImagesPath As DirectoryInfo

        Dim fiProject As FileInfo

        Dim oldObjects As List(Of V3D.Objects.TNullObject)

        Dim fiImportFile As FileInfo

        Dim NewFixtures As New List(Of TDummyFixture)
        Dim FixtureMatching As TFixtureMatching
        Dim gDone_Models As New Dictionary(Of String, List(Of V3D.Objects.TNullObject))

        ''' <summary>
        ''' Reuses the folder if it already exists, otherwise creates it. The new folder takes the
        ''' old folder's name under the all-projects root, so an old folder named Show1 maps to a
        ''' Show1 folder under that root.
        ''' </summary>
        Private Function MakeProjectPath(diOld As DirectoryInfo) As DirectoryInfo

            Dim diNew = Folders.Path_AllProjects

            Dim di As New DirectoryInfo(Path.Combine(diNew.FullName, diOld.Name))

            If di.Exists = False Then
                di.Create()
            End If

            Return di

        End Function

        Public Function ImportProject(AFilename As IO.FileInfo) As Boolean

            fiImportFile = AFilename

            fiProject = AFilename
            DirInfo = AFilename.Directory

            ' Model and texture files are looked up in the Models and Content subfolders of the
            ' old project's own folder.
            ModelsPath = New DirectoryInfo(Path.Combine(DirInfo.FullName, "Models"))
            ImagesPath = New DirectoryInfo(Path.Combine(DirInfo.FullName, "Content"))

            'Import 
            Dim Path_New As DirectoryInfo = MakeProjectPath(fiProject.Directory)

            If Path_New Is Nothing Then
                Return False
            End If

            ' The new session file, importR1Project.depence, lives inside the new folder and is
            ' listed as a recently used project before the session opens.
            fiImportFile = New FileInfo(Path.Combine(Path_New.FullName, "importR1Project.depence"))

            Globals.ProjectBrowserInfo.AddLastUsedProject(fiImportFile)

            If Core.OpenSession(fiImportFile, Core.SessionStartModes.Depence2) = False Then
                Return False
            End If

            Dim MyDoc As New Xml.XmlDocument
            MyDoc.Load(AFilename.FullName)

            ' A file without this root node returns False, but only after the session has already
            ' been opened.
            Dim Eacon_Project_File As Xml.XmlNode = XMLIO.GetNode(MyDoc, "EACON_PROJECTFILE_V_FV1")

            If Eacon_Project_File Is Nothing Then
                Return False
            End If

            ' The old file is read with German number formatting. The culture is set back to
            ' invariant once reading is done or fails, before anything else goes through XMLIO.
            XMLIO.MyCulture = New Globalization.CultureInfo("de-DE")
            Try
                ' Only the direct children of patch/AllObjects are walked here. Deeper nesting is
                ' reached through the recursion in ReadObjects.
                Dim AllObjects = XMLIO.GetNode(XMLIO.GetNode(Eacon_Project_File, "patch"), "AllObjects")

                oldObjects = New List(Of V3D.Objects.TNullObject)

                For Each oldObj In AllObjects.ChildNodes
                    ReadObjects(oldObj)
                Next
            Finally
                XMLIO.MyCulture = Globalization.CultureInfo.InvariantCulture
            End Try

            ' The scene graph is updated from the read objects before any of them is added to the
            ' project.
            Session.Project.UpdateSceneGraph(oldObjects)

            Dim fixturenames As New List(Of String)
            ' A key combines the name and the 1-based mode. A placeholder named Spot with
            ' PatchedMode 0 gives "Spot, Mode 1", and OnMatchingDone rebuilds the same key to look
            ' up its match.
            For Each fixt In NewFixtures
                fixturenames.Add(fixt.Name & ", Mode " & (fixt.PatchedMode + 1))
            Next

            ' When fixtures are present, adding objects is deferred to the form's MatchingDone or
            ' MatchingAbort handler. True here means the import has started, not that the fixtures
            ' are in the project yet.
            If fixturenames.Count > 0 Then
                FixtureMatching = New TFixtureMatching(fixturenames)
                Dim frmMatch As New frmFixtureMatch
                AddHandler frmMatch.MatchingDone, AddressOf OnMatchingDone
                AddHandler frmMatch.MatchingAbort, AddressOf OnMatchingAbort

                frmMatch.Show(Core.MainForm, FixtureMatching)
            Else

                ' Render and engine threads are paused while the project's object list changes.
                V3D.ThreadSync.PauseThread_All()
                Session.Project.AddObjects(oldObjects)
                V3D.ThreadSync.ResumeThread_All()

            End If

            'Now convert every thing
            Return True
        End Function

        ''' <summary>
        ''' Builds a real fixture for each placeholder whose match is no longer Open, places it, and
        ''' patches it to its old DMX address when that range is free. Placeholders whose match is
        ''' still Open are not added.
        ''' </summary>
        Private Sub OnMatchingDone()
            V3D.ThreadSync.PauseThread_All()

            Try
                Dim cnt As Integer = 0
                'Now do the import by given matches
                Dim qrot As Quaternion = Quaternion.RotationAxis(Vector3.UnitZ, Math.PI)

                For Each nFixt In NewFixtures
                    Dim fname As String = nFixt.Name & ", Mode " & (nFixt.PatchedMode + 1)

                    TCommand.CurrentProgress = "Import Fixture: " & nFixt.Name
                    ' Progress runs from 0 to 100 across the list. With 5 placeholders, the third
                    ' (cnt 2) shows 2/4*100 = 50. A single placeholder shows 100, which avoids
                    ' dividing by zero.
                    TCommand.CurrentProgressPercent = If(NewFixtures.Count > 1, (cnt / (NewFixtures.Count - 1)) * 100, 100)

                    ' Placeholders with the same name and mode share one definition, so they all
                    ' get the same file and mode.
                    Dim fxMatch = FixtureMatching.Dictionary(fname)
                    If fxMatch.Open = False Then
                        'Do the import
                        Dim NewObjs As List(Of V3D.Objects.TNullObject) = (New V3D.TPackageFile(Session.V3DEngine)).ImportObjectFromFile(fxMatch.Filename, False)

                        ' The first object from the imported package is taken as the fixture, and
                        ' all of the package's objects are added to oldObjects below.
                        Dim NewFixture = DirectCast(NewObjs(0), V3D.Objects.TFixture)

                        NewFixture.Position = nFixt.Position

                        Dim qrot_new = qrot * nFixt.Rotation.RotationQuaternion
                        ' Normalizing keeps the product a unit quaternion before it becomes a
                        ' Rotation.
                        qrot_new.Normalize()
                        NewFixture.Rotation = New V3D.Defines.Rotation(qrot_new)

                        ' A negative ModeIndex leaves the fixture without a mode, which also skips
                        ' the DMX patch below.
                        If (fxMatch.ModeIndex >= 0) Then
                            NewFixture.PatchedMode = NewFixture.Modes(fxMatch.ModeIndex)
                        Else
                            NewFixture.PatchedMode = Nothing
                        End If
                        NewFixture.ParentObjectGUID = nFixt.ParentObjectGUID
                        ' IDs follow list position, counting placeholders that were skipped, so
                        ' the third placeholder gets 103 even if earlier ones were dropped.
                        NewFixture.FixtureID = 101 + cnt

                        If Not NewFixture.PatchedMode Is Nothing Then
                            Dim chanCnt = NewFixture.PatchedMode.GetChannelCount()
                            Dim start_adr As New TDMXAddress(nFixt.DMXLine, nFixt.DMXChan)
                            ' The old line and start channel are used only if the whole span,
                            ' sized by the new mode's channel count, is free. Otherwise the
                            ' fixture is added unpatched.
                            If Session.Project.FixturePatchManager.CheckAddressRangeIsFree(start_adr, chanCnt) Then
                                Session.Project.FixturePatchManager.PatchFixtureToAddress(NewFixture, start_adr, False)
                            End If
                        End If
                        oldObjects.AddRange(NewObjs)

                    End If
                    cnt += 1
                Next
                ' oldObjects already holds the models and plain objects from reading, so they are
                ' added together with the new fixtures in one call.
                Session.Project.AddObjects(oldObjects)

                ' After adding, the patch, selection group and layer listeners are notified and
                ' their hierarchies rebuilt, all before the threads resume in Finally.
                V3D.TEvent.Raise_DoPatchWasChanged(Nothing)

                Session.Project.SelectionGroup_CreateHirachie()

                V3D.TEvent.Raise_AfterSelectionGroupListChanged(Me)

                Session.Project.UpdateLayerHierachy()
                V3D.TEvent.Raise_RefreshLayerWindow(Me)
            Finally
                V3D.ThreadSync.ResumeThread_All()
            End Try
        End Sub

        ''' <summary>
        ''' On abort no fixture is imported. Only the non-fixture objects are added, with render
        ''' and engine threads paused as on the other paths.
        ''' </summary>
        Private Sub OnMatchingAbort()
            V3D.ThreadSync.PauseThread_All()
            Session.Project.AddObjects(oldObjects)
            V3D.ThreadSync.ResumeThread_All()
        End Sub

        ''' <summary>
        ''' Dispatches on the ObjectType attribute, which defaults to NullObject when the attribute
        ''' is absent. Null objects and motors become plain objects and their children are read
        ''' recursively. Fixtures become placeholders, and their child nodes are not visited. Any
        ''' other type is ignored.
        ''' </summary>
        Private Sub ReadObjects(xmlnode As Xml.XmlNode)

            Dim obj_type As ObjType = ObjType.NullObject


            Dim objname = ""

            XMLIO.GetAttribute(xmlnode, "ObjectType", obj_type)
            XMLIO.GetAttribute(xmlnode, "Name", objname)

            TCommand.CurrentProgress = "Realizzer Import: " & objname

            Select Case obj_type
                Case ObjType.Model3D
                    ReadModel(xmlnode)
                Case ObjType.Fixture
                    Dim nobj As New TDummyFixture
                    nobj.Init(Session.V3DEngine)
                    ReadNullObject(nobj, xmlnode, False)
                    ReadFixture(nobj, xmlnode)

                    NewFixtures.Add(nobj)

                Case ObjType.NullObject, ObjType.Motor
                    Dim nobj As New V3D.Objects.TNullObject
                    nobj.Init(Session.V3DEngine)

                    ReadNullObject(nobj, xmlnode, False)

                    oldObjects.Add(nobj)

                    For Each child In xmlnode.ChildNodes
                        ReadObjects(child)
                    Next

                Case Else
            End Select


        End Sub

        ''' <summary>
        ''' Copies position, rotation, scale, name and parent GUID from the node's attributes. When
        ''' MultiModels is True, the object keeps its own GUID instead of the stored one.
        ''' </summary>
        Private Sub ReadNullObject(nobj As V3D.Objects.TNullObject, xmlnode As Xml.XmlNode, Optional MultiModels As Boolean = False)

            XMLIO.GetAttribute(xmlnode, "X", nobj.Position_X)
            XMLIO.GetAttribute(xmlnode, "Y", nobj.Position_Y)
            XMLIO.GetAttribute(xmlnode, "Z", nobj.Position_Z)

            XMLIO.GetAttribute(xmlnode, "RotX", nobj.Rotation_X)
            XMLIO.GetAttribute(xmlnode, "RotY", nobj.Rotation_Y)
            XMLIO.GetAttribute(xmlnode, "RotZ", nobj.Rotation_Z)

            XMLIO.GetAttribute(xmlnode, "ScaleX", nobj.Scale_X)
            XMLIO.GetAttribute(xmlnode, "ScaleY", nobj.Scale_Y)
            XMLIO.GetAttribute(xmlnode, "ScaleZ", nobj.Scale_Z)

            XMLIO.GetAttribute(xmlnode, "Name", nobj.Name)

            If MultiModels = False Then
                XMLIO.GetAttribute(xmlnode, "UniqueObjectGUID", nobj.GUID)
            End If
            XMLIO.GetAttribute(xmlnode, "Parent_UniqueObjectGUID", nobj.ParentObjectGUID)
        End Sub

        ''' <summary>
        ''' Stores the old DMX line, start channel and zero-based mode that OnMatchingDone uses for
        ''' the key and the patch address.
        ''' </summary>
        Private Sub ReadFixture(nFixt As TDummyFixture, xmlnode As Xml.XmlNode)

            XMLIO.GetAttribute(xmlnode, "DMXLine", nFixt.DMXLine)
            XMLIO.GetAttribute(xmlnode, "DMXChan", nFixt.DMXChan)

            XMLIO.GetAttribute(xmlnode, "IsPatched", nFixt.IsPatched)
            XMLIO.GetAttribute(xmlnode, "PatchedMode", nFixt.PatchedMode)
            XMLIO.GetAttribute(xmlnode, "PatchID", nFixt.PatchID)
        End Sub

        Private Sub ReadModel(xmlnode As Xml.XmlNode)

            Dim file3D = ""
            XMLIO.GetAttribute(xmlnode, "File3D", file3D)

            ' The value serves as both subfolder and file name, so a File3D of Stage resolves to
            ' Models\Stage\Stage.
            file3D = Path.Combine(ModelsPath.FullName, file3D & "\" & file3D)

            Dim fiImport As New FileInfo(file3D)

            ' Files that are missing, or that resolve outside the Models folder (for example
            ' through ..\ in the attribute), are skipped without raising an error.
            If fiImport.Exists = True AndAlso IsInsideFolder(fiImport, ModelsPath) Then


                Dim AllModels As List(Of V3D.Objects.TNullObject)
                ' The first import of a file is cached by its full path. Later references clone
                ' the cached objects instead of importing the file again.
                If gDone_Models.ContainsKey(fiImport.FullName) Then
                    'Create the new object form dictionary
                    AllModels = New List(Of V3D.Objects.TNullObject)
                    Dim objlist = gDone_Models.Item(fiImport.FullName)
                    For Each obj_old In objlist
                        Dim obj_new = obj_old.Clone(False)
                        AllModels.Add(obj_new)
                    Next
                Else
                    AllModels = Session.Project.Import3DModel(fiImport, True, True)
                    gDone_Models.Add(fiImport.FullName, AllModels)
                End If


                If AllModels.Count > 0 Then
                    ' Only the first object gets the node's transform. When there are several
                    ' objects, it keeps its own GUID and the others are parented to it.
                    ReadNullObject(AllModels(0), xmlnode, (AllModels.Count > 1))
                    If AllModels.Count > 1 Then
                        For i = 1 To AllModels.Count - 1
                            AllModels(i).ParentObjectGUID = AllModels(0).GUID
                        Next
                    End If

                    Dim mUser As Boolean = False
                    XMLIO.GetAttribute(xmlnode, "HaveUserMaterial", mUser)

                    If mUser = True Then
                        'have User Material
                        For Each o3D In AllModels
                            ' User material values are applied to every T3DModel in the list, and
                            ' its material is cast to TPBRMaterial.
                            If TypeOf (o3D) Is V3D.Objects.T3DModel Then
                                Dim mat = DirectCast(DirectCast(o3D, V3D.Objects.T3DModel).Material, V3D.TPBRMaterial)
                                Dim matColor As Color = Color.White
                                XMLIO.GetAttribute(xmlnode, "MatColor", matColor)
                                mat.DiffuseColor = matColor
                                XMLIO.GetAttribute(xmlnode, "UV_Offset_x", mat.UOffset)
                                XMLIO.GetAttribute(xmlnode, "UV_Offset_y", mat.VOffset)
                                XMLIO.GetAttribute(xmlnode, "UV_Scale_x", mat.UScale)
                                XMLIO.GetAttribute(xmlnode, "UV_Scale_y", mat.VScale)

                                Dim txt_file = ""
                                XMLIO.GetAttribute(xmlnode, "TextureFile", txt_file)

                                ' Texture names resolve under the Content folder, and a texture is
                                ' loaded only if its file exists inside that folder.
                                Dim fiText As New FileInfo(Path.Combine(ImagesPath.FullName, txt_file))
                                If fiText.Exists AndAlso IsInsideFolder(fiText, ImagesPath) Then
                                    mat.DiffuseMap = Session.V3DEngine.TexturePool.AddFromFile(fiText, True, False)
                                End If
                            End If
                        Next
                    End If

                    oldObjects.AddRange(AllModels)
                End If
            End If
        End Sub

        ''' <summary>
        ''' The folder path gets exactly one trailing separator before the prefix test, so a file in
        ''' Models2 does not count as inside Models. The comparison ignores case.
        ''' </summary>
        Private Shared Function IsInsideFolder(fi As FileInfo, di As DirectoryInfo) As Boolean
            Dim basePath As String = di.FullName.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
            Return fi.FullName.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    ''' <summary>
    ''' Placeholder for a legacy fixture: it carries the transform and the old patch data until
    ''' OnMatchingDone builds a real fixture from the chosen file.
    ''' </summary>
    Public Class TDummyFixture
        Inherits V3D.Objects.TNullObject

        Public Property PatchID As Integer
        Public Property DMXLine As Integer = 0
        Public Property DMXChan As Integer = 1
        ''' <summary>
        ''' Zero-based, and turned into the 1-based mode number of the matching key.
        ''' </summary>
        Public Property PatchedMode As Integer = 0

        Public Property IsPatched As Boolean = False
    End Class
End Namespace

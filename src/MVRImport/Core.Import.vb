' Imports an MVR archive in two stages. ImportFromFile extracts the archive into a fresh temp
' folder and parses the scene description into lists of scene objects, fixtures, focus points and
' symbol definitions. It then opens a fixture-matching form and returns. When the form reports
' completion, OnMatchingDone builds geometry, focus null objects, fixtures, layers, DMX patches
' and selection groups in the session project, then Close deletes the temp folder. Geometry files
' are read from that folder during the callback, so Close must not run before matching finishes.
Imports System.IO
Imports System.Xml
Imports Rentelin.Shared
Imports V3D

Namespace MVRImport
Public Class TMVRImporter
    ''' <summary>
    ''' Extraction folder at a fixed temp path. It is recreated by every ImportFromFile call and
    ''' read again by AddPartsToImport inside the matching callback.
    ''' </summary>
    Dim tempDir As DirectoryInfo

    Public verMajor As String = ""
    Public verMinor As String = ""
    ''' <summary>
    ''' Holds every recognised item in document order, including duplicates.
    ''' </summary>
    Public ItemsToImport As New List(Of TMVRBaseObject)
    ''' <summary>
    ''' Keyed by uuid, keeping only the first item seen with a given uuid; it resolves a fixture's
    ''' Focus reference to a focus point.
    ''' </summary>
    Public ItemsToImportDict As New Dictionary(Of String, TMVRBaseObject)
    Public FixturesToImport As New List(Of TMVRFixture)
    Public SceneObjectsToImport As New List(Of TMVRSceneObject)
    ''' <summary>
    ''' Maps each created fixture to the focus null object it should track; filled in OnMatchingDone
    ''' and consumed by SetUpConnectionBetweenFwAndCWCurrentNewImported.
    ''' </summary>
    Dim ImportedFixtures As New Dictionary(Of V3D.Objects.TFixture, V3D.Objects.TNullObject)
    Dim FousedPoints As New List(Of TMVRFocusPoint)

    ''' <summary>
    ''' Symbol definitions from AUXData, searched by uuid whenever a scene object or symbol places a
    ''' symbol.
    ''' </summary>
    Public Symbols As New List(Of TSymDef)

    ''' <summary>
    ''' Built from the fixture keys in MatchFixtures; after matching, its Dictionary is read once
    ''' per fixture with the same key.
    ''' </summary>
    Private fixtureMatching As TFixtureMatching

    <V3D.LocalizedField>
    Private Const MsgAutoPatchQuestion As String = "Collisions or wrong patched fixtures where found. Do you want to auto-patch them?"
    <V3D.LocalizedField>
    Private Const MsgPatchIssueTitle As String = "Patch issue"


    ''' <summary>
    ''' Returns False when the description file or its root node is missing, otherwise True, even if
    ''' nothing was imported. The actual object creation happens later in OnMatchingDone, not here.
    ''' </summary>
    Public Function ImportFromFile(ByVal AFilename As String)
        TCommand.CurrentProgress = "Reading MVR File..."


        ' Deleting any earlier folder first keeps files from a previous import from being picked
        ' up by name.
        tempDir = New System.IO.DirectoryInfo(Path.Combine(Path.GetTempPath, "V3D_MVR_Import"))
        If (tempDir.Exists) Then
            tempDir.Delete(True)
        End If
        tempDir.Create()


        Dim zip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile(AFilename)
        Try
        ' Entries whose names cannot form a path or resolve outside the temp folder are skipped
        ' silently, not reported.
        For i = 0 To zip.EntryFileNames.Count - 1

            If IsValidFileName(zip.Entries.ElementAtOrDefault(i).FileName) AndAlso IsInsideTempDir(zip.Entries.ElementAtOrDefault(i).FileName) Then
                zip.Entries.ElementAtOrDefault(i).Extract(tempDir.FullName)
            End If

        Next
        Finally
        ' Disposing in Finally releases the archive even if an extraction throws.
        zip.Dispose()
        End Try
        zip = Nothing

        Dim GeneralSceneDescriptionFileinfo As FileInfo = New FileInfo(Path.Combine(tempDir.FullName, "GeneralSceneDescription.xml"))

        If GeneralSceneDescriptionFileinfo.Exists Then

            Dim tmpDoc = New System.Xml.XmlDocument


            ' Loading sits outside the Try, so malformed XML throws out of this method and leaves
            ' the extracted folder in place.
            tmpDoc.Load(GeneralSceneDescriptionFileinfo.FullName)

            Try


                ' The misspelled root name is tried first, then the correct one; if neither exists
                ' the import stops with False.
                Dim GeneralScenceDescriptionNode As XmlNode = XMLIO.GetNode(tmpDoc, "GeneralScenceDescription")

                If GeneralScenceDescriptionNode Is Nothing Then
                    GeneralScenceDescriptionNode = XMLIO.GetNode(tmpDoc, "GeneralSceneDescription")
                    If GeneralScenceDescriptionNode Is Nothing Then
                        Return False
                    End If
                End If

                XMLIO.GetAttribute(GeneralScenceDescriptionNode, "verMajor", verMajor)
                XMLIO.GetAttribute(GeneralScenceDescriptionNode, "verMinor", verMinor)


                Dim tmpSceneNode As XmlNode = XMLIO.GetNode(GeneralScenceDescriptionNode, "Scene")

                If Not tmpSceneNode Is Nothing Then

                    ' Get Symbols 
                    Dim AUXDataNode As XmlNode = XMLIO.GetNode(tmpSceneNode, "AUXData")
                    If Not AUXDataNode Is Nothing Then

                        ' Only children named Symdef become symbol definitions; other AUXData
                        ' children are ignored.
                        For Each AuxenEelemnt As XmlNode In AUXDataNode.ChildNodes
                            If (AuxenEelemnt.Name = "Symdef") Then
                                Dim newSymdef As TSymDef = New TSymDef
                                newSymdef.FromXML(AuxenEelemnt)
                                Symbols.Add(newSymdef)
                            End If
                        Next
                    End If


                    Dim LayersNode As XmlNode = XMLIO.GetNode(tmpSceneNode, "Layers")

                    If Not LayersNode Is Nothing Then

                        ' Each layer's name is passed to every item in its ChildList and, through
                        ' AddNode, to items nested in groups.
                        For Each MVRLayer In LayersNode.ChildNodes

                            Dim LayerName As String = ""
                            XMLIO.GetAttribute(MVRLayer, "name", LayerName)

                            Dim tmpChildList As XmlNode = XMLIO.GetNode(MVRLayer, "ChildList")

                            If Not tmpChildList Is Nothing Then
                                For Each xmlItem As XmlNode In tmpChildList.ChildNodes
                                    AddNode(xmlItem, LayerName)
                                Next
                            End If

                        Next

                    End If

                End If

                ' The count covers scene objects and focus points too, so a file without fixtures
                ' still opens the matching form with an empty key list.
                If ItemsToImport.Count > 0 Then
                    MatchFixtures()

                End If

            Finally
                tmpDoc = Nothing
            End Try

            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns True only if a FileInfo can be constructed from the name; any exception counts as
    ''' invalid.
    ''' </summary>
    Public Function IsValidFileName(ByVal fn As String) As Boolean
        Try
            Dim fI As FileInfo = New FileInfo(fn)
        Catch

            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' The base path is normalised to end in exactly one separator, so a sibling such as
    ''' V3D_MVR_Import2 cannot pass the prefix test. For example, "geo/a.3ds" stays inside and
    ''' returns True, while "../a.3ds" resolves outside and returns False. The comparison ignores
    ''' case, and any path error returns False. tempDir must already be set.
    ''' </summary>
    Private Function IsInsideTempDir(ByVal relativeName As String) As Boolean
        Try
            Dim basePath As String = Path.GetFullPath(tempDir.FullName).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
            Dim fullPath As String = Path.GetFullPath(Path.Combine(basePath, relativeName))
            Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' SceneObject and Truss both become scene objects, while Fixture and FocusPoint go to their
    ''' own lists. A GroupObject is not imported itself; its children are added recursively under
    ''' the same layer name. Any other node name is ignored.
    ''' </summary>
    Private Sub AddNode(xmlNode As XmlNode, LayerName As String)
        Dim newItem As TMVRBaseObject = Nothing
        If (xmlNode.Name = "SceneObject") Or (xmlNode.Name = "Truss") Then
            newItem = New TMVRSceneObject(Me)
            SceneObjectsToImport.Add(newItem)
        End If
        If (xmlNode.Name = "Fixture") Then
            newItem = New TMVRFixture(Me)
            FixturesToImport.Add(newItem)
        End If
        If (xmlNode.Name = "FocusPoint") Then
            newItem = New TMVRFocusPoint(Me)
            FousedPoints.Add(newItem)
        End If


        If Not newItem Is Nothing Then
            ' Parsing must come before the dictionary insert because the uuid is only known after
            ' FromXML.
            newItem.FromXML(xmlNode)
            newItem.layer_name = LayerName
            ItemsToImport.Add(newItem)
            ' A repeated uuid keeps the first item in the dictionary, but every copy remains in
            ' the lists and is still imported.
            If Not ItemsToImportDict.ContainsKey(newItem.uuid) Then
                ItemsToImportDict.Add(newItem.uuid, newItem)
            End If

        End If

        ' Gruppen
        If (xmlNode.Name = "GroupObject") Then
            Dim tempChildList As XmlNode = XMLIO.GetNode(xmlNode, "ChildList")
            If Not tempChildList Is Nothing Then
                For Each tempItem In tempChildList.ChildNodes
                    AddNode(tempItem, LayerName)
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every fixture key, including repeats, goes to the matcher. Completion is wired to
    ''' OnMatchingDone; abort is wired to a handler that does nothing.
    ''' </summary>
    Private Sub MatchFixtures()

        Dim listWithFixtureNames As New List(Of String)

        For Each FixtureToImport In FixturesToImport
            listWithFixtureNames.Add(FixtureToImport.GetKey())
        Next

        fixtureMatching = New TFixtureMatching(listWithFixtureNames)

        Dim MatchForm As New frmFixtureMatch


        AddHandler MatchForm.MatchingDone, AddressOf OnMatchingDone

        AddHandler MatchForm.MatchingAbort, AddressOf OnMatchingAbort

        MatchForm.Show(MainForm, fixtureMatching)

    End Sub

    ''' <summary>
    ''' Loads one geometry file from the temp folder and places it with the given matrix. A missing
    ''' file, or a name that resolves outside the folder, reports an error and adds nothing. The
    ''' first returned object is treated as the top node that carries name and transform.
    ''' </summary>
    Private Sub AddPartsToImport(ImportReference As String, LayerName As String, FileName As String, Matrix As SlimDX.Matrix, ByVal InsGUID As String, NullObjects As List(Of V3D.Objects.TNullObject))
        Dim ImportFile As New FileInfo(Path.Combine(tempDir.FullName, FileName))

        If Not IsInsideTempDir(FileName) OrElse Not ImportFile.Exists Then
            TCommand.Do(TCommand.TCommandTypes.error, "MVR Import - Mesh not found: " & FileName)
            Return
        End If

        Dim newObjs = Session.Project.Import3DModel(ImportFile, True, True, 0.1)
        If newObjs.Count > 0 Then

            Dim TopNullObject = newObjs.ElementAt(0)
            TopNullObject.Name = ImportReference
            TopNullObject.ImportReference = "MVR:" & InsGUID

            SetNullObjectMatrix(TopNullObject, Matrix)

            ' A negative X scale means GetAffineTransform found a mirrored matrix, so normals of
            ' every model's material are inverted to keep faces lit correctly.
            If TopNullObject.Scale_X < 0 Then

                For Each tmpObject In newObjs
                    If TypeOf tmpObject Is V3D.Objects.T3DModel Then
                        DirectCast(DirectCast(tmpObject, V3D.Objects.T3DModel).Material, V3D.TPBRMaterial).InvertNormal = True
                    End If

                Next
            End If

            ' The top node is element 0, so its Layer is assigned in the first pass before any
            ' object reads TopNullObject.Layer.GUID.
            For Each tmpObjects In newObjs
                If TypeOf tmpObjects Is V3D.Objects.T3DModel Then
                    DirectCast(tmpObjects, V3D.Objects.T3DModel).BackfaceCulling = False
                End If

                tmpObjects.Layer = GetLayerFromString(LayerName)
                tmpObjects.LayerGUID = TopNullObject.Layer.GUID
                tmpObjects.ImportReference = "MVR:" & InsGUID

            Next

            NullObjects.AddRange(newObjs)
        End If


    End Sub

    ''' <summary>
    ''' Finds each definition whose uuid matches the symbol's symdef. It multiplies the symbol's own
    ''' matrix before the parent matrix, imports the definition's geometry files and recurses into
    ''' nested symbols with the combined matrix. A symbol whose symdef matches no definition imports
    ''' nothing.
    ''' </summary>
    Private Sub AddSymbol(Parentname As String, LayerName As String, mSymbol As TSymbol, NullObjects As List(Of V3D.Objects.TNullObject), Matrix As SlimDX.Matrix)

        For Each Symdef As TSymDef In Symbols
            If Symdef.uuid = mSymbol.symdef Then
                Dim BuildMatrix = GenerateTrnasformMatrix(mSymbol.matrix)
                BuildMatrix = SlimDX.Matrix.Multiply(BuildMatrix, Matrix)

                For Each tmpFileName In Symdef.GeometryFiles
                    AddPartsToImport(Parentname, LayerName, tmpFileName, BuildMatrix, Symdef.uuid, NullObjects)
                Next

                For Each tmpSymbol In Symdef.Symbols
                    AddSymbol(Symdef.name, LayerName, tmpSymbol, NullObjects, BuildMatrix)
                Next

            End If
        Next

    End Sub

    Private Sub OnMatchingDone()
        ' All threads stay paused for the whole build and are resumed in Finally even on error. An
        ' exception still propagates, so the Close after the Try is then skipped.
        ThreadSync.PauseThread_All()
        Try

        Dim swImport As Stopwatch = New Stopwatch
        swImport.Start()
        Dim newObjects As List(Of V3D.Objects.TNullObject) = New List(Of V3D.Objects.TNullObject)

        TCommand.CurrentProgress = "Import Geometries..."
        Dim ActPos As Integer = 0
        For Each SceneObject In SceneObjectsToImport

            ' For example, the third of four scene objects shows 2 / 4 * 100 = 50 percent.
            TCommand.CurrentProgressPercent = (ActPos / SceneObjectsToImport.Count) * 100
            TCommand.CurrentProgress = "Import: " & SceneObject.name

            Dim BuildMatrix As SlimDX.Matrix = GenerateTrnasformMatrix(SceneObject.matrix)
            For Each Symbol In SceneObject.GeometryFiles
                AddPartsToImport(SceneObject.name, SceneObject.layer_name, Symbol, BuildMatrix, SceneObject.uuid, newObjects)
            Next


            For Each SymbolItem In SceneObject.Symbols
                AddSymbol(SceneObject.name, SceneObject.layer_name, SymbolItem, newObjects, BuildMatrix)
            Next

            ActPos += 1
        Next

        ActPos = 0
        Dim RightRot As SlimDX.Quaternion = SlimDX.Quaternion.RotationAxis(SlimDX.Vector3.UnitZ, System.Math.PI)


        Dim SubFixturesToPatch As New List(Of V3D.Objects.TFixture)
        Dim AddressesToPatch As New List(Of Globals.TDMXAddress)
        Dim GroupItems As New Dictionary(Of String, List(Of V3D.Objects.TFixture))

        Dim TmpNullObjectsDict As New Dictionary(Of String, V3D.Objects.TNullObject)

        ' Focus Points

        For Each Focus In FousedPoints
            ' Focus points are built before fixtures so TmpNullObjectsDict is complete when
            ' fixtures look up their Focus uuid; a repeated uuid keeps the first null object.
            Dim nullObj = New V3D.Objects.TNullObject
            nullObj.Init(Session.V3DEngine)
            nullObj.Layer = GetLayerFromString(Focus.layer_name)
            nullObj.LayerGUID = nullObj.Layer.GUID
            nullObj.Name = Focus.name
            nullObj.ImportReference = "MVR:" & Focus.uuid

            SetNullObjectMatrix(nullObj, GenerateTrnasformMatrix(Focus.matrix))

            If Not TmpNullObjectsDict.ContainsKey(Focus.uuid) Then
                TmpNullObjectsDict.Add(Focus.uuid, nullObj)
            End If

            newObjects.Add(nullObj)

        Next


        For Each fi In FixturesToImport

            TCommand.CurrentProgress = "Import Fixture: " & fi.name
            ' Dividing by Count - 1 lets the last fixture reach 100: with 5 fixtures, ActPos 4
            ' gives 4 / 4 * 100. Max(1, …) covers a single fixture.
            TCommand.CurrentProgressPercent = (ActPos / Math.Max(1, FixturesToImport.Count - 1)) * 100

            Dim gelRes As FixtureMatchDefinition = fixtureMatching.Dictionary(fi.GetKey())

            ' A fixture with no match, an empty filename or a missing package file is skipped
            ' completely: it is neither added, grouped nor patched.
            If Not gelRes Is Nothing Then
                Dim pack As New TPackageFile(Session.V3DEngine)
                If (gelRes.Filename.Length > 0) Then
                    If (New FileInfo(gelRes.Filename).Exists) Then
                        Dim newFixH As List(Of V3D.Objects.TNullObject) = pack.ImportObjectFromFile(gelRes.Filename, False)
                        ' The first object returned from the package is taken to be the fixture
                        ' itself; all returned objects are added later.
                        Dim newFix = CType(newFixH.Item(0), V3D.Objects.TFixture)


                        newFix.RevisionDate = gelRes.RevisionDate
                        newFix.ImportReference = "MVR:" & fi.uuid

                        ' Fixtures are collected by name so one selection group per name can be
                        ' built after patching.
                        If GroupItems.ContainsKey(newFix.Name) Then
                            GroupItems.Item(newFix.Name).Add(newFix)
                        Else
                            Dim tmpFixtures As New List(Of V3D.Objects.TFixture)
                            tmpFixtures.Add(newFix)
                            GroupItems.Add(newFix.Name, tmpFixtures)
                        End If

                        Dim BuildMatrix As SlimDX.Matrix = GenerateTrnasformMatrix(fi.matrix)
                        SetNullObjectMatrix(newFix, BuildMatrix)

                        Dim obj As TMVRBaseObject = Nothing
                        newFix.Layer = GetLayerFromString(fi.layer_name)
                        newFix.LayerGUID = newFix.Layer.GUID

                        If ItemsToImportDict.TryGetValue(fi.Focus, obj) Then
                            If TypeOf obj Is TMVRFocusPoint Then
                                Dim FoundNullObjectMVR As V3D.Objects.TNullObject = Nothing
                                If (TmpNullObjectsDict.TryGetValue(obj.uuid, FoundNullObjectMVR)) Then
                                    ImportedFixtures.Add(newFix, FoundNullObjectMVR)
                                End If

                            End If
                        End If

                        ' An out-of-range mode index is ignored, and a fixture left without a mode
                        ' falls back to its first mode when it has any.
                        If gelRes.ModeIndex >= 0 And gelRes.ModeIndex < newFix.Modes.Count Then
                            newFix.PatchedMode = newFix.Modes(gelRes.ModeIndex)
                            newFix.PatchedModeIndex = gelRes.ModeIndex
                        End If

                        If newFix.PatchedMode Is Nothing And newFix.Modes.Count > 0 Then
                            newFix.PatchedMode = newFix.Modes(0)
                            newFix.PatchedModeIndex = 0
                        End If

                        ' The line and start address are cleared here; the real patch is applied
                        ' afterwards through FixturePatchManager.
                        newFix.DMXLine = 0
                        newFix.DMXStartAddr = 0

                        Dim mDMXAddress As Globals.TDMXAddress = Nothing
                        If fi.Addresses.Count > 0 Then
                            If IsNumeric(fi.Addresses(0).Address) Then
                                Dim intAddress As Integer = 0
                                ' The address is absolute, or Universe.Address with the universe
                                ' counted from 1: "2.101" is the absolute address 613.
                                Dim parts As String() = fi.Addresses(0).Address.Split("."c)
                                Dim universe As Integer
                                Dim channel As Integer
                                If parts.Length = 2 AndAlso Integer.TryParse(parts(0), universe) AndAlso Integer.TryParse(parts(1), channel) Then
                                    ' For example, "1.1" gives 0 * 512 + 1 = 1.
                                    intAddress = (universe - 1) * 512 + channel
                                Else
                                    Integer.TryParse(fi.Addresses(0).Address, intAddress)
                                End If
                                ' A zero or unparsable address leaves mDMXAddress as Nothing.
                                If intAddress > 0 Then
                                    mDMXAddress = New Globals.TDMXAddress(intAddress)
                                    Dim dmXline As Integer = mDMXAddress.DMXLine
                                End If

                            End If
                        End If

                        ' Nothing is still appended so AddressesToPatch stays index-aligned with
                        ' SubFixturesToPatch; both lists grow together in this block.
                        AddressesToPatch.Add(mDMXAddress)

                        If IsNumeric(fi.UnitNumber) Then
                            ' CInt rounds a fractional unit number, so "3.6" becomes 4.
                            newFix.FixtureID = CInt(fi.UnitNumber)
                        End If

                        SubFixturesToPatch.Add(newFix)
                        newObjects.AddRange(newFixH)
                    End If
                End If

            End If

            ActPos += 1
        Next

        If newObjects.Count > 0 Then
            ' Objects are added to the project before patching and grouping, which work on the
            ' fixtures already in the project.
            Session.Project.AddObjects(newObjects)
        End If


        Dim MoveUp As New List(Of V3D.Objects.TFixture)
        Session.Project.FixturePatchManager.ResetAskAgain()
        For Cnt As Integer = 0 To SubFixturesToPatch.Count - 1
            Dim actFix = SubFixturesToPatch(Cnt)
            Dim actAddress = AddressesToPatch(Cnt)
            ' Fixtures without a usable address are patched with TDMXAddress(0, 1).
            If actAddress Is Nothing Then
                actAddress = New Globals.TDMXAddress(0, 1)
            End If
            Session.Project.FixturePatchManager.PatchFixtureToAddress(actFix, actAddress, True)

        Next



        Session.Project.FixturePatchManager.ResetAskAgain()

        ' Each fixture name gets a group prefixed with "All ", e.g. "All Spot" for every fixture
        ' named "Spot".
        For Each Gelement In GroupItems.Values
            If Gelement.Count > 0 Then
                Dim GroupName = "All " & Gelement(0).Name
                Dim G As V3D.TSelectionGroup = V3D.TSelectionGroup.CreateGroupFromFixtures(Gelement)
                G.Name = GroupName
                G.UpdateSubFixtures()
                Session.Project.SelectionGroups.Add(G)
            End If
        Next

        TEvent.Raise_DoPatchWasChanged(Nothing)


        Session.Project.SelectionGroup_CreateHirachie()
        TEvent.Raise_AfterSelectionGroupListChanged(Me)
        Session.Project.UpdateLayerHierachy()
        TEvent.Raise_RefreshLayerWindow(Me)
        SetUpConnectionBetweenFwAndCWCurrentNewImported()
        swImport.Stop()

        Finally
        ThreadSync.ResumeThread_All()
        End Try
        ' Runs after the threads are resumed; it deletes the temp folder, so no geometry can be
        ' read after this point.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Points each fixture at the world position of its linked focus null object; fixtures without
    ''' a focus link are left as they are.
    ''' </summary>
    Private Sub SetUpConnectionBetweenFwAndCWCurrentNewImported()

        For Each kvp In ImportedFixtures.Keys
            Dim tmpPos As SlimDX.Vector3 = ImportedFixtures.Item(kvp).GetWorldSpacePosition()
            kvp.TrackAtPosition(tmpPos)
        Next

    End Sub

    ''' <summary>
    ''' Parses a string like "{1,0,0}{0,1,0}{0,0,1}{1000,2000,3000}" into rows. Splitting at "}"
    ''' leaves pieces, and only pieces with exactly three values become rows, so the trailing empty
    ''' piece is dropped. Rows one to three form the rotation and scale block, and row four is
    ''' translation multiplied by 0.1, giving (100,200,300) here. An empty string returns identity.
    ''' </summary>
    Private Function GenerateTrnasformMatrix(ByVal Matrix As String) As SlimDX.Matrix

        Dim ParsedMatrix As New List(Of SlimDX.Vector3)
        Dim ParsedVectors = Split(Matrix, "}")
        For cntVectors As Integer = 0 To ParsedVectors.Count - 1
            Dim VectorstringValues = Split(ParsedVectors(cntVectors).Replace("{", "").Replace("}", ""), ",")
            If VectorstringValues.Count = 3 Then
                Dim newVector As New SlimDX.Vector3
                newVector.X = Single.Parse(VectorstringValues(0), XMLIO.MyCulture)
                newVector.Y = Single.Parse(VectorstringValues(1), XMLIO.MyCulture)
                newVector.Z = Single.Parse(VectorstringValues(2), XMLIO.MyCulture)
                ParsedMatrix.Add(newVector)

            End If

        Next
        Dim NewMatrix As SlimDX.Matrix = SlimDX.Matrix.Identity
        If ParsedMatrix.Count > 0 Then
            NewMatrix.M11 = (ParsedMatrix(0).X)
            NewMatrix.M12 = (ParsedMatrix(0).Y)
            NewMatrix.M13 = (ParsedMatrix(0).Z)
            NewMatrix.M14 = 0

            NewMatrix.M21 = (ParsedMatrix(1).X)
            NewMatrix.M22 = (ParsedMatrix(1).Y)
            NewMatrix.M23 = (ParsedMatrix(1).Z)
            NewMatrix.M24 = 0

            NewMatrix.M31 = (ParsedMatrix(2).X)
            NewMatrix.M32 = (ParsedMatrix(2).Y)
            NewMatrix.M33 = (ParsedMatrix(2).Z)
            NewMatrix.M34 = 0

            NewMatrix.M41 = (ParsedMatrix(3).X * 0.1)
            NewMatrix.M42 = (ParsedMatrix(3).Y * 0.1)
            NewMatrix.M43 = (ParsedMatrix(3).Z * 0.1)
            NewMatrix.M44 = 1
        End If

        Return NewMatrix

    End Function
    ''' <summary>
    ''' Decomposes the matrix and swaps Y and Z for position, scale and rotation. The quaternion
    ''' becomes (-x, -z, -y, w) to match that axis swap. Fixtures are forced to unit scale and
    ''' rotated an extra 180 degrees on X. A NaN position resets to zero, and a NaN rotation clears
    ''' the rotation.
    ''' </summary>
    Private Sub SetNullObjectMatrix(ByVal NullObj As V3D.Objects.TNullObject, ByVal NewMatrix As SlimDX.Matrix)
        Dim pos As SlimDX.Vector3
        Dim rot As SlimDX.Quaternion
        Dim Scale As SlimDX.Vector3

        GetAffineTransform(pos, rot, Scale, NewMatrix)
        NullObj.Position = New SlimDX.Vector3(pos.X, pos.Z, pos.Y)
        NullObj.Scale = New SlimDX.Vector3(Scale.X, Scale.Z, Scale.Y)

        Dim newQuat = New SlimDX.Quaternion(-rot.X, -rot.Z, -rot.Y, rot.W)
        NullObj.Rotation = New Defines.Rotation(newQuat)
        If (TypeOf NullObj Is V3D.Objects.TFixture) Then
            NullObj.Scale = New SlimDX.Vector3(1)
            ' Flip X aka Pan
            NullObj.Rotation_X += 180
        End If

        If V3D.Helper.MyHelper.VectorIsNAN(NullObj.Position) Then
            NullObj.Position = SlimDX.Vector3.Zero
        End If

        If V3D.Helper.MyHelper.VectorIsNAN(New SlimDX.Vector3(NullObj.Rotation_X, NullObj.Rotation_Y, NullObj.Rotation_Z)) Then
            NullObj.Rotation = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Translation comes from row four, and each scale is the length of its row; a row (0,2,0)
    ''' gives scale 2. A negative determinant marks a mirror, so X scale is negated, which also
    ''' flips row one when it is divided below. Dividing each row by its own scale leaves a pure
    ''' rotation for the quaternion. MyMatrix is a ByVal structure, so the caller's matrix is
    ''' unchanged.
    ''' </summary>
    Private Sub GetAffineTransform(ByRef MyPosition As SlimDX.Vector3, _
                    ByRef MyRotation As SlimDX.Quaternion, _
                    ByRef MyScale As SlimDX.Vector3, _
                    ByVal MyMatrix As SlimDX.Matrix)

        MyPosition.X = MyMatrix.M41
        MyPosition.Y = MyMatrix.M42
        MyPosition.Z = MyMatrix.M43

        ' Scale
        Dim scaleX As Single = New SlimDX.Vector3(MyMatrix.M11, MyMatrix.M12, MyMatrix.M13).Length()
        Dim scaleY As Single = New SlimDX.Vector3(MyMatrix.M21, MyMatrix.M22, MyMatrix.M23).Length()
        Dim scaleZ As Single = New SlimDX.Vector3(MyMatrix.M31, MyMatrix.M32, MyMatrix.M33).Length()

        MyScale.X = scaleX
        MyScale.Y = scaleY
        MyScale.Z = scaleZ


        ' Wenn negative Scale vorhanden invertieren
        Dim det As Single = MyMatrix.M11 * MyMatrix.M22 * MyMatrix.M33 + MyMatrix.M21 * MyMatrix.M32 * MyMatrix.M13 + MyMatrix.M31 * MyMatrix.M12 * MyMatrix.M23 _
        - MyMatrix.M31 * MyMatrix.M22 * MyMatrix.M13 - MyMatrix.M21 * MyMatrix.M12 * MyMatrix.M33 - MyMatrix.M11 * MyMatrix.M32 * MyMatrix.M23
        If det < 0 Then MyScale.X *= -1

        MyMatrix.M11 /= MyScale.X
        MyMatrix.M21 /= MyScale.Y
        MyMatrix.M31 /= MyScale.Z
        MyMatrix.M12 /= MyScale.X
        MyMatrix.M22 /= MyScale.Y
        MyMatrix.M32 /= MyScale.Z
        MyMatrix.M13 /= MyScale.X
        MyMatrix.M23 /= MyScale.Y
        MyMatrix.M33 /= MyScale.Z

        MyRotation = SlimDX.Quaternion.RotationMatrix(MyMatrix)
    End Sub

    ''' <summary>
    ''' Returns the first project layer whose name matches exactly, comparing case-sensitively.
    ''' Otherwise it creates and adds one, which later calls then find, so each name yields a single
    ''' layer.
    ''' </summary>
    Private Function GetLayerFromString(LayerName As String) As V3D.Objects.TLayer

        For Each Layer In Session.Project.AllLayers
            If Layer.Name = LayerName Then
                Return Layer
            End If
        Next

        Dim RetLayer As New V3D.Objects.TLayer
        RetLayer.Name = LayerName
        Session.Project.AddObject(RetLayer)
        Return RetLayer

    End Function


    ''' <summary>
    ''' Aborting keeps the parsed lists and the extracted folder; the next ImportFromFile deletes
    ''' that folder.
    ''' </summary>
    Private Sub OnMatchingAbort()
    End Sub

    ''' <summary>
    ''' Deletes the temp folder recursively, and Refresh updates the cached state of the
    ''' DirectoryInfo. ImportFromFile must have set tempDir before this runs.
    ''' </summary>
    Public Sub Close()


        tempDir.Delete(True)
        tempDir.Refresh()
    End Sub

End Class
End Namespace

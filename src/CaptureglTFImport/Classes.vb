' Reads a glTF file whose nodes carry a CAPTURE_model extension, collects each node that describes
' a fixture along with its transform, and has the user match each fixture kind to a package file
' in a dialog. When the dialog raises MatchingDone, DoMatching imports the file's geometry, loads
' a fixture object for each matched entry, places it from the node matrix, picks a mode, patches
' it to DMX and builds selection groups by name. ImportPatch must run first, since it fills
' FixturesToImport, the matching table and the file path that DoMatching reads. The remaining
' classes are the JSON shapes Newtonsoft deserializes into.
Imports System.IO
Imports Newtonsoft.Json
Imports Rentelin.Shared
Imports Globals
Imports V3D
Imports V3D.Defines
Imports V3D.Helper

Namespace CaptureglTFImport


   Public Class TglTFImport
      ''' <summary>
      ''' Filled by ImportPatch in node order and read by DoMatching; entries accumulate across
      ''' calls on the same instance.
      ''' </summary>
      Public FixturesToImport As New List(Of Fixture)
      ''' <summary>
      ''' Built from the match keys in ImportPatch and given to the dialog; DoMatching looks up each
      ''' fixture's definition in its Dictionary by the same key.
      ''' </summary>
      Private FixtureMatching As TFixtureMatching
      ''' <summary>
      ''' Kept so DoMatching can import the geometry from the same file after the dialog closes.
      ''' </summary>
      Private _file As String = ""

      ''' <summary>
      ''' Returns True only when at least one node carried a fixture. The import itself waits for
      ''' MatchingDone, so True means the dialog was shown, not that objects were added.
      ''' </summary>
      Public Function ImportPatch(AFilename As String) As Boolean
         Dim LRoot As Root
         Using sr As New StreamReader(AFilename)
         _file = AFilename

         ' Invariant culture keeps number parsing independent of the user's locale, and
         ' TypeNameHandling.None ignores type hints in the JSON.
         Dim jsonSerializer As JsonSerializer = New JsonSerializer() With {
                  .Culture = System.Globalization.CultureInfo.InvariantCulture,
                  .TypeNameHandling = TypeNameHandling.None
          }

         LRoot = jsonSerializer.Deserialize(sr, GetType(Root))
         End Using
         ' One key per fixture in FixturesToImport order; fixtures with the same manufacturer,
         ' name and first patch mode produce duplicate keys.
         Dim MatchList As New List(Of String)

         If LRoot IsNot Nothing Then
            If LRoot.nodes IsNot Nothing Then
               ' Nodes lacking extensions, CAPTURE_model or fixture are skipped without error.
               For Each Node In LRoot.nodes
                  If Node.extensions IsNot Nothing Then
                     If Node.extensions.CAPTURE_model IsNot Nothing Then
                        If Node.extensions.CAPTURE_model.fixture IsNot Nothing Then
                           'Get Node Matrix
                           FixturesToImport.Add(Node.extensions.CAPTURE_model.fixture)
                           ' Stored on the fixture itself so DoMatching can place it later without
                           ' the node.
                           Node.extensions.CAPTURE_model.fixture.Matrix = Node.GetNodeMatrix
                           MatchList.Add(Node.extensions.CAPTURE_model.fixture.GetMatchingKey)
                        End If
                     End If
                  End If
               Next
            End If
         End If

         If FixturesToImport.Count > 0 Then
            FixtureMatching = New TFixtureMatching(MatchList)

            Dim FixtureMatchDialog As New frmFixtureMatch
            AddHandler FixtureMatchDialog.MatchingDone, AddressOf DoMatching
            ' The dialog is shown with the main form as owner and is not waited on; work continues
            ' in DoMatching when MatchingDone is raised.
            FixtureMatchDialog.Show(Core.MainForm, FixtureMatching)
            Return True
         Else
            Return False
         End If

      End Function


      ''' <summary>
      ''' All engine threads stay paused for the whole import and are resumed in the Finally block,
      ''' even when a step throws.
      ''' </summary>
      Private Sub DoMatching()
         V3D.ThreadSync.PauseThread_All()
         Try
         Dim V3DObjects As New List(Of V3D.Objects.TNullObject)

         TCommand.CurrentProgress = "Import Geometries..."
         ' Geometry from the same glTF file comes in as null objects and is added to the project
         ' together with the fixtures.
         Dim GeometryNullobjects As List(Of V3D.Objects.TNullObject) = Core.Session.Project.Import3DModel(New System.IO.FileInfo(_file), True, True, 100)
         V3DObjects.AddRange(GeometryNullobjects)

         TCommand.CurrentProgress = "Import Fixtures..."
         ' Groups loaded fixtures by object name; each list later becomes one selection group.
         Dim V3DObjectsByName As New Dictionary(Of String, List(Of Objects.TFixture))
         ' PatchedFixtures and PatchedAddresses are parallel lists: entry i of one belongs to
         ' entry i of the other.
         Dim PatchedFixtures As New List(Of Objects.TFixture)
         Dim PatchedAddresses As New List(Of TDMXAddress)

         For Each CaptureFixture In FixturesToImport
            TCommand.CurrentProgress = "Import Fixture: " & CaptureFixture.name
            ' Uses the same key ImportPatch built; a Nothing result skips this fixture.
            Dim LItem As FixtureMatchDefinition = FixtureMatching.Dictionary(CaptureFixture.GetMatchingKey())

            If LItem IsNot Nothing Then
               Dim v3dPackageFile As New V3D.TPackageFile(Core.Session.V3DEngine)

               ' An empty file name or a missing file also skips the fixture, so it gets no
               ' object, patch or group.
               If LItem.Filename.Length > 0 Then
                  Dim fi As New FileInfo(LItem.Filename)
                  If fi.Exists Then
                     Dim V3DObjectsFromFile As List(Of Objects.TNullObject) = v3dPackageFile.ImportObjectFromFile(LItem.Filename, False)
                     ' The first object loaded from the package is taken as the fixture.
                     Dim V3D_Object As V3D.Objects.TFixture = V3DObjectsFromFile(0)
                     V3D_Object.RevisionDate = LItem.RevisionDate
                     If V3DObjectsByName.ContainsKey(V3D_Object.Name) Then
                        V3DObjectsByName(V3D_Object.Name).Add(V3D_Object)
                     Else
                        Dim LList As New List(Of Objects.TFixture)
                        LList.Add(V3D_Object)
                        V3DObjectsByName.Add(V3D_Object.Name, LList)
                     End If

                     SetNodeMatrix(V3D_Object, CaptureFixture.Matrix)
                     ' Only an index from 0 to Modes.Count - 1 is applied; with three modes,
                     ' ModeIndex 2 picks Modes(2) and ModeIndex 3 is ignored.
                     If LItem.ModeIndex >= 0 And LItem.ModeIndex < V3D_Object.Modes.Count Then
                        V3D_Object.PatchedMode = V3D_Object.Modes(LItem.ModeIndex)
                        V3D_Object.PatchedModeIndex = LItem.ModeIndex
                     End If

                     ' If no mode is set after that, for example with index -1, the first mode is
                     ' used when there is one.
                     If V3D_Object.PatchedMode Is Nothing And V3D_Object.Modes.Count > 0 Then
                        V3D_Object.PatchedMode = V3D_Object.Modes(0)
                        V3D_Object.PatchedModeIndex = 0
                     End If

                     ' The fixture starts unpatched; its address is applied only after all objects
                     ' are in the project.
                     V3D_Object.DMXLine = 0
                     V3D_Object.DMXStartAddr = 0

                     If CaptureFixture.patch IsNot Nothing Then
                        If CaptureFixture.patch.Count > 0 Then
                           ' Only the first patch entry is used. The universe is decremented by
                           ' one and the channel passed unchanged, so universe 1, channel 10 gives
                           ' TDMXAddress(0, 10).
                           Dim Ch As Integer = CaptureFixture.patch(0).channel
                           Dim Univ As Integer = CaptureFixture.patch(0).universe
                           Dim LAddr As New TDMXAddress(Univ - 1, Ch)
                           PatchedAddresses.Add(LAddr)
                           PatchedFixtures.Add(V3D_Object)
                        End If
                     End If
                     ' Every object from the package is added to the project, not only the one
                     ' used as the fixture.
                     V3DObjects.AddRange(V3DObjectsFromFile)

                  End If
               End If
            End If
         Next

         If V3DObjects.Count > 0 Then
            ' Objects are added before any patching happens, so PatchFixtureToAddress runs on
            ' fixtures that are already in the project.
            Core.Session.Project.AddObjects(V3DObjects)
         End If

         Core.Session.Project.FixturePatchManager.ResetAskAgain()

         For i As Integer = 0 To PatchedFixtures.Count - 1
            Dim LFixture As V3D.Objects.TFixture = PatchedFixtures(i)
            Dim LAddr As TDMXAddress = PatchedAddresses(i)
            If LAddr Is Nothing Then LAddr = New TDMXAddress(0, 1)
            Core.Session.Project.FixturePatchManager.PatchFixtureToAddress(LFixture, LAddr, True)
         Next

         Core.Session.Project.FixturePatchManager.ResetAskAgain()

         ' One group per distinct object name, for example three fixtures named "Spot" give one
         ' group "All Spot" with three members.
         For Each FixtureList In V3DObjectsByName.Values
            If FixtureList.Count > 0 Then
               Dim GroupName As String = "All " & FixtureList(0).Name

               Dim Group As TSelectionGroup = TSelectionGroup.CreateGroupFromFixtures(FixtureList)
               Group.Name = GroupName
               Group.UpdateSubFixtures()
               Core.Session.Project.SelectionGroups.Add(Group)

            End If

         Next

         ' Change events are raised once, after all fixtures, patches and groups are in place.
         TEvent.Raise_DoPatchWasChanged(Nothing)
         Core.Session.Project.SelectionGroup_CreateHirachie()
         TEvent.Raise_AfterSelectionGroupListChanged(Me)
         Core.Session.Project.UpdateLayerHierachy()
         TEvent.Raise_RefreshLayerWindow(Me)
         Finally
            ThreadSync.ResumeThread_All()
         End Try

      End Sub

      ''' <summary>
      ''' Turns a glTF node matrix into position in centimetres, scale and rotation on the object.
      ''' Multiplying by Scaling(1, 1, -1) negates the Z column, so a translation of (1, 2, 3)
      ''' metres becomes a position of (100, 200, -300).
      ''' </summary>
      Private Sub SetNodeMatrix(Fix As V3D.Objects.TNullObject, matrix As SlimDX.Matrix)
         Dim LMatrix As SlimDX.Matrix = matrix * SlimDX.Matrix.Scaling(1, 1, -1)
         'Scale to cm
         Dim vPosition As New SlimDX.Vector3
         Dim qRotation As New SlimDX.Quaternion
         Dim vScaling As New SlimDX.Vector3

         ConvertFromGLTF(vPosition, qRotation, vScaling, LMatrix)

         Fix.Position = New SlimDX.Vector3(vPosition.X * 100, vPosition.Y * 100, vPosition.Z * 100)
         Fix.Scale = New SlimDX.Vector3(vScaling.X, vScaling.Y, vScaling.Z)
         Fix.Rotation = New V3D.Defines.Rotation(qRotation)


         ' Fixtures always get unit scale whatever the matrix scale, and their X rotation is
         ' turned by a further 180 degrees.
         If TypeOf Fix Is V3D.Objects.TFixture Then
            Fix.Scale = New SlimDX.Vector3(1)
            Fix.Rotation_X += 180.0
         End If

         ' A NaN position falls back to the origin and a NaN rotation to the default Rotation.
         If MyHelper.VectorIsNAN(Fix.Position) Then
            Fix.Position = New SlimDX.Vector3
         End If
         If MyHelper.VectorIsNAN(New SlimDX.Vector3(Fix.Rotation_X, Fix.Rotation_Y, Fix.Rotation_Z)) Then
            Fix.Rotation = New Rotation()
         End If

      End Sub

      ''' <summary>
      ''' Decomposes a row-major matrix: translation from the fourth row, scale from the row
      ''' lengths, rotation from the upper 3x3 after dividing each row by its scale. Rows (2,0,0),
      ''' (0,3,0), (0,0,4) give scale (2, 3, 4) and an identity rotation.
      ''' </summary>
      Private Sub ConvertFromGLTF(ByRef vPosition As SlimDX.Vector3, ByRef qRotation As SlimDX.Quaternion, ByRef vScaling As SlimDX.Vector3, matrix As SlimDX.Matrix)
         ' Get the translation (easy)
         vPosition.X = matrix.M41
         vPosition.Y = matrix.M42
         vPosition.Z = matrix.M43

         ' Scaling is the length of the rows (remember we're row-major)
         vScaling.X = New SlimDX.Vector3(matrix.M11, matrix.M12, matrix.M13).Length()
         vScaling.Y = New SlimDX.Vector3(matrix.M21, matrix.M22, matrix.M23).Length()
         vScaling.Z = New SlimDX.Vector3(matrix.M31, matrix.M32, matrix.M33).Length()

         ' If the determinant is negative, we need to invert one scale
         Dim Det As Double = (matrix.M11 * matrix.M22 * matrix.M33) + (matrix.M21 * matrix.M32 * matrix.M13) + (matrix.M31 * matrix.M12 * matrix.M23) - (matrix.M31 * matrix.M22 * matrix.M13) - (matrix.M21 * matrix.M12 * matrix.M33) - (matrix.M11 * matrix.M32 * matrix.M23)
         If Det < 0 Then
            vScaling.X = -vScaling.X
         End If

         ' Scale the rotation part 
         matrix.M11 = matrix.M11 / vScaling.X
         matrix.M21 = matrix.M21 / vScaling.Y
         matrix.M31 = matrix.M31 / vScaling.Z

         matrix.M12 = matrix.M12 / vScaling.X
         matrix.M22 = matrix.M22 / vScaling.Y
         matrix.M32 = matrix.M32 / vScaling.Z

         matrix.M13 = matrix.M13 / vScaling.X
         matrix.M23 = matrix.M23 / vScaling.Y
         matrix.M33 = matrix.M33 / vScaling.Z

         ' Create quaternion from rotation matrix
         qRotation = SlimDX.Quaternion.RotationMatrix(matrix)

      End Sub

   End Class
End Namespace

Namespace CaptureglTFImport
   Public Class Accessor
      Public Property bufferView As Int32
      Public Property componentType As Int32
      Public Property type As String
      Public Property count As Int32
      Public Property min As List(Of Double)
      Public Property max As List(Of Double)
   End Class

   ''' <summary>
   ''' Node-level CAPTURE_model extension; unlike the asset-level CAPTUREModel it carries the
   ''' fixture.
   ''' </summary>
   Public Class CAPTUREModel2
      Public Property identifier As String
      Public Property fixture As Fixture
   End Class

   Public Class Extensions2
      Public Property CAPTURE_model As CAPTUREModel2
   End Class

   ''' <summary>
   ''' A glTF node; when matrix is present it is used instead of translation, rotation and scale.
   ''' </summary>
   Public Class Node
      Public Property mesh As Int32
      Public Property matrix As List(Of Double)
      Public Property translation As List(Of Double)
      Public Property rotation As List(Of Double)
      Public Property scale As List(Of Double)
      Public Property extensions As Extensions2

      ''' <summary>
      ''' Without a matrix, scale, rotation and translation are multiplied in that order for row
      ''' vectors, so scale 2 with translation (1, 0, 0) maps point (1, 0, 0) to (3, 0, 0). Missing
      ''' parts stay identity.
      ''' </summary>
      Public Function GetNodeMatrix() As SlimDX.Matrix
         Dim EMatrix As SlimDX.Matrix = SlimDX.Matrix.Identity

         If matrix Is Nothing Then
            ' Without a matrix the node gives optional translation, rotation (x, y, z, w) and scale.
            If scale IsNot Nothing Then
               EMatrix = EMatrix * SlimDX.Matrix.Scaling(CSng(scale(0)), CSng(scale(1)), CSng(scale(2)))
            End If
            If rotation IsNot Nothing Then
               EMatrix = EMatrix * SlimDX.Matrix.RotationQuaternion(New SlimDX.Quaternion(CSng(rotation(0)), CSng(rotation(1)), CSng(rotation(2)), CSng(rotation(3))))
            End If
            If translation IsNot Nothing Then
               EMatrix = EMatrix * SlimDX.Matrix.Translation(New SlimDX.Vector3(CSng(translation(0)), CSng(translation(1)), CSng(translation(2))))
            End If
            Return EMatrix
         End If

         Dim Counter As Integer = 0


         ' glTF stores the matrix as a column-major list; reading it row by row gives the
         ' row-vector form SlimDX uses, with elements 12 to 14 landing in M41 to M43. Entries
         ' beyond the list's length keep their identity values.
         For i As Integer = 0 To 3
            For j As Integer = 0 To 3
               If Counter < matrix.Count Then
                  EMatrix(i, j) = matrix(Counter)
               End If
               Counter += 1

            Next
         Next
         Return EMatrix
      End Function
   End Class

   Public Class Scene
      Public Property nodes As List(Of Int32)
   End Class

End Namespace
#Region "Captur Model Classes"
Namespace CaptureglTFImport
   ''' <summary>
   ''' Asset-level data; its extension holds only an identifier, no fixture.
   ''' </summary>
   Public Class Asset
      Public Property generator As String
      Public Property version As String
      Public Property extensions As Extensions
   End Class

   Public Class BufferView
      Public Property buffer As Int32
      Public Property byteLength As Int32
      Public Property byteOffset As Int32?
      Public Property byteStride As Int32?
   End Class

   Public Class Buffer
      Public Property uri As String
      Public Property byteLength As Int32
   End Class

   Public Class CAPTUREModel
      Public Property identifier As String
   End Class

   Public Class Extensions
      Public Property CAPTURE_model As CAPTUREModel
   End Class

   Public Class Attributes
      Public Property POSITION As Int32
      Public Property NORMAL As Int32
   End Class

   Public Class Primitive
      Public Property indices As Int32
      Public Property material As Int32
      Public Property attributes As Attributes
   End Class

   Public Class Mesh
      Public Property primitives As List(Of Primitive)
   End Class

   Public Class PbrMetallicRoughness
      Public Property roughnessFactor As Double
      Public Property baseColorFactor As List(Of Double)
      Public Property metallicFactor As Double
   End Class

   Public Class Material
      Public Property name As String
      Public Property doubleSided As Boolean
      Public Property pbrMetallicRoughness As PbrMetallicRoughness
   End Class

   ''' <summary>
   ''' One DMX patch entry; universe and channel form the address, and name with channel_count form
   ''' part of the match key.
   ''' </summary>
   Public Class Patch
      Public Property name As String
      Public Property atlabase_identifier As String
      Public Property channel_count As Int32
      Public Property universe As Int32
      Public Property channel As Int32
   End Class

   Public Class Fixture
      Public Property manufacturer As String
      Public Property name As String
      Public Property atlabase_identifier As String
      Public Property is_dimmer As Boolean
      Public Property circuit As String
      Public Property patch As List(Of Patch)
      ''' <summary>
      ''' Filled by ImportPatch from the owning node, not from the fixture's own JSON.
      ''' </summary>
      Public Matrix As SlimDX.Matrix

      ''' <summary>
      ''' Manufacturer "Maker", name "Spot" and first patch "Mode 1" with 12 channels give "Maker
      ''' Spot Mode 1 12ch"; without patches the key ends in a trailing space.
      ''' </summary>
      Public Function GetMatchingKey() As String
         Dim LM As String = ""
         If Me.patch IsNot Nothing Then
            If Me.patch.Count > 0 Then
               LM = patch(0).name & " " & patch(0).channel_count & "ch"
            End If
         End If
         Return manufacturer & " " & Me.name & " " & LM
      End Function
   End Class


End Namespace
#End Region

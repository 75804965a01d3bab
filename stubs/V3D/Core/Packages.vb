' Plain stand-in for the engine's asset packages (TPackageFile, PackageInfo), library drag data
' and the model importer. A package this stand-in writes is a zip archive holding package.xml
' (the package info), objects.xml or material.xml, and the files put into TempPath (e.g.
' thumb.png); it reads those back. Packages of the real engine cannot be read without the engine:
' those calls say so with an exception (the object import and the package info with a line in the
' command log, handing back no objects and a blank info). 3D model and animation files are read by
' the AssimpNetter package.
Imports System.IO
Imports System.Globalization
Imports System.Xml

Namespace V3D
    Partial Public Class PackageInfo
        Public Property PackageType As PackageType = PackageType.Object
        Public Property AssetName As String = ""
        Public Property AssetManufacturer As String = ""
        Public Property LibraryGUID As String = ""
        Public Property CarallonId As String = ""
    End Class

    Partial Public Class TPackageFile
        Public Sub New(ByVal engine As TV3DEngine)
            Me.Engine = engine
        End Sub

        Public ReadOnly Property Engine As TV3DEngine
        Public Property PackageInfo As PackageInfo = New PackageInfo()

        Private _tempPath As DirectoryInfo

        ''' <summary>A folder whose files are packed with the package (created on first use).</summary>
        Public ReadOnly Property TempPath As DirectoryInfo
            Get
                If _tempPath Is Nothing Then
                    _tempPath = New DirectoryInfo(Path.Combine(Path.GetTempPath(), "V3DPackage_" & Guid.NewGuid().ToString("N")))
                    _tempPath.Create()
                End If
                Return _tempPath
            End Get
        End Property

        ''' <summary>Writes the objects (a TNullObject or a list of them, with their children) as a package.</summary>
        Public Sub ExportObject(ByVal objects As Object, ByVal fileName As String, ByVal asAsset As Boolean)
            Dim list As New List(Of Global.V3D.Objects.TNullObject)
            If TypeOf objects Is Global.V3D.Objects.TNullObject Then
                list.Add(DirectCast(objects, Global.V3D.Objects.TNullObject))
            Else
                list.AddRange(DirectCast(objects, IEnumerable).OfType(Of Global.V3D.Objects.TNullObject)())
            End If
            Dim doc As New XmlDocument()
            Dim root = doc.AppendChild(doc.CreateElement("Objects"))
            For Each top In list
                Dim tree As New List(Of Global.V3D.Objects.TNullObject)
                top.GetAllChildsRecursive(tree, True)
                For Each o In tree
                    Dim n = SceneXml.WriteObject(doc, o)
                    If o Is top Then n.SetAttribute("Parent", Guid.Empty.ToString())
                    root.AppendChild(n)
                Next
            Next
            WritePackage(fileName, "objects.xml", doc)
        End Sub

        ''' <summary>The objects of a package written by ExportObject, with new GUIDs and without the layer of the
        ''' project they came from (AddObjects puts them on the active layer); none (and a line
        ''' in the command log) when the file is not such a package.</summary>
        Public Function ImportObjectFromFile(ByVal fileName As String, ByVal keepGuids As Boolean) As List(Of Global.V3D.Objects.TNullObject)
            Dim all As New List(Of Global.V3D.Objects.TNullObject)
            Dim doc = ReadEntryOrLog(fileName, "objects.xml")
            If doc Is Nothing Then Return all
            For Each n As XmlElement In doc.SelectNodes("/Objects/Object")
                Dim o = SceneXml.ReadObject(n)
                If o IsNot Nothing Then all.Add(o)
            Next
            Dim byGuid = all.ToDictionary(Function(o) o.GUID)
            For Each n As XmlElement In doc.SelectNodes("/Objects/Object")
                SceneXml.ReadLinks(n, Function(g) If(byGuid.ContainsKey(g), byGuid(g), Nothing))
            Next
            For Each o In all
                Dim p As Global.V3D.Objects.TNullObject = Nothing
                If byGuid.TryGetValue(o.ParentObjectGUID, p) Then o.ParentObject = p Else o.ParentObjectGUID = Guid.Empty
                o.LayerGUID = Guid.Empty
                If Engine IsNot Nothing Then o.Init(Engine)
            Next
            If Not keepGuids Then
                For Each o In all
                    o.GUID = Guid.NewGuid()
                Next
                For Each o In all
                    If o.ParentObject IsNot Nothing Then o.ParentObjectGUID = o.ParentObject.GUID
                Next
            End If
            Return all.Where(Function(o) o.ParentObject Is Nothing).ToList()
        End Function

        ''' <summary>Writes a material's settings as a package (its textures by their files, as the project does).</summary>
        Public Sub ExportMaterialToPackage(ByVal material As IMaterial, ByVal fileName As String)
            Dim doc As New XmlDocument()
            Dim e = doc.CreateElement("Material")
            doc.AppendChild(e)
            e.SetAttribute("Type", material.GetType().AssemblyQualifiedName)
            e.SetAttribute("Name", material.Name)
            Dim pbr = TryCast(material, TPBRMaterial)
            If pbr IsNot Nothing Then
                Dim inv = CultureInfo.InvariantCulture
                e.SetAttribute("DiffuseColor", pbr.DiffuseColor.ToArgb().ToString(inv))
                e.SetAttribute("UOffset", pbr.UOffset.ToString("R", inv))
                e.SetAttribute("VOffset", pbr.VOffset.ToString("R", inv))
                e.SetAttribute("UScale", pbr.UScale.ToString("R", inv))
                e.SetAttribute("VScale", pbr.VScale.ToString("R", inv))
                e.SetAttribute("RoughnessOffset", pbr.RoughnessOffset.ToString("R", inv))
                e.SetAttribute("MappingMode", pbr.MappingMode.ToString())
                e.SetAttribute("InvertNormal", pbr.InvertNormal.ToString())
            End If
            SceneXml.WriteSettings(e, material, False)
            WritePackage(fileName, "material.xml", doc)
        End Sub

        ''' <summary>The material of a package written by ExportMaterialToPackage; Nothing (and a line in
        ''' the command log) when the file is not such a package.</summary>
        Public Function ImportMaterialFromPackage(ByVal file As FileInfo) As IMaterial
            Dim doc = ReadEntryOrLog(file.FullName, "material.xml")
            If doc Is Nothing Then Return Nothing
            Dim e = doc.DocumentElement
            Dim t = Type.GetType(e.GetAttribute("Type"), False)
            Dim m As IMaterial = If(t IsNot Nothing AndAlso GetType(IMaterial).IsAssignableFrom(t), DirectCast(Activator.CreateInstance(t), IMaterial), New TPBRMaterial())
            m.Name = e.GetAttribute("Name")
            Dim pbr = TryCast(m, TPBRMaterial)
            If pbr IsNot Nothing AndAlso e.HasAttribute("DiffuseColor") Then
                Dim inv = CultureInfo.InvariantCulture
                pbr.DiffuseColor = Color.FromArgb(Integer.Parse(e.GetAttribute("DiffuseColor"), inv))
                pbr.UOffset = Single.Parse(e.GetAttribute("UOffset"), inv)
                pbr.VOffset = Single.Parse(e.GetAttribute("VOffset"), inv)
                pbr.UScale = Single.Parse(e.GetAttribute("UScale"), inv)
                pbr.VScale = Single.Parse(e.GetAttribute("VScale"), inv)
                pbr.RoughnessOffset = Single.Parse(e.GetAttribute("RoughnessOffset"), inv)
                [Enum].TryParse(e.GetAttribute("MappingMode"), pbr.MappingMode)
                pbr.InvertNormal = Boolean.Parse(e.GetAttribute("InvertNormal"))
            End If
            SceneXml.ReadSettings(e, m)
            If Engine IsNot Nothing Then m.Init(Engine)
            Return m
        End Function

        ''' <summary>The package info of a package file (with the thumbnail check when wanted: no effect here);
        ''' a blank one (and a line in the command log) when the file is not such a package.</summary>
        Public Shared Function ReadPackageInfoFromFile(ByVal fileName As String, ByVal withThumbnail As Boolean) As PackageInfo
            Dim info As New PackageInfo()
            Dim doc = ReadEntryOrLog(fileName, "package.xml")
            If doc Is Nothing Then Return info
            Dim e = doc.DocumentElement
            [Enum].TryParse(e.GetAttribute("PackageType"), info.PackageType)
            info.AssetName = e.GetAttribute("AssetName")
            info.AssetManufacturer = e.GetAttribute("AssetManufacturer")
            info.LibraryGUID = e.GetAttribute("LibraryGUID")
            info.CarallonId = e.GetAttribute("CarallonId")
            Return info
        End Function

        ''' <summary>The package's thumb.png, or Nothing when it has none.</summary>
        ''' <summary>The package's thumbnail; Nothing when it has none or the file is not a package.</summary>
        Public Shared Function GetThumbnailFromPackageFile(ByVal fileName As String) As Image
            Try
                Using zip = OpenPackage(fileName)
                    Dim entry = CObj(zip).GetEntry("thumb.png")
                    If entry Is Nothing Then Return Nothing
                    Using s As Stream = entry.Open(), ms As New MemoryStream()
                        s.CopyTo(ms)
                        ms.Position = 0
                        Return New Bitmap(Image.FromStream(ms))
                    End Using
                End Using
            Catch ex As InvalidDataException
                Return Nothing
            End Try
        End Function

        Private Sub WritePackage(ByVal fileName As String, ByVal contentName As String, ByVal content As XmlDocument)
            Dim info As New XmlDocument()
            Dim e = info.CreateElement("Package")
            info.AppendChild(e)
            e.SetAttribute("PackageType", PackageInfo.PackageType.ToString())
            e.SetAttribute("AssetName", PackageInfo.AssetName)
            e.SetAttribute("AssetManufacturer", PackageInfo.AssetManufacturer)
            e.SetAttribute("LibraryGUID", PackageInfo.LibraryGUID)
            e.SetAttribute("CarallonId", PackageInfo.CarallonId)
            If File.Exists(fileName) Then File.Delete(fileName)
            Using zip = Global.V3D.Zip.Create(fileName)
                Using s As Stream = CObj(zip).CreateEntry("package.xml").Open()
                    info.Save(s)
                End Using
                Using s As Stream = CObj(zip).CreateEntry(contentName).Open()
                    content.Save(s)
                End Using
                If _tempPath IsNot Nothing AndAlso _tempPath.Exists Then
                    For Each f In _tempPath.GetFiles()
                        Global.V3D.Zip.CreateEntryFromFile(zip, f.FullName, f.Name)
                    Next
                End If
            End Using
        End Sub

        ''' <summary>ReadEntry; Nothing, and a line in the command log, when the file is not such a package.</summary>
        Private Shared Function ReadEntryOrLog(ByVal fileName As String, ByVal entryName As String) As XmlDocument
            Try
                Return ReadEntry(fileName, entryName)
            Catch ex As InvalidDataException
                Global.Rentelin.Shared.TCommand.Do(Global.Rentelin.Shared.TCommand.TCommandTypes.Error, ex.Message, fileName)
                Return Nothing
            End Try
        End Function

        Private Shared Function OpenPackage(ByVal fileName As String) As IDisposable
            Try
                Return Global.V3D.Zip.OpenRead(fileName)
            Catch ex As InvalidDataException
                Throw New InvalidDataException("'" & Path.GetFileName(fileName) & "' is not a package this engine stand-in can read.", ex)
            End Try
        End Function

        Private Shared Function ReadEntry(ByVal fileName As String, ByVal entryName As String) As XmlDocument
            Using zip = OpenPackage(fileName)
                Dim entry = CObj(zip).GetEntry(entryName)
                If entry Is Nothing Then Throw New InvalidDataException("'" & Path.GetFileName(fileName) & "' has no " & entryName & ": it was not written by this engine stand-in, which cannot read it.")
                Dim doc As New XmlDocument()
                Using s As Stream = entry.Open()
                    doc.Load(s)
                End Using
                Return doc
            End Using
        End Function
    End Class

    ''' <summary>What is dragged out of the asset library.</summary>
    Partial Public Class TLibraryDragObject
        Public Property Name As String = ""
        Public Property FileToDrop As FileInfo
        Public Property ModeIndex As Integer
        Public Property RevisionDate As Date
    End Class

    ''' <summary>Imports animations; the file is read by AssimpNetter (also for TProject.Import3DModel).</summary>
    Partial Public Class TAssimpImporter
        Public Sub Init(ByVal engine As TV3DEngine, ByVal flipNormals As Boolean, ByVal optimize As Boolean)
        End Sub

        ''' <summary>A file that holds an animation becomes the target's AnimationFile; else the error
        ''' is logged and the target is left as it is.</summary>
        Public Sub ImportAnimationFromFile(ByVal fileName As String, ByVal target As TBoneAnimation)
            Dim scene = ReadScene(fileName)
            If scene Is Nothing Then Return
            If Not scene.HasAnimations Then
                Global.Rentelin.Shared.TCommand.Do(Global.Rentelin.Shared.TCommand.TCommandTypes.Error, "The file holds no animation.", fileName)
                Return
            End If
            target.AnimationFile = fileName
        End Sub

        ''' <summary>The file's scene; Nothing, with the error logged, when the file can't be read.</summary>
        Friend Shared Function ReadScene(ByVal fileName As String) As Assimp.Scene
            Try
                Using context As New Assimp.AssimpContext()
                    Return context.ImportFile(fileName)
                End Using
            Catch ex As Assimp.AssimpException
                Global.Rentelin.Shared.TCommand.Do(Global.Rentelin.Shared.TCommand.TCommandTypes.Error, "The 3D file can't be read: " & ex.Message, fileName)
                Return Nothing
            End Try
        End Function
    End Class
End Namespace

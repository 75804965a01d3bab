' Plain stand-in for the rest of the engine's core: thread pausing (ThreadSync), zip and value
' helpers (Util), the list chooser dialog, HSV colours and the fixture template generator, and a
' few object settings.
Imports System.IO
Imports System.Threading

Namespace V3D
    ''' <summary>Pauses and resumes the engine's 3D and control threads. The stand-in runs no threads
    ''' of its own: it counts the pauses, so callers can see whether a thread would be paused.</summary>
    Public Class ThreadSync
        Private Sub New()
        End Sub

        Private Shared _pause3D, _pauseControl As Integer

        Public Shared ReadOnly Property Is3DPaused As Boolean
            Get
                Return _pause3D > 0
            End Get
        End Property

        Public Shared ReadOnly Property IsControlPaused As Boolean
            Get
                Return _pauseControl > 0
            End Get
        End Property

        Public Shared Sub Reset()
            _pause3D = 0
            _pauseControl = 0
        End Sub

        Public Shared Sub PauseThread_3D_Only()
            Interlocked.Increment(_pause3D)
        End Sub

        Public Shared Sub ResumeThread_3D_Only()
            If Interlocked.Decrement(_pause3D) < 0 Then Interlocked.Exchange(_pause3D, 0)
        End Sub

        Public Shared Sub PauseThread_Control_Only()
            Interlocked.Increment(_pauseControl)
        End Sub

        Public Shared Sub ResumeThread_Control_Only()
            If Interlocked.Decrement(_pauseControl) < 0 Then Interlocked.Exchange(_pauseControl, 0)
        End Sub

        Public Shared Sub PauseThread_All()
            PauseThread_3D_Only()
            PauseThread_Control_Only()
        End Sub

        Public Shared Sub ResumeThread_All()
            ResumeThread_3D_Only()
            ResumeThread_Control_Only()
        End Sub
    End Class

    ''' <summary>Zip archives of folders, and small value helpers.</summary>
    Public Class Util
        Private Sub New()
        End Sub

        ''' <summary>Packs the folder's contents into a new zip archive.</summary>
        Public Shared Sub SaveZip(ByVal zipFileName As String, ByVal folder As DirectoryInfo)
            If File.Exists(zipFileName) Then File.Delete(zipFileName)
            Zip.CreateFromDirectory(folder.FullName, zipFileName)
        End Sub

        ''' <summary>Unpacks the archive into the folder, replacing files that are there. A file that is
        ''' not a zip archive unpacks nothing: the caller finds no project in the folder and says so.</summary>
        Public Shared Sub UnZip(ByVal zipFileName As String, ByVal folder As DirectoryInfo)
            folder.Create()
            Dim root = folder.FullName.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            Dim archive As IDisposable
            Try
                archive = Zip.OpenRead(zipFileName)
            Catch ex As InvalidDataException
                Return
            End Try
            Using archive
                For Each entry As Object In CObj(archive).Entries
                    Dim target = Path.GetFullPath(Path.Combine(root, CStr(entry.FullName)))
                    If Not target.StartsWith(root, StringComparison.OrdinalIgnoreCase) Then Continue For
                    If CStr(entry.Name) = "" Then
                        Directory.CreateDirectory(target)
                    Else
                        Directory.CreateDirectory(Path.GetDirectoryName(target))
                        Zip.ExtractToFile(entry, target)
                    End If
                Next
            End Using
        End Sub

        ''' <summary>True when the file is a zip archive whose entries can all be read.</summary>
        Public Shared Function CheckZip(ByVal zipFileName As String) As Boolean
            Try
                Using archive As IDisposable = Zip.OpenRead(zipFileName)
                    For Each entry As Object In CObj(archive).Entries
                        Using s As Stream = entry.Open()
                            s.CopyTo(Stream.Null)
                        End Using
                    Next
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>value limited to [min, max].</summary>
        Public Shared Function MinMax(ByVal value As Single, ByVal min As Single, ByVal max As Single) As Single
            Return Math.Max(min, Math.Min(max, value))
        End Function

        ''' <summary>Disposes the object when it can be disposed and sets the reference to Nothing.</summary>
        Public Shared Sub FreeObject(Of T As Class)(ByRef obj As T)
            Dim d = TryCast(obj, IDisposable)
            If d IsNot Nothing Then d.Dispose()
            obj = Nothing
        End Sub
    End Class

    ''' <summary>The framework's zip classes (System.IO.Compression), reached by reflection because
    ''' this library does not reference that assembly. Archives are handled as Object.</summary>
    Friend NotInheritable Class Zip
        Private Const FileSystemAsm As String = ", System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"
        Private Shared ReadOnly ZipFileType As Type = Type.GetType("System.IO.Compression.ZipFile" & FileSystemAsm, True)
        Private Shared ReadOnly ExtensionsType As Type = Type.GetType("System.IO.Compression.ZipFileExtensions" & FileSystemAsm, True)

        Private Sub New()
        End Sub

        Private Shared Function CallShared(ByVal t As Type, ByVal name As String, ParamArray args As Object()) As Object
            Dim types = args.Select(Function(a) a.GetType()).ToArray()
            Dim m = t.GetMethods().First(Function(mi) mi.Name = name AndAlso mi.GetParameters().Length = args.Length AndAlso
                                             mi.GetParameters().Select(Function(p, i) p.ParameterType.IsAssignableFrom(types(i)) OrElse (p.ParameterType.IsEnum AndAlso types(i) Is GetType(Integer))).All(Function(ok) ok))
            Try
                Return m.Invoke(Nothing, args)
            Catch ex As Reflection.TargetInvocationException
                Throw ex.InnerException
            End Try
        End Function

        ''' <summary>A ZipArchive to read; dispose it after use.</summary>
        Public Shared Function OpenRead(ByVal fileName As String) As IDisposable
            Return DirectCast(CallShared(ZipFileType, "OpenRead", fileName), IDisposable)
        End Function

        ''' <summary>A new, empty ZipArchive to write (ZipArchiveMode.Create); dispose it to finish.</summary>
        Public Shared Function Create(ByVal fileName As String) As IDisposable
            Return DirectCast(CallShared(ZipFileType, "Open", fileName, 1), IDisposable)
        End Function

        Public Shared Sub CreateFromDirectory(ByVal folder As String, ByVal fileName As String)
            CallShared(ZipFileType, "CreateFromDirectory", folder, fileName)
        End Sub

        Public Shared Sub ExtractToFile(ByVal entry As Object, ByVal target As String)
            CallShared(ExtensionsType, "ExtractToFile", entry, target, True)
        End Sub

        Public Shared Sub CreateEntryFromFile(ByVal archive As Object, ByVal file As String, ByVal name As String)
            CallShared(ExtensionsType, "CreateEntryFromFile", archive, file, name)
        End Sub
    End Class

    ''' <summary>A dialog to choose one item of a list.</summary>
    Partial Public Class frmChooseFromListBox
        Public ReadOnly ListBox1 As New ListBox()

        Public Sub New()
            Text = "Choose"
            ClientSize = New Size(300, 260)
            StartPosition = FormStartPosition.CenterParent
            Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
            ListBox1.Dock = DockStyle.Fill
            AddHandler ListBox1.DoubleClick, Sub() If ListBox1.SelectedItem IsNot Nothing Then DialogResult = DialogResult.OK
            Controls.Add(ListBox1)
            Controls.Add(ok)
            AcceptButton = ok
        End Sub
    End Class
End Namespace

Namespace V3D.Objects
    Partial Public Class TAtmosphere
        Public Property BlurryCubemap As Boolean
        ''' <summary>Panorama picture for the sky (file name).</summary>
        Public Property CustomMap_Selector As String = ""
        Public Property SunAzimut As Single
    End Class

    Partial Public Class TNullObject
        ''' <summary>Puts the object (and its children when withChilds) on the layer.</summary>
        Public Sub MoveToLayer(ByVal layer As TLayer, ByVal withChilds As Boolean)
            Me.Layer = layer
            If withChilds Then
                For Each c In Childs
                    c.MoveToLayer(layer, True)
                Next
            End If
        End Sub
    End Class
End Namespace

Namespace V3D
    Partial Public Class TTerrainLayer
        Public Property Roughness As Single
    End Class

    Partial Public Class TProject
        Public ReadOnly Property Tracker As New List(Of TBasePositionObjectTracker)
        Public ReadOnly Property Camera As New List(Of TBasePositionCameraTracker)
    End Class
End Namespace

Namespace Rentelin.V3D
    ''' <summary>A colour as hue (0..360), saturation and brightness (0..1).</summary>
    Partial Public Class HSVColor
        Public Sub New(ByVal c As Color)
            Hue = c.GetHue()
            Dim max = Math.Max(c.R, Math.Max(c.G, c.B)) / 255.0F
            Dim min = Math.Min(c.R, Math.Min(c.G, c.B)) / 255.0F
            Brightness = max
            Saturation = If(max = 0, 0, (max - min) / max)
            Alpha = c.A
        End Sub

        Public Property Hue As Single
        Public Property Saturation As Single
        Public Property Brightness As Single
        Public Property Alpha As Integer = 255

        Public Function ToRGBColor() As Color
            Dim v = Math.Max(0, Math.Min(1, Brightness))
            Dim s = Math.Max(0, Math.Min(1, Saturation))
            Dim h = ((Hue Mod 360) + 360) Mod 360 / 60
            Dim i = CInt(Math.Floor(h)) Mod 6
            Dim f = h - Math.Floor(h)
            Dim p = v * (1 - s), q = v * (1 - s * f), t = v * (1 - s * (1 - f))
            Dim r, g, b As Double
            Select Case i
                Case 0 : r = v : g = t : b = p
                Case 1 : r = q : g = v : b = p
                Case 2 : r = p : g = v : b = t
                Case 3 : r = p : g = q : b = v
                Case 4 : r = t : g = p : b = v
                Case Else : r = v : g = p : b = q
            End Select
            Return Color.FromArgb(Alpha, CInt(r * 255), CInt(g * 255), CInt(b * 255))
        End Function
    End Class

    ''' <summary>Builds fixture templates (moving head, scanner, spot) from model files. The
    ''' engine's model reader is needed for that, which the stand-in does not have: each call says
    ''' so to the user and leaves the fixture as it is (its callers handle no error).</summary>
    Partial Public Class TTemplateGenerator
        Private Const NotAvailable As String = "Fixture templates are not available in this build: the engine's template generator is not here, so the fixture was left as it is."

        Public Shared Sub CreateMovingHeadTemplate(ByVal fixture As Global.V3D.Objects.TFixture, ByVal project As Global.V3D.TProject)
            MessageBox.Show(NotAvailable, "Fixture Templates", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Sub

        Public Shared Sub ImportMovingHeadFromFile(ByVal fixture As Global.V3D.Objects.TFixture, ByVal project As Global.V3D.TProject, ByVal file As FileInfo, ByVal scale As Single)
            MessageBox.Show(NotAvailable, "Fixture Templates", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Sub

        Public Shared Sub ImportScannerFromFile(ByVal fixture As Global.V3D.Objects.TFixture, ByVal project As Global.V3D.TProject, ByVal file As FileInfo, ByVal scale As Single)
            MessageBox.Show(NotAvailable, "Fixture Templates", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Sub

        Public Shared Sub ImportSpotFromFile(ByVal fixture As Global.V3D.Objects.TFixture, ByVal project As Global.V3D.TProject, ByVal file As FileInfo, ByVal scale As Single)
            MessageBox.Show(NotAvailable, "Fixture Templates", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Sub
    End Class
End Namespace

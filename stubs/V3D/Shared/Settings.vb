' Working replacement for the engine's program settings (Globals.GlobalSettings, the setting
' groups, ProjectBrowserInfo): held in memory, loaded from and saved to XML files in the
' application-settings folder.
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Reflection
Imports System.Xml
Imports Rentelin.Shared

Namespace Globals

    Public Class TSetting_Globals
        Public Property CreateProjectFolderOnFirstSave As Boolean = True
        Public Property Flag_SavedOnPreSaveFolder As Boolean
        Public Property MaxDMXUniverses As Integer = 64
        Public Property MaxDMXChannels As Integer = 512
    End Class

    Public Class TSetting_3DEngine
        Public Property CompressTexturesOnImport As Boolean
    End Class

    Public Class TSetting_Network
        ' The network adapter each output protocol sends on, by protocol name.
        Public ReadOnly Property Protocols As New Dictionary(Of String, NetworkInterface)
    End Class

    Partial Public Class TSetting_Programmer
        Public Property DisplayType As DISPLAY_TYPES = DISPLAY_TYPES.FixtureName
        Public Property ProgrammerFixtureIdentType As PROGRAMMER_FIXTURE_ID_TYPES = PROGRAMMER_FIXTURE_ID_TYPES.Identifier
        Public Property DisplayProgrammerGridValues As DISPLAY_PROGRAMMERGRIDVALUES = DISPLAY_PROGRAMMERGRIDVALUES.LOGICAL
        Public Property ShowPhaseInfo As Boolean
        Public Property ClearStoreMarkerAfterCreateScene As Boolean = True
    End Class

    Public Class TSetting_Sequencer
        Public Property TrackHighlighting As Boolean = True
        Public Property GroupTrackNameInTimeline As Boolean
    End Class

    Public Module GlobalSettings

        Private ReadOnly mProtocolNames As String() = {"ArtNet", "sACN"}

        Public ReadOnly Property setting_Globals As New TSetting_Globals
        Public ReadOnly Property setting_3DEngine As New TSetting_3DEngine
        Public ReadOnly Property setting_Network As New TSetting_Network
        Public ReadOnly Property setting_Programmer As New TSetting_Programmer
        Public ReadOnly Property setting_Sequencer As New TSetting_Sequencer

        Private ReadOnly Property SettingsFile As FileInfo
            Get
                Return New FileInfo(Path.Combine(Folders.Path_ApplicationSettings.FullName, "GlobalSettings.xml"))
            End Get
        End Property

        Private Function Groups() As Dictionary(Of String, Object)
            Return New Dictionary(Of String, Object) From {
                {"Globals", setting_Globals}, {"Engine3D", setting_3DEngine}, {"Programmer", setting_Programmer},
                {"Sequencer", setting_Sequencer}}
        End Function

        ' Puts every setting back to its default, then reads the settings file; settings it lacks
        ' keep their defaults.
        Public Sub Load()
            Dim adapters As NetworkInterface() = {}
            Try
                adapters = NetworkInterface.GetAllNetworkInterfaces()
            Catch ex As NetworkInformationException
            End Try
            setting_Network.Protocols.Clear()
            If adapters.Length > 0 Then
                ' The first adapter that is up, as the Network Settings window lists only those.
                Dim first = If(TNetworkTools.GetNetworkInterfaces(True).FirstOrDefault(), adapters(0))
                For Each name In mProtocolNames
                    setting_Network.Protocols(name) = first
                Next
            End If

            For Each g In Groups()
                Dim defaults = Activator.CreateInstance(g.Value.GetType())
                For Each p In SimpleProperties(g.Value)
                    p.SetValue(g.Value, p.GetValue(defaults, Nothing), Nothing)
                Next
            Next

            Dim f = SettingsFile
            If Not f.Exists Then Return
            Dim doc As New XmlDocument
            Try
                doc.Load(f.FullName)
            Catch ex As XmlException
                Return
            End Try
            Dim root = XMLIO.GetNode(doc, "GlobalSettings")
            If root Is Nothing Then Return
            For Each g In Groups()
                Dim n = XMLIO.GetNode(root, g.Key)
                If n Is Nothing Then Continue For
                For Each p In SimpleProperties(g.Value)
                    Dim v As Object = p.GetValue(g.Value, Nothing)
                    XMLIO.GetAttribute(n, p.Name, v)
                    p.SetValue(g.Value, v, Nothing)
                Next
            Next
            Dim net = XMLIO.GetNode(root, "Network")
            If net IsNot Nothing Then
                For Each n As XmlNode In net.ChildNodes
                    Dim name As String = Nothing, id As String = Nothing
                    XMLIO.GetAttribute(n, "Name", name)
                    XMLIO.GetAttribute(n, "Adapter", id)
                    Dim adapter = adapters.FirstOrDefault(Function(a) a.Id = id)
                    If name IsNot Nothing AndAlso adapter IsNot Nothing Then setting_Network.Protocols(name) = adapter
                Next
            End If
        End Sub

        Public Sub Save()
            Dim doc As New XmlDocument
            Dim root = XMLIO.CreateFirstNode(doc, "GlobalSettings")
            For Each g In Groups()
                Dim n = XMLIO.AddNode(root, g.Key)
                For Each p In SimpleProperties(g.Value)
                    XMLIO.AddAttribute(n, p.Name, p.GetValue(g.Value, Nothing))
                Next
            Next
            Dim net = XMLIO.AddNode(root, "Network")
            For Each item In setting_Network.Protocols
                If item.Value Is Nothing Then Continue For
                Dim n = XMLIO.AddNode(net, "Protocol")
                XMLIO.AddAttribute(n, "Name", item.Key)
                XMLIO.AddAttribute(n, "Adapter", item.Value.Id)
            Next
            doc.Save(SettingsFile.FullName)
        End Sub

        Private Function SimpleProperties(o As Object) As IEnumerable(Of PropertyInfo)
            Return o.GetType.GetProperties.Where(Function(p) p.CanWrite AndAlso (p.PropertyType.IsPrimitive OrElse p.PropertyType.IsEnum OrElse p.PropertyType Is GetType(String)))
        End Function

    End Module

    ' The projects opened last, newest first.
    Partial Public Class ProjectBrowserInfo
        Private Const MaxProjects As Integer = 10

        Public Shared ReadOnly Property LastProjects As New List(Of FileInfo)

        Private Shared ReadOnly Property InfoFile As FileInfo
            Get
                Return New FileInfo(Path.Combine(Folders.Path_ApplicationSettings.FullName, "LastProjects.xml"))
            End Get
        End Property

        Public Shared Sub LoadLastProjectInfo()
            LastProjects.Clear()
            Dim f = InfoFile
            If Not f.Exists Then Return
            Dim doc As New XmlDocument
            Try
                doc.Load(f.FullName)
            Catch ex As XmlException
                Return
            End Try
            Dim root = XMLIO.GetNode(doc, "LastProjects")
            If root Is Nothing Then Return
            For Each n As XmlNode In root.ChildNodes
                Dim p As String = Nothing
                XMLIO.GetAttribute(n, "Path", p)
                If Not String.IsNullOrEmpty(p) AndAlso LastProjects.Count < MaxProjects Then LastProjects.Add(New FileInfo(p))
            Next
        End Sub

        ' Puts the project first in the list and saves the list.
        Public Shared Sub AddLastUsedProject(projectFile As FileInfo)
            LastProjects.RemoveAll(Function(x) String.Equals(x.FullName, projectFile.FullName, StringComparison.OrdinalIgnoreCase))
            LastProjects.Insert(0, projectFile)
            If LastProjects.Count > MaxProjects Then LastProjects.RemoveRange(MaxProjects, LastProjects.Count - MaxProjects)
            Dim doc As New XmlDocument
            Dim root = XMLIO.CreateFirstNode(doc, "LastProjects")
            For Each p In LastProjects
                XMLIO.AddAttribute(XMLIO.AddNode(root, "Project"), "Path", p.FullName)
            Next
            doc.Save(InfoFile.FullName)
        End Sub
    End Class

End Namespace

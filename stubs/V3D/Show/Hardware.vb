' Plain stand-in for the engine's show players and hardware, RDM, position trackers, video
' sources, lasers and the debug connections. No device is present: show players keep their
' names and settings and report not connected, polls and searches find nothing, and nothing
' talks to the network.
Imports System.Drawing
Imports Rentelin.Shared

Namespace V3D

#Region "Show players"

    ''' <summary>A show player device. The stand-in never connects.</summary>
    Partial Public Class TBaseShowPlayerHardware
        Private ReadOnly _modules As New List(Of TBaseHardwareModule)

        Public Sub New()
        End Sub

        Public Sub New(project As TProject)
            Me.Project = project
        End Sub

        Public Property Project As TProject
        Public Property Name As String = ""
        Public Property IPAddress As String = ""
        Public Property DeviceLongName As String = ""
        Public Property MuteOutput As Boolean
        ''' <summary>The kind of device; each player type sets its own, a poll reply may set what the device reports.</summary>
        Public Property DeviceType As String = "Show Player"
        Public Property DeviceVersion As String = ""
        Public Property DeviceLabel As String = ""
        Public Property SerialNumber As String = ""

        ''' <summary>True for hardware that is reached over the network; the virtual player is not.</summary>
        Public Overridable ReadOnly Property ConnectableDevice As Boolean
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property Connected As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property HardwareModule As List(Of TBaseHardwareModule)
            Get
                Return _modules
            End Get
        End Property

        ''' <summary>The module of the given type or interface; Nothing, as no module is loaded.</summary>
        Public Function GetModule(t As Type) As Object
            Return _modules.Find(Function(m) t.IsInstanceOfType(m))
        End Function

        ''' <summary>No device can be reached, so the player stays disconnected.</summary>
        Public Sub Connect()
        End Sub

        Public Sub Disconnect()
        End Sub

        Public Sub ReorgModulesAfterChangeConnectionShowPplayer()
        End Sub

        ''' <summary>Searches the network for devices; the stand-in does not search and finds none.</summary>
        Public Function Poll() As List(Of TSN_PollReply)
            Return New List(Of TSN_PollReply)
        End Function

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Partial Public Class TShowPlayer_Virtual
        Public Sub New(project As TProject)
            MyBase.New(project)
            DeviceType = "Virtual"
        End Sub
        Public Overrides ReadOnly Property ConnectableDevice As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Partial Public Class TShowPlayer_vServer4
        Public Sub New(project As TProject)
            MyBase.New(project)
            DeviceType = "vServer"
        End Sub
    End Class

    Partial Public Class TShowPlayer_vNano
        Public Sub New(project As TProject)
            MyBase.New(project)
            DeviceType = "vNano"
        End Sub
    End Class

    Partial Public Class TShowPlayer_LiveController
        Public Sub New(project As TProject)
            MyBase.New(project)
            DeviceType = "Live Controller"
        End Sub
    End Class

    Partial Public Class TShowPlayer_VizKey
        Public Sub New(project As TProject)
            MyBase.New(project)
            DeviceType = "VizKey"
        End Sub
    End Class

    Partial Public Interface IHardwareManager
        ReadOnly Property CurrentDevice As TBaseShowPlayerHardware
        Sub SetCurrentDevice(device As TBaseShowPlayerHardware)
        Sub Save(folder As IO.DirectoryInfo)
        Sub Load(folder As IO.DirectoryInfo)
        Function MissingModulesCount() As Integer
    End Interface

    ''' <summary>Holds the project's current show player and keeps its type and text settings in Controller.xml.</summary>
    Public Class THardwareManager
        Implements IHardwareManager

        Private ReadOnly _project As TProject
        Private _device As TBaseShowPlayerHardware

        Public Sub New(project As TProject)
            _project = project
        End Sub

        Public ReadOnly Property CurrentDevice As TBaseShowPlayerHardware Implements IHardwareManager.CurrentDevice
            Get
                Return _device
            End Get
        End Property

        Public Sub SetCurrentDevice(device As TBaseShowPlayerHardware) Implements IHardwareManager.SetCurrentDevice
            _device = device
        End Sub

        Public Sub Save(folder As IO.DirectoryInfo) Implements IHardwareManager.Save
            Dim doc As New Xml.XmlDocument
            Dim root As Xml.XmlElement = doc.CreateElement("Controller")
            doc.AppendChild(root)
            If _device IsNot Nothing Then
                root.SetAttribute("Type", _device.GetType.FullName)
                For Each p In TextSettings()
                    root.SetAttribute(p.Name, CStr(p.GetValue(_device, Nothing)))
                Next
            End If
            doc.Save(IO.Path.Combine(folder.FullName, "Controller.xml"))
        End Sub

        Public Sub Load(folder As IO.DirectoryInfo) Implements IHardwareManager.Load
            _device = Nothing
            Dim file As String = IO.Path.Combine(folder.FullName, "Controller.xml")
            If Not IO.File.Exists(file) Then Return
            Dim doc As New Xml.XmlDocument
            doc.Load(file)
            If doc.DocumentElement.GetAttribute("Type") = "" Then Return
            Dim t As Type = GetType(TBaseShowPlayerHardware).Assembly.GetType(doc.DocumentElement.GetAttribute("Type"))
            If t Is Nothing OrElse Not t.IsSubclassOf(GetType(TBaseShowPlayerHardware)) Then Return
            _device = CType(Activator.CreateInstance(t, _project), TBaseShowPlayerHardware)
            For Each p In TextSettings()
                If doc.DocumentElement.HasAttribute(p.Name) Then p.SetValue(_device, doc.DocumentElement.GetAttribute(p.Name), Nothing)
            Next
        End Sub

        ''' <summary>The device's texts the settings window edits: its name, IP address and what a poll reports (type, version, label, serial number, long name).</summary>
        Private Shared Function TextSettings() As IEnumerable(Of Reflection.PropertyInfo)
            Return GetType(TBaseShowPlayerHardware).GetProperties().Where(Function(p) p.CanWrite AndAlso p.PropertyType Is GetType(String))
        End Function

        ''' <summary>The licence modules the loaded device needs; every device but the virtual one and VizKey needs Device_Depence2, which is never licensed here.</summary>
        Public Function MissingModulesCount() As Integer Implements IHardwareManager.MissingModulesCount
            If _device Is Nothing OrElse TypeOf _device Is TShowPlayer_Virtual OrElse TypeOf _device Is TShowPlayer_VizKey Then Return 0
            Try
                Return Convert.ToInt32([Enum].Parse(GetType(Globals.Modules), "Device_Depence2"))
            Catch ex As ArgumentException
                Return 1
            End Try
        End Function
    End Class

    Partial Public Interface IHardwareEditorControl
        ReadOnly Property ButtonText As String
        ReadOnly Property Image As Image
    End Interface

    Partial Public Class TBaseHardwareModule
        Public Property UserInterface As IHardwareEditorControl
    End Class

    ''' <summary>The link to a vNano; never connected here.</summary>
    Partial Public Class TLiveConnectionVNano
        Public ReadOnly Property GetSyncroNetDebugInfo As Object
            Get
                Return New With {.Connected = False}
            End Get
        End Property
    End Class

    Partial Public Class TLiveConnectionVServer
        Public ReadOnly Property GetSyncroNetDebugInfo As Object
            Get
                Return New With {.Connected = False}
            End Get
        End Property
    End Class

    ''' <summary>Connection counters for the debugger; all zero, as nothing is connected.</summary>
    Partial Public Class TConnectionDebug
        Public ReadOnly Property OpenConnections As Integer = 0
    End Class

#End Region

#Region "RDM"

    Partial Public Interface IShowPlayerRDMProtocol
        Sub ChangeDeviceLabel(device As TRDMDevice, label As String)
        Sub ChangeDMXAddress(device As TRDMDevice, address As Integer)
        Sub IdentityDevice(device As TRDMDevice, identify As Boolean)
        Sub UpdateSensorValues(device As TRDMDevice)
    End Interface

    ''' <summary>A device found by RDM discovery, with its grid row, property view and sensors.</summary>
    Partial Public Class TRDMDevice
        Public Sub New()
            View_DataGrid = New TRDMView_Datagrid With {.ParentRDMDevice = Me}
            View_PropertyGrid = New TRDMView_PropertyGrid With {.ParentRDMDevice = Me}
        End Sub

        Public Property OnControllerGUID As Guid
        Public Property DeviceLabel As String = ""
        Public Property DMXAddress As Integer = 1
        Public ReadOnly Property View_DataGrid As TRDMView_Datagrid
        Public ReadOnly Property View_PropertyGrid As TRDMView_PropertyGrid
        Public ReadOnly Property SensorList As New List(Of TRDMSensor)
    End Class

    Partial Public Class TRDMSensor
        Public Property ParentDevice As TRDMDevice
        Public Property Name As String = ""
        Public Property Value As Integer
    End Class

    Partial Public Class TRDMView_Datagrid
        Public Property ParentRDMDevice As TRDMDevice
        Public Property Identify As Boolean
    End Class

    ''' <summary>The property grid view of an RDM device.</summary>
    Public Class TRDMView_PropertyGrid
        Public Property ParentRDMDevice As TRDMDevice
    End Class

#End Region

#Region "Position trackers"

    Partial Public Class TBasePositionObjectTracker
        Public Property Name As String = ""
        Public Property IsOutput As Boolean

        Public Overridable Sub Dispose()
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Partial Public Class TBasePositionCameraTracker
        Public Property Name As String = ""
        Public Property IsOutput As Boolean

        Public Overridable Sub Dispose()
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Partial Public Class TSPNetPositionTracker
        Public Property ID As Integer
    End Class

    Partial Public Class TPSNPositionTracker
        Public Property ID As Integer
    End Class

    Partial Public Class TArteaPositionTracker
        Public Property ID As Integer
    End Class

    Partial Public Class TSPNetPositionCamera
        Public Property ID As Integer
    End Class

    Partial Public Class TPSNPositionCamera
        Public Property ID As Integer
    End Class

    Partial Public Class TSPNetPositionInfo
        Public Property TrackerID As Integer
    End Class

    Partial Public Class TPSNPositionInfo
        Public Property TrackerID As Integer
    End Class

    Partial Public Class TSPNetCameraInfo
        Public Property TrackerID As Integer
    End Class

    Partial Public Class TPSNCameraInfo
        Public Property TrackerID As Integer
    End Class

    ''' <summary>A position protocol listener (PSN, SPNet) and the sources it has seen.</summary>
    Partial Public Class TPositionProtocol
        Public Property ProtocolType As PositionProtocolType
        ''' <summary>The cameras and object trackers heard so far (TPSN/TSPNet CameraInfo and PositionInfo); none, as nothing listens.</summary>
        Public ReadOnly Property CameraInfos As New List(Of Object)
        Public ReadOnly Property TrackerInfos As New List(Of Object)
    End Class

    ''' <summary>The position protocols that are listening; none here, nothing listens on the network.</summary>
    Public Class TPositionProtocols
        Public Sub getProtocol(type As PositionProtocolType, ByRef protocol As TPositionProtocol)
            protocol = Nothing
        End Sub
    End Class

    ''' <summary>The engine's external connections.</summary>
    Public Module AllExternalConnections
        Public ReadOnly Property protocol_Position As New TPositionProtocols
    End Module

#End Region

#Region "Video sources"

    Partial Public Class NDI
        Public Enum NDIlib_recv_bandwidth_e
            NDIlib_recv_bandwidth_metadata_only = -10
            NDIlib_recv_bandwidth_audio_only = 10
            NDIlib_recv_bandwidth_lowest = 0
            NDIlib_recv_bandwidth_highest = 100
        End Enum
    End Class

    ''' <summary>A video source; no video is decoded or received.</summary>
    Partial Public Class TBaseVideoSource
        Public Property Name As String = ""
        Public Property TestImage As Boolean
        Public Property PremultipyAlpha As Boolean

        Public Overridable Sub Dispose()
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Partial Public Class TMediaPlayerSource
    End Class

    ''' <summary>An NDI receiver; it never connects, as nothing talks to the network.</summary>
    Partial Public Class TNDISource
        Public Property SourceName As String = ""
        Public Property Bandwidth As NDI.NDIlib_recv_bandwidth_e = NDI.NDIlib_recv_bandwidth_e.NDIlib_recv_bandwidth_highest

        Public ReadOnly Property Connected As Boolean
            Get
                Return False
            End Get
        End Property

        Public Sub Connect()
        End Sub
    End Class

#End Region

#Region "Lasers and DMX matrix"

    Partial Public Class TLaser
        ''' <summary>The number of the laser source the laser's output goes to, as the user types it.</summary>
        Public Property LaserSource As String
        Public Property ScanningAngle As Single = 60
        Public Property ProjectionIntensity As Single = 1
        Public Property ProjectionLineWidth As Single = 1
        Public Property OutputPower As Single = 1
        Public Property InvertX As Boolean
        Public Property InvertY As Boolean
        Public Property MaxBeamBrushFocus As Single = 1
        Public Property BeamBrush As Single
        Public Property SingleDiode As Boolean
    End Class

    Partial Public Class TLaserLink
        Public Property LaserSource As String
    End Class

    ''' <summary>The mapping of a material's pixels to DMX channels.</summary>
    Partial Public Class TMatrixMapping
        Public Sub New(engine As TV3DEngine)
            Me.Engine = engine
        End Sub

        Public Property Engine As TV3DEngine
    End Class

#End Region

#Region "Play lists, scripts, reports"

    ''' <summary>A list of sequences played one after the other.</summary>
    Public Class TPlayList
        Public Property Name As String = "Play List"
        Public ReadOnly Property Items As New List(Of TPlayListItem)

        ''' <summary>The total length of the items' sequences, in seconds.</summary>
        Public Function GetTimeLenght() As Double
            Dim t As Double = 0
            For Each i As TPlayListItem In Items
                t += i.Length
            Next
            Return t
        End Function
    End Class

    Partial Public Class TPlayListItem
        Public Property Sequence As TSequence
        Public Property TimeCode As Globals.TTimeCode

        Public ReadOnly Property SequenceName As String
            Get
                Return If(Sequence Is Nothing, "", Sequence.Name)
            End Get
        End Property

        Public ReadOnly Property Length As Double
            Get
                Return If(Sequence Is Nothing, 0, Sequence.SequenceLenght)
            End Get
        End Property

        Public ReadOnly Property TimecodeStarTime As String
            Get
                Return If(TimeCode Is Nothing, "", TimeCode.ToString)
            End Get
        End Property
    End Class

    Partial Public Class TPlayListEditor
        Public Property PlayList As New TPlayList
    End Class

    Partial Public Class TScript
        Public Property ScripText As String = ""
    End Class

    ''' <summary>A report template for the fixture list export.</summary>
    Partial Public Class TReport_FixtureList
        Public Property Name As String = "Fixture List"
        Public Property GetTemplateFilename As IO.FileInfo
    End Class

#End Region

End Namespace

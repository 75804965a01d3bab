' Plain stand-ins for the engine's online services (Rentelin.Cloud asset library, UpdateCheck,
' the Carallon importers): none is available, nothing talks to the network. The local network
' adapter helpers (TNetworkTools) and the poll reply record (TSN_PollReply) are working.
Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Namespace Rentelin.Cloud.AssetLibrary

    ' The online asset library: not available.
    Public Class AssetLibrary
        ' What the last update changed (always empty).
        Public Shared ReadOnly Property UpdateReport As New List(Of String)

        Public Shared ReadOnly Property ErrorOrCanceled As Boolean
            Get
                Return True
            End Get
        End Property

        ' False: the library is not available.
        Public Shared Function Init(libraryFolder As DirectoryInfo, filesFolder As DirectoryInfo) As Boolean
            Return False
        End Function

        Public Shared Function CheckForUpdates(version As String) As Boolean
            Return False
        End Function

        Public Shared Sub UpdateLibrary()
        End Sub
    End Class

    ' Fixtures loaded from the asset library, by library GUID (the library is not available, so
    ' it stays empty).
    Public Class FixturePool
        Public Shared ReadOnly Property Pool As New Dictionary(Of String, Object)
    End Class

End Namespace

Namespace Rentelin.Shared

    ' The software update service: not available.
    Partial Public Class UpdateCheck
        Public Shared Function CheckIfUpdateAvailable() As Boolean
            Return False
        End Function

        Public Shared Sub StartUpdate()
        End Sub
    End Class

    ' The Carallon fixture import into the asset database: not available; creating it says so.
    Partial Public Class TCarallonImport
        Public Sub New(database As DBEngine, fixturesFolder As DirectoryInfo, manufacturersFile As FileInfo)
            Throw New NotSupportedException(CarallonImporter.NotAvailable)
        End Sub

        Public Property Cancel As Boolean
        Public ReadOnly Property InProgress As Boolean
        Public ReadOnly Property ExportText As String = "Carallon import is not available"
        Public ReadOnly Property ExportCounter As Integer

        Public Sub StartFixtureImport()
        End Sub
    End Class

    ' Single-fixture import from the Carallon library and its photometric export: not available;
    ' the import says so (its caller shows the message) and leaves the fixture as it is; the export
    ' tells the user itself (its caller handles no error) and writes no file. (engine, fixture and
    ' package info are engine objects.)
    Public Class CarallonImporter
        Friend Const NotAvailable As String = "The Carallon fixture library is not available in this build, so nothing was imported."

        Public Shared Sub ImportFixture(importer As Carallon.TImporter, engine As Object, fixtureId As String, fixture As Object, packageInfo As Object)
            Throw New NotSupportedException(NotAvailable)
        End Sub

        Public Shared Sub PhotometricTestExport(fileName As String)
            MessageBox.Show("The Carallon fixture library is not available in this build, so nothing was exported.", "Carallon", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Sub
    End Class

    ' Counts the program's window handles (a Windows diagnostic; nothing to count here).
    Public Class HWndCounter
        Public Shared Function GetWindowHandlesForCurrentProcess(parent As IntPtr) As Integer
            Return 0
        End Function
    End Class

    ' The local network adapters.
    Partial Public Class TNetworkTools
        ' The adapters, only those that are up when onlyUp is True.
        Public Shared Function GetNetworkInterfaces(onlyUp As Boolean) As List(Of NetworkInterface)
            Return NetworkInterface.GetAllNetworkInterfaces().Where(Function(n) Not onlyUp OrElse n.OperationalStatus = OperationalStatus.Up).ToList
        End Function

        ' The adapter's first IPv4 address, or IPAddress.None.
        Public Shared Function GetIPFromAdapter(adapter As NetworkInterface) As IPAddress
            For Each a In adapter.GetIPProperties.UnicastAddresses
                If a.Address.AddressFamily = AddressFamily.InterNetwork Then Return a.Address
            Next
            Return IPAddress.None
        End Function

        ' The subnet mask of the local adapter that has this address (255.255.255.0 if none has).
        Public Shared Function GetLocal_SubNetMask(address As IPAddress) As IPAddress
            For Each n In NetworkInterface.GetAllNetworkInterfaces()
                For Each a In n.GetIPProperties.UnicastAddresses
                    If a.Address.Equals(address) AndAlso a.IPv4Mask IsNot Nothing Then Return a.IPv4Mask
                Next
            Next
            Return IPAddress.Parse("255.255.255.0")
        End Function
    End Class

    ' A show player's answer to a poll.
    Partial Public Class TSN_PollReply
        Public Property SenderIP As String = ""
        Public Property ReceiverIP As String = ""
        Public Property DeviceType As DEVICETYPES
        Public Property DeviceName As String = ""
        Public Property DeviceLongName As String = ""
        Public Property SerialNumber As String = ""
        Public Property FirmwareMajor As Integer
        Public Property FirmwareMinor As Integer
        Public Property BuildNumber As Integer

        Public Overrides Function ToString() As String
            Return DeviceName & " (" & SenderIP & ")"
        End Function
    End Class

End Namespace

Namespace Rentelin.Carallon

    ' The Carallon fixture library reader: not available.
    Partial Public Class TImporter
        Public Sub New(libraryFolder As DirectoryInfo)
        End Sub
    End Class

End Namespace

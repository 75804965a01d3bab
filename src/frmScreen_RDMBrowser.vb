' A form that lists the RDM devices belonging to a chosen show player in a grid, and lets the user
' inspect or edit the selected device and its sensors. Loading a project stores it and refreshes
' the grid. Choosing a player fetches that player's RDM protocol module, and every identify,
' sensor read and setting change is sent through it. Grid rows, property-grid objects and sensors
' each lead back to their owning TRDMDevice, so commands go to the device rather than to the view
' object.
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Base
Imports V3D
Imports Globals
Public Class frmScreen_RDMBrowser

    Private tproject As TProject

    Private ishowPlayerRDMProtocol As IShowPlayerRDMProtocol
    ''' <summary>
    ''' Holds the devices the grid is built from. A refresh shows only those whose OnControllerGUID
    ''' matches the selected player.
    ''' </summary>
    Private dict_Key_To_Datagrid As New Dictionary(Of String, TRDMDevice)
    Private baseShowpalyer As TBaseShowPlayerHardware


    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        AddHandler TEvent.AfterLoadProject, AddressOf AfterLoadProject_Event
    End Sub


    '============================================================================================================
    ' Name:	AfterLoadProject
    ' Date:	30.05.2014
    ' Modified: --.--.----
    ' <Remarks>
    '   Triggig by event. After loading the project
    ' </Remarks>
    '
    '============================================================================================================
    Private Sub AfterLoadProject_Event(ByVal tbaseProject As TBaseProject)
        tproject = tbaseProject

        InitDataGridView()
        UpdateDataGrid()

    End Sub

    Private Sub InitDataGridView()


    End Sub

    Private Sub cmbShowPlayer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbShowPlayer.SelectedIndexChanged
        ' CType returns Nothing when no item is selected, which disables reading and clears the
        ' protocol module.
        baseShowpalyer = CType(cmbShowPlayer.SelectedItem, TBaseShowPlayerHardware)

        If baseShowpalyer IsNot Nothing Then
            ishowPlayerRDMProtocol = DirectCast(baseShowpalyer.GetModule(GetType(IShowPlayerRDMProtocol)), IShowPlayerRDMProtocol)
            btnReadRDMDevices.Enabled = True
        Else
            btnReadRDMDevices.Enabled = False
            ishowPlayerRDMProtocol = Nothing
        End If

        UpdateDataGrid()

    End Sub

    Private Sub UpdateDataGrid()
        Dim lst_Datagrid = New List(Of TRDMView_Datagrid)

        For Each RDMDevice As TRDMDevice In dict_Key_To_Datagrid.Values
            ' A device shows only when its controller GUID equals the GUID of the selected player.
            ' For example, with two devices on player A and one on player B, selecting A gives two
            ' rows.
            If RDMDevice.OnControllerGUID = DirectCast(baseShowpalyer, TBaseShowTime).GUID Then
                lst_Datagrid.Add(RDMDevice.View_DataGrid)
            End If
        Next

        GridView1.ViewCaption = "RDM Devices"
        ' Clearing DataSource before assigning makes the grid drop its old binding and re-read the
        ' new list.
        DataGrid.DataSource = Nothing
        DataGrid.DataSource = lst_Datagrid
    End Sub


    Private Sub GridView1_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        ' The property grid is cleared first, so that a focus change to no row leaves no stale
        ' device shown.
        pgDeviceSettings.SelectedObject = Nothing
        Dim Datagrid_Working As TRDMView_Datagrid = CType(GridView1.GetRow(e.FocusedRowHandle), TRDMView_Datagrid)
        If Datagrid_Working IsNot Nothing Then
            Dim tRDMDevice As TRDMDevice = Datagrid_Working.ParentRDMDevice
            lstSensor.DataSource = Nothing
            lstSensor.DataSource = tRDMDevice.SensorList

            pgDeviceSettings.SelectedObject = tRDMDevice.View_PropertyGrid

        Else
            lstSensor.DataSource = Nothing
        End If
    End Sub

    Private Sub GridView1_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView1.CellValueChanging
        ' Only the Identify column sends a command. Handling CellValueChanging sends it as the
        ' checkbox toggles, before the edit is committed.
        If e.Column.FieldName = "Identify" Then
            Dim Datagrid_Working As TRDMView_Datagrid = CType(GridView1.GetRow(e.RowHandle), TRDMView_Datagrid)

            If Datagrid_Working IsNot Nothing Then
                Dim tRDMDevice As TRDMDevice = Datagrid_Working.ParentRDMDevice
                ishowPlayerRDMProtocol.IdentityDevice(tRDMDevice, CBool(e.Value))
            End If

        End If


    End Sub

    Private Sub lstSensor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSensor.SelectedIndexChanged
        Dim tRDMSensor As TRDMSensor = CType(lstSensor.SelectedItem, TRDMSensor)
        If tRDMSensor IsNot Nothing Then
            ' Sensor values are refreshed on the parent device before the sensor is shown, so the
            ' property grid displays current readings.
            ishowPlayerRDMProtocol.UpdateSensorValues(tRDMSensor.ParentDevice)
            PGSensor.SelectedObject = Nothing
            PGSensor.SelectedObject = tRDMSensor
        Else
            PGSensor.SelectedObject = Nothing
        End If
    End Sub

    Private Sub pgDeviceSettings_CellValueChanged(sender As Object, e As DevExpress.XtraVerticalGrid.Events.CellValueChangedEventArgs) Handles pgDeviceSettings.CellValueChanged
        ' Only changes to the address and label rows are sent to the device. Edits to any other
        ' row stay local.
        Select Case e.Row.Name

            Case "rowDMXAddress"
                ' Each selected device gets the same new address, converted with CInt.
                For Each tRDMDeviceList As TRDMView_PropertyGrid In pgDeviceSettings.SelectedObjects
                    ishowPlayerRDMProtocol.ChangeDMXAddress(tRDMDeviceList.ParentRDMDevice, CInt(e.Value))
                Next
            Case "rowDeviceLabel"
                For Each tRDMDeviceList As TRDMView_PropertyGrid In pgDeviceSettings.SelectedObjects
                    ishowPlayerRDMProtocol.ChangeDeviceLabel(tRDMDeviceList.ParentRDMDevice, CStr(e.Value))
                Next
        End Select

        ' Redraws the focused grid row so that the changed address or label appears in the list.
        GridView1.UpdateCurrentRow()
    End Sub
End Class

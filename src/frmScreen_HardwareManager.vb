' Hosts the docked screen for creating, renaming, deleting, connecting and configuring the
' project's single current show-player device. It stays empty until a project-loaded event
' supplies the project and its hardware manager; DrawList then rebuilds the tab strip and the
' device's buttons and labels. Polling asks the device for replies on the network and lets the
' user pick one. After a subnet check, the reply's identity data is copied onto the device before
' Connect runs. Every add, rename or delete goes through the hardware manager, triggers a redraw
' and raises the show-player-changed event.
Imports Rentelin.Shared
Imports System.Net

Public Class frmScreen_HardwareManager
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' Message texts for the confirmation and error boxes below, marked with the localization
    ''' attribute.
    ''' </summary>
    <V3D.LocalizedField()>
    Private Const strCheckDeleteDevice As String = "Delete current Device and all configurations?"
    <V3D.LocalizedField()>
    Private Const strDeleteDeviceQuestion As String = "If you change the device, all settings will be lost. Are you sure?"
    <V3D.LocalizedField()>
    Private Const strPollResultError As String = "Nothing found. Please check network connections"

    ''' <summary>
    ''' Translates the form, then subscribes to project loading; objHardwareManager and curProject
    ''' stay Nothing until that event fires, so the button handlers assume a project has been loaded
    ''' first.
    ''' </summary>
    Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        V3D.Translator.TranslateForm(Me)

        AddHandler V3D.TEvent.AfterLoadProject, AddressOf AfterLoadProject

    End Sub
    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Caches the loaded project and its hardware manager in the fields every other method reads,
    ''' then rebuilds the whole view for the new project's device.
    ''' </summary>
    Private Sub AfterLoadProject(ByVal loadedProject As V3D.TBaseProject)
        curProject = loadedProject
        objHardwareManager = curProject.HardwareManager

        DrawList()
    End Sub


    ''' <summary>
    ''' Uses the enum member's Description attribute text as the list key and the enum value as the
    ''' item value. Members without that attribute are skipped, and a description already in the
    ''' dictionary keeps its first entry.
    ''' </summary>
    Private Sub AddPossibleShowPlayerItem(dic As Dictionary(Of String, Integer), SPType As V3D.TBaseShowPlayerHardware.ShowPlayerTypes)
        Dim [myClass] As System.ComponentModel.DescriptionAttribute = System.Attribute.GetCustomAttribute(
            GetType(V3D.TBaseShowPlayerHardware.ShowPlayerTypes).GetField(SPType.ToString()),
            GetType(System.ComponentModel.DescriptionAttribute))

        If Not [myClass] Is Nothing Then
            If Not dic.ContainsKey([myClass].Description) Then
                dic.Add([myClass].Description, SPType)
            End If
        End If
    End Sub

   
    ''' <summary>
    ''' Shared by all handlers; both are set together in AfterLoadProject and never reset here.
    ''' </summary>
    Private objHardwareManager As V3D.IHardwareManager
    Private curProject As V3D.TProject

    Private Sub bAddDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAddDevice.Click
        CreateDevice()
    End Sub
    Private Sub bRenameDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRenameDevice.Click
        RenameDevice()
    End Sub

    Private Sub bDeleteDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDeleteDevice.Click
        DeleteDevice()
    End Sub

    ''' <summary>
    ''' Sends the current device to the settings display; reached through curProject, which holds
    ''' the same manager as objHardwareManager after loading.
    ''' </summary>
    Private Sub btnProperty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProperty.Click
        V3D.TEvent.Raise_DisplayExternalObjectInSettings(Me, curProject.HardwareManager.CurrentDevice, True)
    End Sub

#Region "Tabmanagment of the ShowPlayer"

    ''' <summary>
    ''' Each tab's Tag holds the editor control that DrawList attached, so selecting a tab swaps
    ''' that control into the panel; index -1 means no selection and leaves the panel as it is.
    ''' </summary>
    Private Sub VerticalTabSelector1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerticalTabSelector1.OnSelectedIndexChanged
        If VerticalTabSelector1.SelectedIndex > -1 Then
            Dim cntrl As System.Windows.Forms.Control = VerticalTabSelector1.Items(VerticalTabSelector1.SelectedIndex).Tag
            If cntrl IsNot Nothing Then
                LoadControl(cntrl)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing first keeps at most one editor in the panel; passing Nothing just empties it, which
    ''' DrawList uses before rebuilding the tabs.
    ''' </summary>
    Private Sub LoadControl(ByVal [uControl] As Control)
        Panel1.Controls.Clear()
        If uControl IsNot Nothing Then
            Panel1.Controls.Add(uControl)
            uControl.Dock = DockStyle.Fill
        End If
    End Sub

#End Region

    
    ''' <summary>
    ''' The caption is set from the device's state after DoPolling, so it shows the action the next
    ''' click will take.
    ''' </summary>
    Private Sub btnPolling_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPolling.Click
        DoPolling()
        'Muss aktualisiert werden 
        If objHardwareManager.CurrentDevice IsNot Nothing Then
            If objHardwareManager.CurrentDevice.Connected Then
                btnPolling.Text = "Disconnect"
            Else
                btnPolling.Text = "Connect to..."
            End If
        End If

    End Sub

    ''' <summary>
    ''' Pushes the mute flag to the current device when one exists; the red or normal styling and
    ''' text update whether or not a device is present.
    ''' </summary>
    Private Sub chkMuteDepenceControl_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles chkMuteDepenceControl.CheckedChanged
        If objHardwareManager.CurrentDevice IsNot Nothing Then

            objHardwareManager.CurrentDevice.MuteOutput = chkMuteDepenceControl.Checked
        End If
        If chkMuteDepenceControl.Checked Then
            chkMuteDepenceControl.Appearance.BackColor = Color.FromArgb(150, 0, 0)
            chkMuteDepenceControl.Text = "Depence is muted!"
            chkMuteDepenceControl.ImageOptions.Image = My.Resources.UngroupObjects_16px
        Else
            chkMuteDepenceControl.Appearance.BackColor = SystemColors.Control
            chkMuteDepenceControl.Text = "Mute Depence Control"
            chkMuteDepenceControl.ImageOptions.Image = My.Resources.GroupObjects_16px
        End If
    End Sub

    ''' <summary>
    ''' Works as a toggle: a connected device is disconnected; otherwise the network is polled and,
    ''' if the user picks a reply that passes the subnet check, the device is filled from it and
    ''' connected.
    ''' </summary>
    Private Sub DoPolling()
        If objHardwareManager.CurrentDevice IsNot Nothing AndAlso objHardwareManager.CurrentDevice.Connected Then
            Disconnect()
        Else


            Cursor.Current = Cursors.WaitCursor
            ' Poll blocks the UI thread, so the wait cursor is shown around it.
            Dim PollList As List(Of TSN_PollReply) = objHardwareManager.CurrentDevice.Poll()
            Cursor.Current = Cursors.Default


            ' An empty reply list ends here with an error box, so the chooser dialog never opens
            ' empty.
            If PollList.Count = 0 Then
                MsgBox(strPollResultError, MsgBoxStyle.Critical)
                Return
            End If

            Using frm As New V3D.frmChooseFromListBox
            frm.ListBox1.Items.AddRange(PollList.ToArray())
           

            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim tsnPoll As TSN_PollReply = frm.ListBox1.SelectedItem

                ' A reply from another subnet shows its own error inside CheckSubnetMask and
                ' leaves the device unchanged.
                If CheckSubnetMask(tsnPoll) Then

                    lblIPAddress.Text = tsnPoll.SenderIP
                    objHardwareManager.CurrentDevice.IPAddress = tsnPoll.SenderIP
                    ' Stores the name of the reply's numeric device type as text; Enum.GetName
                    ' gives Nothing for a number the enum does not define.
                    objHardwareManager.CurrentDevice.DeviceType = System.Enum.GetName(GetType(TSN_PollReply.DEVICETYPES), tsnPoll.DeviceType)


                    ' The version format depends on the device class: vServer4 gets major.minor,
                    ' vNano gets major.minor.build, and any other class keeps the placeholder
                    ' text.
                    Dim strDeviceVersion As String = "unknow"
                    If TypeOf objHardwareManager.CurrentDevice Is V3D.TShowPlayer_vServer4 Then
                        strDeviceVersion = tsnPoll.FirmwareMajor & "." & tsnPoll.FirmwareMinor
                    End If

                    If TypeOf objHardwareManager.CurrentDevice Is V3D.TShowPlayer_vNano Then
                        strDeviceVersion = tsnPoll.FirmwareMajor & "." & tsnPoll.FirmwareMinor & "." & tsnPoll.BuildNumber
                    End If


                    objHardwareManager.CurrentDevice.DeviceVersion = strDeviceVersion
                    objHardwareManager.CurrentDevice.DeviceLabel = tsnPoll.DeviceName
                    objHardwareManager.CurrentDevice.SerialNumber = tsnPoll.SerialNumber
                    objHardwareManager.CurrentDevice.DeviceLongName = tsnPoll.DeviceLongName


                    ' Connect runs last, so the device already holds the chosen IP address and
                    ' identity when it connects and when DrawOptions shows them.
                    Connect()
                End If

            End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Compares the PC's receiving address with the replying device's address, byte by byte, using
    ''' the local mask for that interface. Only positions where the mask byte is exactly 255 are
    ''' compared, so a partial mask byte such as 252 is ignored entirely. Returns True when all
    ''' compared bytes match.
    ''' </summary>
    Private Function CheckSubnetMask(ByVal tsnPoll As TSN_PollReply) As Boolean
        Try
            Dim ReceiverIP As IPAddress = IPAddress.Parse(tsnPoll.ReceiverIP)
            Dim SenderIP As IPAddress = IPAddress.Parse(tsnPoll.SenderIP)
            Dim LocalSubnetMask As IPAddress = TNetworkTools.GetLocal_SubNetMask(ReceiverIP)
            Dim NoSameSubdomain As Boolean = True
            ' Example: with mask bytes 255,255,255,0, a third byte of 1 on the PC and 2 on the
            ' device hits position 2 with mask 255 and unequal bytes, so it jumps to the error
            ' label, shows the box and returns False.
            For i As Integer = 0 To ReceiverIP.GetAddressBytes.Count - 1
                Dim tmpIPByte As Byte = ReceiverIP.GetAddressBytes()(i)
                Dim tmpSenderIPByte As Byte = SenderIP.GetAddressBytes()(i)
                If LocalSubnetMask.GetAddressBytes()(i) = 255 AndAlso tmpIPByte <> tmpSenderIPByte Then
                    GoTo NoSameSubdomainError
                End If
            Next


            GoTo NoError

NoSameSubdomainError:
            NoSameSubdomain = False

NoError:
            If NoSameSubdomain = False Then
                MsgBox("Can't connect error." & vbCrLf &
                    "The Showplayer and this PC are not in the same SubNet." & vbCrLf &
                    "This PC : " & ReceiverIP.ToString & vbCr &
                    "ShowPlayer : " & SenderIP.ToString, MsgBoxStyle.Critical)

            End If

            Return NoSameSubdomain
        Catch
            Return False
        End Try

    End Function


    ''' <summary>
    ''' The device connects first, then reorganizes its modules for the new connection state, then
    ''' the info area is redrawn; the global DMX buffer flag is raised last.
    ''' </summary>
    Private Sub Connect()
        objHardwareManager.CurrentDevice.Connect()

        objHardwareManager.CurrentDevice.ReorgModulesAfterChangeConnectionShowPplayer()

        DrawOptions()
        V3D.DMX_Buffer.VServerConnected = True

    End Sub

    ''' <summary>
    ''' Mirrors Connect in the same order, ending with the global DMX flag cleared.
    ''' </summary>
    Private Sub Disconnect()
        objHardwareManager.CurrentDevice.Disconnect()
        objHardwareManager.CurrentDevice.ReorgModulesAfterChangeConnectionShowPplayer()

        DrawOptions()
        V3D.DMX_Buffer.VServerConnected = False
    End Sub
   

    ''' <summary>
    ''' Replacing an existing device asks for confirmation first, because the new device discards
    ''' the old one's settings; with no device present the chooser opens directly.
    ''' </summary>
    Private Sub CreateDevice()

        If objHardwareManager.CurrentDevice Is Nothing OrElse
                MsgBox(strDeleteDeviceQuestion, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = Windows.Forms.DialogResult.Yes Then
            Using frmshowplayerList As New frmTool_GetFromList


            Dim vals As New Dictionary(Of String, Integer)
            ' The Virtual type is offered only when the Device_Depence3 module bit is absent from
            ' the licensed module mask.
            If (Globals.D2Dng.Modules And Globals.Modules.Device_Depence3) = 0 Then
                AddPossibleShowPlayerItem(vals, V3D.TBaseShowPlayerHardware.ShowPlayerTypes.Virtual)
            End If
            AddPossibleShowPlayerItem(vals, V3D.TBaseShowPlayerHardware.ShowPlayerTypes.vServer)
            AddPossibleShowPlayerItem(vals, V3D.TBaseShowPlayerHardware.ShowPlayerTypes.vNano)
            AddPossibleShowPlayerItem(vals, V3D.TBaseShowPlayerHardware.ShowPlayerTypes.LiveController)
            AddPossibleShowPlayerItem(vals, V3D.TBaseShowPlayerHardware.ShowPlayerTypes.VizKey)

            frmshowplayerList.ListBox1.DisplayMember = "Key"
            frmshowplayerList.ListBox1.ValueMember = "Value"
            ' A BindingSource over the dictionary lists KeyValuePair items, so the description is
            ' shown and the enum integer becomes SelectedValue.
            frmshowplayerList.ListBox1.DataSource = New BindingSource(vals, Nothing)

            If frmshowplayerList.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim objNewShowPlayer As V3D.TBaseShowPlayerHardware = Nothing
                ' The integer value is cast back to the enum, and the description doubles as the
                ' new device's default name.
                Dim showPlayerType As V3D.TBaseShowPlayerHardware.ShowPlayerTypes = CInt(frmshowplayerList.ListBox1.SelectedValue)
                Dim strSpName As String = frmshowplayerList.ListBox1.SelectedItem.Key.ToString
                Select Case showPlayerType
                    Case V3D.TBaseShowPlayerHardware.ShowPlayerTypes.Virtual
                        objNewShowPlayer = New V3D.TShowPlayer_Virtual(curProject)
                        objNewShowPlayer.Name = strSpName
                    Case V3D.TBaseShowPlayerHardware.ShowPlayerTypes.vServer
                        ' vServer requires the Device_Depence2 bit; without it the missing-module
                        ' dialog opens and no device is created or replaced.
                        If (Globals.D2Dng.Modules And Globals.Modules.Device_Depence2) = 0 Then
                        
                            dlgMissingModule.ShowMe(Me, Globals.Modules.Device_Depence2)
                            Return
                        End If

                        objNewShowPlayer = New V3D.TShowPlayer_vServer4(curProject)
                        objNewShowPlayer.Name = strSpName
                    Case V3D.TBaseShowPlayerHardware.ShowPlayerTypes.vNano
                        ' vNano is allowed when either the Depence2 or the Depence3 bit is set;
                        ' the dialog names both when neither is.
                        If (Globals.D2Dng.Modules And Globals.Modules.Device_Depence2) = 0 And (Globals.D2Dng.Modules And Globals.Modules.Device_Depence3) = 0 Then
                            
                            dlgMissingModule.ShowMe(Me, Globals.Modules.Device_Depence2 Or Globals.Modules.Device_Depence3)
                            Return
                        End If

                        objNewShowPlayer = New V3D.TShowPlayer_vNano(curProject)
                        objNewShowPlayer.Name = strSpName
                    Case V3D.TBaseShowPlayerHardware.ShowPlayerTypes.LiveController
                        If (Globals.D2Dng.Modules And Globals.Modules.Device_Depence2) = 0 Then
                       
                            dlgMissingModule.ShowMe(Me, Globals.Modules.Device_Depence2)

                            Return
                        End If

                        objNewShowPlayer = New V3D.TShowPlayer_LiveController(curProject)
                        objNewShowPlayer.Name = strSpName
                    Case V3D.TBaseShowPlayerHardware.ShowPlayerTypes.VizKey
                        objNewShowPlayer = New V3D.TShowPlayer_VizKey(curProject)
                        objNewShowPlayer.Name = strSpName
                End Select


                ' objNewShowPlayer stays Nothing when no case matched or a license check returned
                ' early, so the current device is left untouched.
                If objNewShowPlayer IsNot Nothing Then

                    objHardwareManager.SetCurrentDevice(objNewShowPlayer)

                    bRenameDevice.Enabled = True
                    bDeleteDevice.Enabled = True
                    DrawList()
                    V3D.TEvent.Raise_HardwareManager_ShowPlayerChanged(Me)
                End If
            End If
            End Using



        End If
    End Sub

    ''' <summary>
    ''' An empty name from the input box, such as after cancelling, leaves the device name unchanged
    ''' and raises no event.
    ''' </summary>
    Private Sub RenameDevice()
        'Rename
        If objHardwareManager.CurrentDevice IsNot Nothing Then


            Dim strName As String = ucSearchbox.InputBox("Insert Name", "", objHardwareManager.CurrentDevice.Name, False)
            If strName <> "" Then
                objHardwareManager.CurrentDevice.Name = strName
                DrawList()
                V3D.TEvent.Raise_HardwareManager_ShowPlayerChanged(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deleting clears the manager's current device and then clears the global DMX connection flag,
    ''' since no device remains to be connected.
    ''' </summary>
    Private Sub DeleteDevice()
        If objHardwareManager.CurrentDevice IsNot Nothing AndAlso
                    MsgBox(strCheckDeleteDevice, MsgBoxStyle.YesNo) = Windows.Forms.DialogResult.Yes Then

            objHardwareManager.SetCurrentDevice(Nothing)
            DrawList()
            V3D.TEvent.Raise_HardwareManager_ShowPlayerChanged(Me)

            V3D.DMX_Buffer.VServerConnected = False
           
        End If
    End Sub
    ''' <summary>
    ''' The device info text is shown when a device exists, is connected, and is neither Virtual nor
    ''' LiveController. If that device is connectable, the mute box follows the connection state,
    ''' and add, rename and delete are locked while it stays connected. When the info is hidden, the
    ''' mute box is unchecked, which through its handler also unmutes any current device.
    ''' </summary>
    Private Sub DrawOptions()

        Dim bVisibleInfoRows As Boolean = True

        If objHardwareManager Is Nothing Then
            bVisibleInfoRows = False
        End If

        If objHardwareManager IsNot Nothing Then
            If TypeOf objHardwareManager.CurrentDevice Is V3D.TShowPlayer_Virtual OrElse TypeOf objHardwareManager.CurrentDevice Is V3D.TShowPlayer_LiveController Then
                bVisibleInfoRows = False
            End If
            If objHardwareManager.CurrentDevice IsNot Nothing Then
                If Not objHardwareManager.CurrentDevice.Connected Then
                    bVisibleInfoRows = False
                End If
            Else
                bVisibleInfoRows = False
            End If
        End If

        If bVisibleInfoRows Then
            Dim objSP As V3D.TBaseShowPlayerHardware = objHardwareManager.CurrentDevice
            lblInfo.Text = "Device Type :  " & objSP.DeviceType & vbCrLf
            lblInfo.Text &= "Firmware Version :  " & objSP.DeviceVersion & vbCrLf
            lblInfo.Text &= "Device Label :  " & objSP.DeviceLabel & vbCrLf
            lblInfo.Text &= "Serial Number :  " & objSP.SerialNumber

            lblInfo.Visible = True
            If objSP.ConnectableDevice Then
                lblIPAddress.Visible = True
                chkMuteDepenceControl.Visible = objSP.Connected
                bAddDevice.Enabled = False
                bRenameDevice.Enabled = False
                bDeleteDevice.Enabled = False
            Else
                chkMuteDepenceControl.Visible = False
                bAddDevice.Enabled = True
                bRenameDevice.Enabled = True
                bDeleteDevice.Enabled = True
                bAddDevice.Appearance.Options.UseBackColor = False
            End If
        Else
            lblInfo.Visible = False
            chkMuteDepenceControl.Visible = False
            chkMuteDepenceControl.Checked = False
            bAddDevice.Enabled = True
            bRenameDevice.Enabled = True
            bDeleteDevice.Enabled = True
            lblIPAddress.Visible = False
            bAddDevice.Appearance.Options.UseBackColor = False
            
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the view from the manager's current device: empties the editor panel and tab list,
    ''' applies DrawOptions, then resets the buttons and labels. The delete, rename and property
    ''' buttons and the polling button depend on whether the device exists and is connectable.
    ''' </summary>
    Private Sub DrawList()


        LoadControl(Nothing)

        VerticalTabSelector1.SuspendLayout()
        VerticalTabSelector1.Items.Clear()

        DrawOptions()

        btnPolling.Visible = False
        lblIPAddress.Visible = False
        bDeleteDevice.Enabled = False
        bRenameDevice.Enabled = False
        btnProperty.Enabled = False
        If objHardwareManager.CurrentDevice IsNot Nothing Then

            lblIPAddress.Text = objHardwareManager.CurrentDevice.IPAddress
            bDeleteDevice.Enabled = True
            bRenameDevice.Enabled = True

            lblShowPlayerName.Text = objHardwareManager.CurrentDevice.Name

            btnProperty.Enabled = True
            If objHardwareManager.CurrentDevice.ConnectableDevice Then
                btnPolling.Visible = True
                lblIPAddress.Text = objHardwareManager.CurrentDevice.IPAddress
            End If


            ' Each hardware module with a user interface becomes one tab, and its editor control
            ' is kept in Tag for the selection handler; modules without an interface get no tab.
            For Each Hmodule As V3D.TBaseHardwareModule In objHardwareManager.CurrentDevice.HardwareModule
                '----------insert control
                Dim uinterface As V3D.IHardwareEditorControl = Hmodule.UserInterface
                If uinterface IsNot Nothing Then
                    Dim obj As DControls.VerticalTabSelectorItem = New DControls.VerticalTabSelectorItem
                    obj.Tag = uinterface
                    obj.Image = uinterface.Image
                    obj.Text = uinterface.ButtonText
                    VerticalTabSelector1.Items.Add(obj)
                    obj.Enabled = True
                End If

            Next
            ' No tab is preselected, so the panel stays empty until the user picks a module.
            VerticalTabSelector1.SelectedIndex = -1
        Else
            lblShowPlayerName.Text = "No Showplayer"
            lblInfo.Text = ""

        End If
        ' Layout is suspended while items are added; resuming and refreshing makes the rebuilt tab
        ' list appear in a single update.
        VerticalTabSelector1.ResumeLayout()
        VerticalTabSelector1.RefreshTabs()
    End Sub
End Class

' Connects a 3Dconnexion SpaceMouse to the main window through the SiApp library and passes its
' motion to the 3D engine. The constructor runs Initialize, which calls SiInitialize and then
' opens the device bound to the main form's handle; Active becomes True only if both succeed. The
' owner must hand window messages to TrackMouseEvents, which decodes them with the opened handle,
' and call CloseDevice at the end. retVal is shared between Initialize and CloseDevice to decide
' whether SiTerminate runs.
Imports System.Windows.Forms
Imports Rentelin.Shared
Imports Globals
Imports _3Dconnexion
Imports _3Dconnexion.SiApp

Public Class TSpaceMouse
    ''' <summary>
    ''' Holds the SiInitialize result; CloseDevice terminates the library only when this is zero, so
    ''' termination still runs if initialization worked but opening failed.
    ''' </summary>
    Dim retVal As SpwRetVal
    Dim hdl As System.IntPtr = IntPtr.Zero ' device handle

    Public Active As Boolean = False

    Sub New()
        ' Active stays False when either step fails; TrackMouseEvents does not check it.
        If Initialize = True Then Active = True
    End Sub

    Private Function Initialize() As Boolean
        TCommand.Do(TCommand.TCommandTypes.Fyi, "Initialize 3Dconnexion Spacemouse...")
        retVal = SiApp.SiInitialize
        If retVal <> 0 Then
            TCommand.Do(TCommand.TCommandTypes.Fyi, "Can't initalize: " & retVal.ToString)
            Return False
        End If

        ' Next we register a device
        Dim wi As SiOpenData = New SiOpenData
        ' Event delivery is tied to the main form's window handle, so device messages arrive in
        ' that form's message stream.
        SiApp.SiOpenWinInit(wi, Core.MainForm.Handle) ' init into device context our window handle

        Dim appName As String = "Depence"
        If TGlobal.IsFixtureBuilder Then appName = "AssetBuilder"

        ' A zero handle from SiOpen means no device was opened.
        hdl = SiApp.SiOpen(appName, -1, IntPtr.Zero, 1, wi)

        If (hdl = IntPtr.Zero) Then
            TCommand.Do(TCommand.TCommandTypes.Fyi, "Open returns emptry device handle")
            Return False
        End If

        Return True
    End Function

    Public Sub CloseDevice()
        If hdl <> IntPtr.Zero Then
            SiApp.SiClose(hdl)
        End If
        If retVal = 0 Then
            SiApp.SiTerminate()
        End If
    End Sub

    Public Sub TrackMouseEvents(ByVal msg As Message)
        Dim res As SpwRetVal

        ' Messages from other sources are ignored, so every window message can be passed in.
        If SiApp.IsSpaceMouseMessage(msg.Msg) Then
            Dim GetEventData As SiGetEventData
            GetEventData = New SiGetEventData
            SiApp.SiGetEventWinInit(GetEventData, msg.Msg, msg.WParam, msg.LParam)

            Dim MyEvent As SiSpwEvent = New SiSpwEvent
            res = SiApp.SiGetEvent(hdl, 1, GetEventData, MyEvent)

            ' Zero and button events are matched but do nothing.
            If res = SpwRetVal.SI_IS_EVENT Then
                Select Case MyEvent.type
                    Case SiEventType.SI_MOTION_EVENT

                        ' process motion event

                        Dim x As Integer 'some deltas
                        Dim y As Integer
                        Dim z As Integer
                        Dim Rx As Integer
                        Dim Ry As Integer
                        Dim Rz As Integer
                        Dim period As Integer

                        'copy/convert the event motion data from MyEvent.spwData into the following
                        x = MyEvent.spwData.mData(0)
                        y = MyEvent.spwData.mData(1)
                        z = MyEvent.spwData.mData(2)
                        Rx = MyEvent.spwData.mData(3)
                        Ry = MyEvent.spwData.mData(4)
                        Rz = MyEvent.spwData.mData(5)
                        period = MyEvent.spwData.period

                        ' Motion that arrives before a session and engine exist is dropped.
                        If Core.Session Is Nothing Then Exit Sub
                        If Core.Session.V3DEngine Is Nothing Then Exit Sub

                        Dim deltas As V3D.SpaceMouseDeltas = New V3D.SpaceMouseDeltas
                        ' Values go into the vectors unscaled, so mData of 10, -5, 0 gives a
                        ' translation of (10, -5, 0).
                        deltas.Translation = New SlimDX.Vector3(x, y, z)
                        deltas.Rotation = New SlimDX.Vector3(Rx, Ry, Rz)

                        Core.Session.V3DEngine.SpaceMouseEvent(deltas)

                    Case SiEventType.SI_ZERO_EVENT

                    Case SiEventType.SI_BUTTON_EVENT

                End Select
            End If
        End If
    End Sub

End Class

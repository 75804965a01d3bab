' Stands in for the 3Dconnexion SpaceMouse SDK (_3Dconnexion.SiApp).
' Plain stand-in that finds no device: the SDK starts, opening a device gives an empty handle,
' no window message is a device message and no event is ever delivered.

Namespace _3Dconnexion

    Public Class SiApp

        Public Enum SpwRetVal
            SPW_NO_ERROR = 0
            SI_IS_EVENT
            SI_NOT_EVENT
        End Enum

        Public Enum SiEventType
            SI_MOTION_EVENT
            SI_ZERO_EVENT
            SI_BUTTON_EVENT
        End Enum

        ''' <summary>Window data handed to SiOpen.</summary>
        Public Class SiOpenData
            Public WindowHandle As IntPtr
        End Class

        ''' <summary>One window message handed to SiGetEvent.</summary>
        Public Class SiGetEventData
            Public Msg As Integer
            Public WParam As IntPtr
            Public LParam As IntPtr
        End Class

        ''' <summary>Motion data of an event: six axis values and the time since the last one.</summary>
        Public Class SiSpwData
            Public mData As Integer() = New Integer(5) {}
            Public period As Integer
        End Class

        Public Class SiSpwEvent
            Public type As SiEventType
            Public spwData As New SiSpwData
        End Class

        Public Shared Function SiInitialize() As SpwRetVal
            Return SpwRetVal.SPW_NO_ERROR
        End Function

        Public Shared Sub SiTerminate()
        End Sub

        Public Shared Sub SiOpenWinInit(data As SiOpenData, hWnd As IntPtr)
            data.WindowHandle = hWnd
        End Sub

        ''' <summary>No device is attached: always returns IntPtr.Zero.</summary>
        Public Shared Function SiOpen(appName As String, devID As Integer, typeMask As IntPtr, mode As Integer, data As SiOpenData) As IntPtr
            Return IntPtr.Zero
        End Function

        Public Shared Sub SiClose(hdl As IntPtr)
        End Sub

        Public Shared Function IsSpaceMouseMessage(msg As Integer) As Boolean
            Return False
        End Function

        Public Shared Sub SiGetEventWinInit(data As SiGetEventData, msg As Integer, wParam As IntPtr, lParam As IntPtr)
            data.Msg = msg
            data.WParam = wParam
            data.LParam = lParam
        End Sub

        Public Shared Function SiGetEvent(hdl As IntPtr, flags As Integer, data As SiGetEventData, evt As SiSpwEvent) As SpwRetVal
            Return SpwRetVal.SI_NOT_EVENT
        End Function

    End Class

End Namespace

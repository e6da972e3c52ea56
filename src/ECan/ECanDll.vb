' Declares the ECanUsb.dll entry points and the constants used to drive the CAN adapter; ECANDll
' holds only constants and Shared functions. Each function returns an ECANStatus and passes
' results back through ByRef arguments. GetDevNum and GetDeviceList report devices, and CanOpen
' returns a handle that the read, send, filter, status and close calls take as their first
' argument, next to a channel number. EntryPoint names the export, so a VB method name can change
' without changing what it binds to.
Imports System.Runtime.InteropServices
Imports System.Threading

Namespace ECan
Public NotInheritable Class ECANDll
    '#############################################################################
    'Event type definitions
    Public Const ECAN_EV_BASE As UInt32 = &H40000000
    Public Const ECAN_EV_USER As UInt32 = &H40000080
    Public Const ECAN_EV_LAST As UInt32 = &H400000FF
    '#############################################################################
    'Event definitions                                                  
    Public Const ECAN_EV_CAN_ERROR As UInt32 = &H40000000
    Public Const ECAN_EV_BAUD_CHANGE As UInt32 = &H40000001
    Public Const ECAN_EV_CAN_ERROR_EXT As UInt32 = &H40000002
    Public Const ECAN_EV_ADD_ID As UInt32 = &H40000004
    'Other definitions
    Public Const ECAN_MAX_TX_QUEUESIZE As UInt32 = 2047
    Public Const ECAN_MAX_RX_QUEUESIZE As UInt32 = 2047

    'command constants definition
    Public Const ECAN_IOCTL_GET_DEVICEARRIVAL As UInt32 = 32
    Public Const ECAN_IOCTL_GET_GATEWAY As UInt32 = 33
    Public Const ECAN_IOCTL_GET_hdSN As UInt32 = 34

    <DllImport("ECanUsb.dll", EntryPoint:="canIoctl")> _
        Public Shared Function CanIoCtl(ByVal Handle As UInt32, ByVal mChanel As UInt32, _
                                         ByVal ulCmd As UInt32, ByRef pArg As UInt64) As ECANStatus
    End Function

    <DllImport("ECanUsb.dll", EntryPoint:="GetDevNum")> _
        Public Shared Function GetDevNum(ByRef dNumber As UInt32) As ECANStatus
    End Function

    <DllImport("ECanUsb.dll", EntryPoint:="GetDeviceList")> _
    Public Shared Function GetDeviceList(ByRef devList As DevList, ByVal dIndex As UInt32) As ECANStatus
    End Function


    ''' <summary>
    ''' Writes the new handle to its ByRef last argument; the queue sizes and timeouts are passed to
    ''' the driver as given.
    ''' </summary>
    <DllImport("ECanUsb.dll", EntryPoint:="canOpen")> _
    Public Shared Function CanOpen(ByVal dIndex As UInt32, ByVal mType As UInt32, ByVal txqueuesize As UInt32, _
                                             ByVal rxqueuesize As UInt32, ByVal txtimeout As UInt32, _
                                             ByVal rxtimeout As UInt32, ByRef handle As UInt32) As ECANStatus
    End Function

    <DllImport("ECanUsb.dll", EntryPoint:="canClose")> _
    Public Shared Function CanClose(ByVal Handle As UInt32) As ECANStatus
    End Function


    <DllImport("ECanUsb.dll", EntryPoint:="canRead")> _
    Public Shared Function CanRead(ByVal Handle As UInt32, ByVal mChanel As UInt32, ByRef msg As CMSG, ByRef len As UInt32) As ECANStatus
    End Function

    ''' <summary>
    ''' Unlike CanRead, this fills a CMSG_T and also takes an Overlapped marshaled as a COM
    ''' IUnknown. ComProc asks it for one frame at a time through len.
    ''' </summary>
    <DllImport("ECanUsb.dll", EntryPoint:="canReadT")> _
    Public Shared Function CanReadT(ByVal Handle As UInt32, ByVal mChanel As UInt32, ByRef msg As CMSG_T, ByRef len As UInt32, <MarshalAs(UnmanagedType.IUnknown)> ByVal overlppd As Overlapped) As ECANStatus
    End Function

    ''' <summary>
    ''' msg is marshaled as an array of CMSG, and the ByRef len gives how many entries to send,
    ''' which can be fewer than the array holds.
    ''' </summary>
    <DllImport("ECanUsb.dll", EntryPoint:="canSend")> _
    Public Shared Function CanSend(ByVal Handle As UInt32, ByVal mChanel As UInt32, _
                                                        ByVal msg() As CMSG, ByRef len As UInt32) As ECANStatus
    End Function

    <DllImport("ECanUsb.dll", EntryPoint:="canSetBaudrate")> _
    Public Shared Function CanSetBaudrate(ByVal Handle As UInt32, ByVal mChanel As UInt32, ByVal baud As UInt32) As ECANStatus
    End Function

    <DllImport("ECanUsb.dll", EntryPoint:="canStatus")> _
    Public Shared Function CanStatus(ByVal Handle As UInt32, ByVal mChanel As UInt32, ByRef cstat As CAN_IF_STATUS) As ECANStatus
    End Function

    ''' <summary>
    ''' These acceptance filter calls each act on one channel: adding a single ID, adding an ID
    ''' range, setting a filter and mask pair, and deleting a range.
    ''' </summary>
    <DllImport("ECanUsb.dll", EntryPoint:="canIdAdd")> _
    Public Shared Function CanIdAdd(ByVal Handle As UInt32, ByVal mChanel As UInt32, ByVal id As UInt32) As ECANStatus
    End Function

    <DllImport("ECanUsb.dll", EntryPoint:="canIdRangeAdd")> _
    Public Shared Function CanIdRangeAdd(ByVal Handle As UInt32, ByVal mChanel As UInt32, ByVal idStart As UInt32, ByVal idEnd As UInt32) As ECANStatus
    End Function

    <DllImport("ECanUsb.dll", EntryPoint:="canIdMask")> _
    Public Shared Function CanIdMask(ByVal Handle As UInt32, ByVal mChanel As UInt32, ByVal idFilter As UInt32, ByVal idMask As UInt32) As ECANStatus
    End Function

    <DllImport("ECanUsb.dll", EntryPoint:="canIdRangeDelete")> _
    Public Shared Function CanIdRangeDelete(ByVal Handle As UInt32, ByVal mChanel As UInt32, ByVal idStart As UInt32, ByVal idEnd As UInt32) As ECANStatus
    End Function

    ''' <summary>
    ''' Follows the same calling pattern as CanReadT but fills an EVMSG; ComProc calls it one event
    ''' at a time.
    ''' </summary>
    <DllImport("ECanUsb.dll", EntryPoint:="canReadEvent")> _
    Public Shared Function CanReadEvent(ByVal Handle As UInt32, ByVal mChanel As UInt32, ByRef msg As EVMSG, ByRef len As UInt32, <MarshalAs(UnmanagedType.IUnknown)> ByVal overlppd As Overlapped) As ECANStatus
    End Function
End Class
End Namespace

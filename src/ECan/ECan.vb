' Declares the data layouts exchanged with a CAN interface library through interop: baud-rate
' codes, packed frame records, status and device-list records, and a bus-event record whose
' payload is a union. The types hold no logic, so field order, Pack:=1 and each SizeConst alone
' fix the byte size the native side sees.
Option Explicit On

Imports System
Imports System.Runtime.InteropServices

Namespace ECan
#Region "数据结构"
    ''' <summary>
    ''' Each member value is a device code, not the rate in its name, and the codes do not follow
    ''' rate order, so pass the member itself, never a number built from the name.
    ''' </summary>
    Public Enum ECANBaudrate As UInt16
        ECAN_BAUD_1000 = &H0
        ECAN_BAUD_800 = &HE
        ECAN_BAUD_500 = &H2
        ECAN_BAUD_250 = &H4
        ECAN_BAUD_125 = &H6
        ECAN_BAUD_100 = &H7
        ECAN_BAUD_50 = &H9
        ECAN_BAUD_20 = &HB
        ECAN_BAUD_10 = &HD

    End Enum


    ''' <summary>
    ''' With Pack:=1 and the two fixed arrays the record is 4+1+1+2+8+8 = 24 bytes with no padding.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure CMSG
        Dim ID As UInteger
        Dim Len As Byte
        Dim Msg_Lost As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> _
        Dim Reserved As Byte()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> _
        Dim Data As Byte()
        Dim Timestamp As UInt64
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure CMSG_T
        Dim ID As UInteger
        Dim Len As Byte
        Dim Msg_Lost As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> _
        Dim Reserved As Byte()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> _
        Dim Data As Byte()
        Dim Timestamp As UInt64
    End Structure

    ''' <summary>
    ''' A zero value means no error, so test single bits with And rather than comparing for equality
    ''' when several may be set.
    ''' </summary>
    <Flags()> _
    Public Enum ECANStatus As UInteger
        PCAN_ERROR_OK = &H0
        PCAN_ERROR_XMTFULL = &H1
    End Enum

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure CAN_IF_STATUS
        Dim hardware As UInt16
        Dim firmware As UInt16
        Dim driver As UInt16
        Dim dll As UInt16
        Dim boardstatus As UInt32
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> _
        Dim boardid As Byte()
        Dim features As UInt16
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Public Structure DevList
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=128)> _
        Dim DevName As Byte()
        Dim DevIndex As UInt32
    End Structure
#End Region

#Region "Can bus event message structure"
    Public Structure EVMSG
        Dim evID As System.UInt32
        Dim Len As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> _
        Dim Reserved As Byte()
        Dim evData As EvData
    End Structure
    <StructLayout(LayoutKind.Explicit)> _
    Public Structure EvData
        <FieldOffset(0)> _
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> _
        Dim c As Byte()
    End Structure
#End Region

End Namespace

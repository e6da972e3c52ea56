' Declares the fields of the main window: its designer-created controls and the shared state used
' by its CAN device, Bluetooth serial test, CAN filter and progress-bar features. Device identity
' and status, received-message buffers, filter settings and a configuration byte buffer all live
' at form level, so every method of the partial class can reach the same values. The constructor
' builds the controls, and Dispose releases the component container before the base form tears
' down.
Imports System.Runtime.InteropServices
Imports System.IO.Ports 'used for SerialPort
Imports System.IO
Imports System.Threading


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers be attached with Handles clauses, and assigning a new control
    ''' to one of these fields moves those handlers onto it.
    ''' </summary>
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents PanelCanTest As System.Windows.Forms.Panel
    Friend WithEvents chkEnableCanTest As System.Windows.Forms.CheckBox
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents chkEnableBluetest As System.Windows.Forms.CheckBox
    Friend WithEvents PanelProcess As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TimerProcess As System.Windows.Forms.Timer
    Friend WithEvents labProcess As System.Windows.Forms.Label
    Friend WithEvents labEditHelp As System.Windows.Forms.Label
    Friend WithEvents labDevice As System.Windows.Forms.Label
    Friend WithEvents PanelFilter As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtFilterGroup As System.Windows.Forms.TextBox
    Friend WithEvents gpbFilter_V3 As System.Windows.Forms.GroupBox
    Friend WithEvents panelFilter_V3 As System.Windows.Forms.Panel
    Friend WithEvents btnDelFilter_V3 As System.Windows.Forms.Button
    Friend WithEvents btnAddFilter_V3 As System.Windows.Forms.Button
    Friend WithEvents lvFilter_V3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtStopID_V3 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents cmbFilterMode_V3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtStartID_V3 As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents chkEnableFilter As System.Windows.Forms.CheckBox
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel15 As System.Windows.Forms.Panel

#Region "================整体变量================"
    ' *************************************************************************
    Private mCan As ComProc
    Public canStatus As ECan.CAN_IF_STATUS         'CAN通道的状态
    Public canChipType As Int16                    'CAN器件的型号
    Private mCanType As String = ""                'CAN器件的型号
    Private OpenUSB As Boolean = False             'CAN卡是否已经打开
    Public mType As String
    Public mSN As String = ""
    Public DeviceName As String
    '****************************************************************************

    '树型设备列表
    Dim mTVDevice1 As String = "BlueTooth Param"
    Dim mTVDevice2 As String = "CAN Param"
    Dim mTVDevice3 As String = "BlueTooth Test"
    Dim mTVDevice4 As String = "CAN Test"

    Private UpdateColor As Color = Color.Red     '修改后的行颜色

#End Region

#Region "CAN PART"
    ' 变量定义
    Public gHDSN(8) As Byte
    Dim mLen As UInt32

    Dim overlp As New Threading.Overlapped()  'IO增加 2010-12-28
    Dim stsResult As ECan.ECANStatus          'CAN接收状态
    Dim mRecEvent As UInt32

    Dim mRecV As ECan.EVMSG = New ECan.EVMSG()
#End Region

#Region "串口调试 面板变量"
    Dim atAck As String
    Dim BlueName As String
    Dim BluePSWD As String
    Dim BlueADDR As String
    Dim isHaveData As Boolean = False
    Dim isUpLoad As Boolean = False
#End Region

#Region "CAN 屏蔽"

#Region "屏蔽函数"
    Dim mCanBaud As UInt32
    Dim mCanMode As UInt32
    Dim mCanFilter As UInt32
    ''' <summary>
    ''' A VB array bound is the upper index, so this holds 256 UInt32 entries, 0 through 255.
    ''' </summary>
    Dim CanFilter(255) As UInt32

#End Region

#End Region

#Region "BlueTooth TEST sending and receiving string"
    Dim BlueTestRecStr As String = ""
#End Region

#Region "CAN TEST baud rate"
    Dim m_Baudrate As Byte
    Dim m_connect As Byte = 0
#End Region

#Region "Progress bar"
    Dim processValue As Integer = 0
#End Region

    ''' <summary>
    ''' Starts at 0, so the V3 filter group begins at its first value until code changes it.
    ''' </summary>
    Dim mFilterGroup_V3 As Integer = 0

    ''' <summary>
    ''' The bound 500 gives 501 bytes, indices 0 through 500.
    ''' </summary>
    Dim mCFG(500) As Byte         'the data array from the config file and hardware.

    ''' <summary>
    ''' InitializeComponent must run first so the designer-declared controls exist before any other
    ''' code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False, this was reached from finalization, so the managed
            ' components are left alone. The container may also be Nothing when the form has no
            ' non-visual components, and the IsNot check covers that case.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class

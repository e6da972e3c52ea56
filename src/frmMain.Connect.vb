' On form load this code creates the ComProc instance, sizes the event data buffer and docks the
' panels. FindDevice then connects to the device in four steps. It opens the USB CAN device
' through ECanDll, guarded by OpenUSB so the open happens once, and sends an IoCtl request. It
' reads the board status to build version and serial strings, shown in labDevice. Last, it calls
' GethdSN to choose BlueType and switches the UI to the Modbus view. OpenUSB, g_DeviceConnect,
' mType, mSN and canStatus are form-level state that persists between calls.
Imports CANBlueConfig.ECan
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents gpbCanTest1 As System.Windows.Forms.GroupBox
    Private WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents cbbBaudrates As System.Windows.Forms.ComboBox
    Private WithEvents btnInit As System.Windows.Forms.Button
    Private WithEvents gpbCanTest3 As System.Windows.Forms.GroupBox
    Private WithEvents lbxRec As System.Windows.Forms.ListBox
    Private WithEvents btnMsgClear As System.Windows.Forms.Button
    Private WithEvents gpbCanTest2 As System.Windows.Forms.GroupBox
    Private WithEvents chbRemote As System.Windows.Forms.CheckBox
    Private WithEvents chbExtended As System.Windows.Forms.CheckBox
    Private WithEvents Label21 As System.Windows.Forms.Label
    Private WithEvents btnWrite As System.Windows.Forms.Button
    Private WithEvents Label22 As System.Windows.Forms.Label
    Private WithEvents Label23 As System.Windows.Forms.Label
    Private WithEvents txtID As System.Windows.Forms.TextBox
    Private WithEvents txtData7 As System.Windows.Forms.TextBox
    Private WithEvents txtData6 As System.Windows.Forms.TextBox
    Private WithEvents txtData5 As System.Windows.Forms.TextBox
    Private WithEvents txtData4 As System.Windows.Forms.TextBox
    Private WithEvents txtData3 As System.Windows.Forms.TextBox
    Private WithEvents txtData2 As System.Windows.Forms.TextBox
    Private WithEvents txtData1 As System.Windows.Forms.TextBox
    Private WithEvents txtData0 As System.Windows.Forms.TextBox
    Private WithEvents nudLength As System.Windows.Forms.NumericUpDown

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' mCan must exist before any later handler uses the ComProc instance.
        mCan = New ComProc


        ' The upper bound is 7, so this gives the eight event data bytes 0 to 7 that mWait clears
        ' before each command reply.
        ReDim mRecV.evData.c(7)


        ' Several panels fill the same client area, so which one the user sees depends on their
        ' Visible flags, as FindDevice shows when it hides PanelFirst.
        PanelFirst.Dock = DockStyle.Fill


        Panel15.Dock = DockStyle.Fill
        Panel12.Dock = DockStyle.Fill

        Panel7.Dock = DockStyle.Fill
        panelComm.Dock = DockStyle.Fill
        PanelCanTest.Dock = DockStyle.Fill
        Panel13.Dock = DockStyle.Fill
        PanelFilter.Dock = DockStyle.Fill
        ' PanelProcess is not docked; it is placed at a fixed offset of 200 pixels from the top
        ' and left.
        PanelProcess.Top = 200
        PanelProcess.Left = 200
        Panel14.Dock = DockStyle.Fill
    End Sub

#Region "Find CANBlue"
    'Just Find Device
    Public Sub FindDevice(ByVal mDeviceType As Byte)

        ' connectHandle is set only when CanOpen runs in this call; otherwise it keeps its default
        ' of 0 when passed to CanStatus.
        Dim connectHandle As UInt32

        ' A failed open leaves OpenUSB False, so the next FindDevice call tries to open the device
        ' again.
        If OpenUSB = False Then

            Dim OpenStatus As ECanStatus

            OpenStatus = ECanDll.CanOpen(0, mDeviceType, 1000, 1000, 100, 100, connectHandle)

            If OpenStatus = ECanStatus.PCAN_ERROR_OK Then
                OpenUSB = True
                g_DeviceConnect = True
            Else
                g_DeviceConnect = False
                MsgBox("USB device open fault")
                Exit Sub
            End If

        End If


        'USB已经open,并且流程没有用过
        If OpenUSB = True Then

            Dim initCanRes As ECanStatus

            Dim mDevIndex As Integer
            Dim mCanOP As Integer
            Dim mCanSetInit As Integer

            mDevIndex = 0
            mCanOP = &H40000086
            mCanSetInit = 1

            '先总线off，再set baud
            Dim mBas As UInt64
            mBas = 0
            System.Threading.Thread.Sleep(10)

            ' The IoCtl request is sent with mBas = 0. If it fails, OpenUSB is reset, so the next
            ' call reopens the device.
            initCanRes = ECanDll.CanIoCtl(mDevIndex, mCanSetInit, mCanOP, mBas)
            If initCanRes <> ECanStatus.PCAN_ERROR_OK Then
                g_DeviceConnect = False
                MsgBox("USB init error ")
                OpenUSB = False
                Exit Sub
            End If

            System.Threading.Thread.Sleep(10)
            ' mType and mSN are rebuilt only when boardstatus is 1; otherwise they keep their
            ' earlier values.
            If ECanDll.CanStatus(connectHandle, &H1, canStatus) = ECanStatus.PCAN_ERROR_OK Then

                If canStatus.boardstatus = 1 Then
                    mType = ""
                    ' For example, if boardid(3) is "B" and bytes 4 to 6 are the characters "2",
                    ' "0", "1", then mType is "201" and the label reads "V201"; any other byte 3
                    ' gives "301".
                    If Chr(canStatus.boardid(3)) = "B" Then
                        For i As Integer = 4 To 6
                            mType += Chr(canStatus.boardid(i))
                        Next
                    Else
                        mType = "301"
                    End If
                    ' The serial is "GC" followed by the nine characters in boardid bytes 7 to 15.
                    mSN = "GC"
                    For i As Integer = 7 To 15
                        mSN += Chr(canStatus.boardid(i))
                    Next
                End If
            Else
                ' This exit leaves OpenUSB and g_DeviceConnect True, but the UI is not switched.
                MsgBox("Get device type error")
                Exit Sub
            End If

            System.Threading.Thread.Sleep(10)

            labDevice.Text = "Device Info" + vbCrLf + _
            "Type: " + "CANBlue" + vbCrLf + _
            "Ver:  " + "V" + mType + vbCrLf + _
            "SN:   " + mSN

            ' GethdSN fills gHDSN, and its byte 3 selects BlueType 5 or 2, so the label ends with
            ' "BlueTooth V5.0" or "BlueTooth V2.0".
            GethdSN()
            If gHDSN(3) = &H42 Then
                BlueType = 5
            Else
                BlueType = 2
            End If
            labDevice.Text += vbCrLf + "BlueTooth V" + BlueType.ToString + ".0"

            PanelFirst.Visible = False
            PanelModbus.Dock = DockStyle.Fill

            'Tree view Open
            TreeViewDevices.Nodes.Add("1", "CANBlue", 1, 1)
            ' The child nodes are attached by looking up the root through its key "1", given when
            ' the root was added.
            TreeViewDevices.Nodes.Item("1").Nodes.Add(mTVDevice1)
            TreeViewDevices.Nodes.Item("1").Nodes.Add(mTVDevice2)
            TreeViewDevices.Nodes.Item("1").Nodes.Add(mTVDevice3)
            TreeViewDevices.Nodes.Item("1").Nodes.Add(mTVDevice4)

            TreeViewDevices.Nodes.Item("1").ExpandAll()
            PanelBlueTest.Visible = False
            PanelModbusRight.Visible = True
            PanelModbusRight.Dock = DockStyle.Fill
            MsgBox("CANBlue Connect OK")

        End If

    End Sub
#End Region 'End find Canblue
End Class

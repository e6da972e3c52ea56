' Configures a device with Bluetooth and CAN settings from the main form, and also drives a CAN
' send/receive test and a Bluetooth test console. The Download button picks one of two Bluetooth
' sequences that send AT commands and wait for "OK". SetCanPara then pushes the CAN settings as
' packed 8-byte commands through CanIoCtl and checks each echoed reply in mRecV. Edited values
' live in the list views, written back through txtComEdit. Filter words sit in mCFG from offset
' 32, CAN traffic passes through ring buffers in mCan, and processValue is shared between
' ProcessBar and the TimerProcess tick.
Imports System.IO
Imports System.Text
Imports System.Convert
Imports CANBlueConfig.ECan
Imports CANBlueConfig.ECan.ECANStatus
Imports CANBlueConfig.ECan.ECANDll


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends baud, mode, filter group, each filter word and finally a reset, one command at a time,
    ''' and stops at the first failed send, timeout or wrong echo. Every early Exit Function returns
    ''' the default False, so only a full run reaches Return True.
    ''' </summary>
    Public Function SetCanPara() As Boolean
        Dim rByte(7) As Byte
        Dim total As ULong = 0

        Dim tVal As UInteger
        Dim i As Integer
        Dim j As Byte

        '*******CAN Baudrate*********************
        rByte(7) = gHDSN(0)
        ' Byte 0 is the command code and byte 1 the subcode, and the device's reply must echo
        ' both. Byte 7 carries gHDSN(0) in every command.
        rByte(0) = 6
        rByte(1) = 2
        ' The list value is split little-endian into bytes 2 to 5; for example 300 gives 44, 1, 0,
        ' 0.
        tVal = Val(ListViewCan1.Items(0).SubItems.Item(1).Text)
        rByte(2) = tVal Mod 256
        tVal = tVal \ 256
        rByte(3) = tVal Mod 256
        tVal = tVal \ 256
        rByte(4) = tVal Mod 256
        tVal = tVal \ 256
        rByte(5) = tVal Mod 256

        ' Packs the array little-endian into one ULong, so rByte(0) becomes the lowest byte; with
        ' 6 and 2 in bytes 0 and 1 the low 16 bits read &H0206.
        total = 0
        For i = 0 To 7
            total = total * 256 + rByte(7 - i)
        Next
        ' The same I/O code &H40000040 is used both to send and to wait for the reply; the reply
        ' bytes are then read from mRecV.evData.c.
        If CanIoCtl(0, 1, &H40000040UI, total) = PCAN_ERROR_OK Then
            If mWait(&H40000040UI) Then
                If (mRecV.evData.c(0) = 6 And mRecV.evData.c(1) = 2) Then
                Else
                    MsgBox("Set para error")
                    Exit Function
                End If
            Else
                ' mWait has already reported the timeout, so this exits with no second message; the
                ' steps below are skipped.
                Exit Function
            End If
        Else
            MsgBox("Set para error")
            Exit Function
        End If
        '*******CAN Mode*********************
        rByte(7) = gHDSN(0)
        rByte(0) = 7
        rByte(1) = 2
        ' rByte is not cleared between steps, so bytes 3 to 6 still hold what the baud step wrote;
        ' only byte 2 is set here.
        tVal = Val((ListViewCan1.Items(1).SubItems.Item(1).Text))
        rByte(2) = tVal Mod 256
        total = 0
        For i = 0 To 7
            total = total * 256 + rByte(7 - i)
        Next
        If CanIoCtl(0, 1, &H40000040UI, total) = PCAN_ERROR_OK Then
            If mWait(&H40000040UI) Then
                If (mRecV.evData.c(0) = 7 And mRecV.evData.c(1) = 2) Then
                    ' Keeps the mode the device reports back in its reply, rather than the value
                    ' typed into the list.
                    mCanMode = mRecV.evData.c(2)
                Else
                    MsgBox("Set para error")
                    Exit Function
                End If
            Else
                Exit Function
            End If
        Else
            MsgBox("Set para error")
            Exit Function
        End If
        '*******CAN Filter Group*********************
        If Val(mType) > 301 Then
            mCanFilter = Val(txtFilterGroup.Text)
        Else
            mCanFilter = 0
        End If
        rByte(7) = gHDSN(0)
        rByte(0) = 8
        rByte(1) = 2
        ' The group count goes in byte 2 and the enable flag in byte 3; firmware with mType 301 or
        ' below is always sent 0 and 0.
        tVal = mCanFilter
        rByte(2) = tVal Mod 256
        If Val(mType) > 301 Then
            If chkEnableFilter.Checked = True Then
                rByte(3) = &H1
            Else
                rByte(3) = &H0
            End If
        Else
            rByte(3) = &H0
        End If

        ' Cleared before sending so that the filter loop below runs on the count the device echoes
        ' in c(2), and runs zero times if any step fails.
        mCanFilter = 0
        total = 0
        For i = 0 To 7
            total = total * 256 + rByte(7 - i)
        Next
        If CanIoCtl(0, 1, &H40000040UI, total) = PCAN_ERROR_OK Then
            If mWait(&H40000040UI) Then
                If (mRecV.evData.c(0) = 8 And mRecV.evData.c(1) = 2) Then
                    mCanFilter = mRecV.evData.c(2)
                Else
                    MsgBox("Set para error")
                    Exit Function
                End If
            Else
                Exit Function
            End If
        Else
            MsgBox("Set para error")
            Exit Function
        End If

        '*******CAN Filter *********************
        If mCanFilter > 0 Then
            ' Each group takes two 4-byte words from mCFG starting at offset 32; for 2 groups, i
            ' runs 0 to 3 and reads mCFG(32) to mCFG(47), with i sent in byte 2 as the word index.
            For i = 0 To mCanFilter * 2 - 1
                rByte(7) = gHDSN(0)
                rByte(0) = 9
                rByte(1) = 2
                rByte(2) = i
                rByte(3) = mCFG(32 + i * 4)
                rByte(4) = mCFG(32 + i * 4 + 1)
                rByte(5) = mCFG(32 + i * 4 + 2)
                rByte(6) = mCFG(32 + i * 4 + 3)
                total = 0
                For j = 0 To 7
                    total = total * 256 + rByte(7 - j)
                Next
                If CanIoCtl(0, 1, &H40000040UI, total) = PCAN_ERROR_OK Then
                    If mWait(&H40000040UI) Then
                        If (mRecV.evData.c(0) = 9 And mRecV.evData.c(1) = 2) Then
                        Else
                            MsgBox("Set para error")
                            Exit Function
                        End If
                    Else
                        Exit Function
                    End If
                Else
                    MsgBox("Set para error")
                    Exit Function
                End If
            Next i
        End If

        '*******CAN Reset ********************
        rByte(7) = gHDSN(0)
        ' The reset command has subcode 0, and only its command byte is checked in the reply.
        rByte(0) = &HA
        rByte(1) = &H0

        total = 0
        For i = 0 To 7
            total = total * 256 + rByte(7 - i)
        Next
        If CanIoCtl(0, 1, &H40000040UI, total) = PCAN_ERROR_OK Then
            If mWait(&H40000040UI) Then
                If (mRecV.evData.c(0) = &HA) Then
                Else
                    MsgBox("Set para error")
                    Exit Function
                End If
            Else
                Exit Function
            End If
        Else
            MsgBox("Set para error")
            Exit Function
        End If
        Return True
    End Function

    Private Sub TreeViewDevices_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewDevices.AfterSelect
        labItems.Text = e.Node.Text
        PanelFilter.Visible = False
        ' Shows the right-hand panels for the chosen tree node by matching its text to mTVDevice1
        ' to mTVDevice4; other node texts change only the label and PanelFilter.
        Select Case e.Node.Text
            Case mTVDevice1
                PanelModbusRight.Visible = True
                PanelBlueTest.Visible = False
                PanelModbusRight.Dock = DockStyle.Fill
                ListViewComm.Visible = True
                ListViewComm.Dock = DockStyle.Fill
                ListViewCan1.Visible = False
                ListViewCan2.Visible = False
                panelComm.Visible = True
                panelRec.Visible = False
                panelSend.Visible = False
                PanelCanTest.Visible = False
            Case mTVDevice2
                PanelModbusRight.Visible = True
                PanelBlueTest.Visible = False
                PanelModbusRight.Dock = DockStyle.Fill
                ListViewComm.Visible = False
                ListViewCan1.Visible = True
                ListViewCan2.Visible = False
                ListViewCan1.Dock = DockStyle.Fill
                panelComm.Visible = True
                panelRec.Visible = False
                panelSend.Visible = False
                PanelCanTest.Visible = False
            Case mTVDevice3
                PanelModbusRight.Visible = False
                PanelBlueTest.Visible = True
                panelComm.Visible = False
                panelRec.Visible = False
                panelSend.Visible = False
                txtBlueTestRec.Dock = DockStyle.Fill
                PanelBlueTestBottom.Dock = DockStyle.Fill
                PanelBlueTestTop.Dock = DockStyle.Fill
                PanelBlueTest.Dock = DockStyle.Fill
                PanelCanTest.Visible = False
            Case mTVDevice4
                PanelCanTest.Dock = DockStyle.Fill
                PanelModbusRight.Visible = False
                panelComm.Visible = False
                panelRec.Visible = False
                panelSend.Visible = False
                PanelCanTest.Visible = True
                PanelBlueTest.Visible = False
        End Select
    End Sub

    Private Sub ListViewComm_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewComm.GotFocus
        panelComm.Visible = True
        PanelBottom.Visible = False
    End Sub

    Private Sub ListViewComm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewComm.SelectedIndexChanged
        ' Loads the selected row's name and value into the shared editor; the address row turns
        ' editing off because it cannot be written.
        For Each itm As ListViewItem In ListViewComm.SelectedItems
            labComName.Text = itm.SubItems.Item(0).Text
            txtComEdit.Text = itm.SubItems.Item(1).Text
            Select Case itm.SubItems.Item(0).Text
                Case "BlueTooth Name"
                    labEditHelp.Text = "Input 1-11 Bytes"
                    txtComEdit.Enabled = True
                Case "BlueTooth Password"
                    labEditHelp.Text = "Input 4 number"
                    txtComEdit.Enabled = True
                Case "BlueTooth Address"
                    labEditHelp.Text = "该固件不支持地址修改(The firmware does not support address modification)"

                    txtComEdit.Enabled = False
            End Select
        Next
    End Sub

    Private Sub btnBlueTestSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlueTestSend.Click
        BlueComm(txtBlueTestSend.Text)
    End Sub

    Private Sub btnSetTestMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnBlueRecClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlueRecClear.Click
        txtBlueTestRec.Text = ""
    End Sub

    Private Sub btnDownLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownLoad.Click
        ' BlueType 5 uses the shorter sequence. On success the chosen routine shows its own
        ' message box and this handler shows a second one.
        If gGlobal.BlueType = 5 Then
            If DownLoadPara_42() = True Then
                MsgBox("Download data Success!")
            End If
        Else
            If DownLoadPara_05() = True Then
                MsgBox("Download data Success!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' isUpLoad stays True only while the AT exchange runs and is cleared on every exit from that
    ''' stage, before the CAN settings are sent.
    ''' </summary>
    Function DownLoadPara_05() As Boolean
        '下载所有蓝牙配置到模块
        isUpLoad = True
        ' 1500 ms makes the progress bar step every 15 ms until it fills or processValue is forced
        ' to 100.
        ProcessBar("Downloading......", 1500)
        BlueSetOn()
        Threading.Thread.Sleep(1000)
        BlueTestMode(1)
        BlueComm("AT")
        ' Each command must be answered with "OK" followed by CR LF before the next one is sent.
        If mWaitAtAck("OK" & vbCrLf) = False Then
            isUpLoad = False
            MsgBox("Over time")
            Exit Function
        End If
        BlueComm("AT+NAME=" & ListViewComm.Items(0).SubItems.Item(1).Text)
        If mWaitAtAck("OK" & vbCrLf) = False Then
            isUpLoad = False
            MsgBox("Over time")
            Exit Function
        End If

        BlueComm("AT+PSWD=" & ListViewComm.Items(1).SubItems.Item(1).Text)
        If mWaitAtAck("OK" & vbCrLf) = False Then
            isUpLoad = False
            MsgBox("Over time")
            Exit Function
        End If

        ' Fixes the module UART at 115200 with both following fields 0, regardless of anything
        ' shown in the form.
        BlueComm("AT+UART=115200,0,0")
        If mWaitAtAck("OK" & vbCrLf) = False Then
            isUpLoad = False
            MsgBox("Over time")
            Exit Function
        End If

        ' Bluetooth setup mode is switched off and given a second to settle before the CAN
        ' commands go out.
        BlueSetOff()
        Threading.Thread.Sleep(1000)
        isUpLoad = False
        If SetCanPara() = False Then Exit Function
        ' Forcing 100 makes the next timer tick hide and stop the progress bar.
        processValue = 100
        MsgBox("down Param Success!")
        Return True
    End Function

    ''' <summary>
    ''' Differs from DownLoadPara_05 by waiting for "OK" without CR LF and by sending only the name,
    ''' with no password or UART command.
    ''' </summary>
    Function DownLoadPara_42() As Boolean
        '下载所有蓝牙配置到模块
        isUpLoad = True
        ProcessBar("Downloading......", 1500)
        BlueSetOn()
        Threading.Thread.Sleep(1000)
        BlueTestMode(1)
        BlueComm("AT")
        If mWaitAtAck("OK") = False Then
            isUpLoad = False
            MsgBox("Over time")
            Exit Function
        End If
        BlueComm("AT+NAME=" & ListViewComm.Items(0).SubItems.Item(1).Text)
        If mWaitAtAck("OK") = False Then
            isUpLoad = False
            MsgBox("Over time")
            Exit Function
        End If

        BlueSetOff()
        Threading.Thread.Sleep(1000)
        isUpLoad = False
        If SetCanPara() = False Then Exit Function
        processValue = 100
        MsgBox("down Param Success!")
        Return True
    End Function
    ''' <summary>
    ''' Writes the editor text into the selected row of whichever list is visible and colours the
    ''' row with UpdateColor only when its value actually changed. Loading a row into the editor
    ''' calls this handler too, but leaves the colour unchanged because the value is the same.
    ''' </summary>
    Private Sub txtComEdit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComEdit.TextChanged
        Dim oldValue, oldValue2 As String
        Dim itm2 As ListViewItem
        If ListViewComm.Visible = True Then
            For Each itm2 In ListViewComm.SelectedItems
                oldValue = itm2.SubItems.Item(1).Text
                itm2.SubItems.Item(1).Text = txtComEdit.Text
                If oldValue <> itm2.SubItems.Item(1).Text Then
                    itm2.BackColor = UpdateColor
                End If
            Next
        End If
        If ListViewCan1.Visible = True Then
            For Each itm2 In ListViewCan1.SelectedItems
                oldValue2 = itm2.SubItems.Item(1).Text
                itm2.SubItems.Item(1).Text = txtComEdit.Text
                If oldValue2 <> itm2.SubItems.Item(1).Text Then
                    itm2.BackColor = UpdateColor
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' For the filter row on firmware above 301, the filter panel replaces the text editor, and the
    ''' checkbox mirrors whether the row value is exactly "1".
    ''' </summary>
    Private Sub ListViewCan1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewCan1.SelectedIndexChanged
        For Each itm As ListViewItem In ListViewCan1.SelectedItems
            labComName.Text = itm.SubItems.Item(0).Text
            txtComEdit.Text = itm.SubItems.Item(1).Text
            PanelFilter.Visible = False
            panelComm.Visible = True
            Select Case itm.SubItems.Item(0).Text

                Case "Can Baud"
                    labEditHelp.Text = "输入数字0 到 14,对应波特率(baud rate is input 0-14 number list):" & vbCrLf & _
                        " 0 -- 1000K, 1 -- 800K, 2 -- 666K," & vbCrLf & _
                        " 3 -- 500K, 4 -- 400K, 5 -- 250K," & vbCrLf & _
                        " 6 -- 200K, 7 -- 125K, 8 -- 100K," & vbCrLf & _
                        " 9 -- 80K, 10 -- 50K, 11 -- 40K," & vbCrLf & _
                        " 12 -- 20K, 13 -- 10K, 14 -- 5K,"
                    txtComEdit.Enabled = True
                Case "Can Mode"
                    labEditHelp.Text = "输入(mode set):0 -- 正常模式(normal mode)" & vbCrLf & _
                        "     2 -- 只听模式(listen only)" & vbCrLf & _
                        "     4 -- 回环模式(loop back)"
                    txtComEdit.Enabled = True
                Case "Can Filter"
                    If Val(mType) > 301 Then
                        panelComm.Visible = False
                        PanelFilter.Visible = True
                        If itm.SubItems.Item(1).Text = "1" Then
                            chkEnableFilter.Checked = True
                        Else
                            chkEnableFilter.Checked = False
                        End If
                    Else
                        panelComm.Visible = True
                        PanelFilter.Visible = False
                        labEditHelp.Text = "该固件不支持滤波设置(The firmware does not support filtering settings.)"
                        txtComEdit.Enabled = False
                    End If
            End Select
        Next
    End Sub

    Private Sub cbbBaudrates_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbBaudrates.SelectedIndexChanged
        m_Baudrate = cbbBaudrates.SelectedIndex
    End Sub

    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        ' Only a PCAN_ERROR_XMTFULL result blocks enabling the Write button; any other status
        ' enables it.
        If CanSetBaudrate(0, 1, m_Baudrate) = PCAN_ERROR_XMTFULL Then
            MsgBox("Set baud error")
            Exit Sub
        End If

        btnWrite.Enabled = True
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim var As CMSG_T
        Dim tbx As TextBox
        Dim i As Integer

        ' Data is always an 8-byte array, so up to 8 bytes can be copied regardless of the length
        ' given.
        var = New CMSG_T With {.Data = New Byte(7) {}, _
                               .Reserved = New Byte(1) {}}
        var.ID = Convert.ToUInt32(txtID.Text, 16)
        var.Len = nudLength.Value
        If chbExtended.Checked Then
            ' Bit 29 (&H20000000) marks an extended ID; ReadMessages tests the same bit, and the
            ' ID it prints still includes it.
            var.ID += &H20000000
        End If
        If chbRemote.Checked Then
            ' Adding 16 sets bit 4 of Len to mark a remote frame, which carries no data bytes;
            ' ReadMessages decodes this bit as "Romte".
            var.Len += 16
        Else
            tbx = txtData0
            ' Data bytes are read as hex from txtData0 and then from the next controls in tab
            ' order; with length 3, txtData0 and the two controls after it are read.
            For i = 0 To var.Len - 1
                var.Data(i) = Convert.ToByte(tbx.Text, 16)
                If i < 7 Then
                    tbx = Me.GetNextControl(tbx, True)
                End If
            Next
        End If
        ' Queues the frame at the head of the send ring buffer. ID, Len and the Data array are
        ' copied into the slot, while Reserved is not.
        mCan.gSendMsgBuf(mCan.gSendMsgBufHead).ID = var.ID
        mCan.gSendMsgBuf(mCan.gSendMsgBufHead).Len = var.Len
        mCan.gSendMsgBuf(mCan.gSendMsgBufHead).Data = var.Data
        mCan.gSendMsgBufHead += 1
        ' The head index wraps to 0 once it reaches 1000000.
        If mCan.gSendMsgBufHead >= 1000000 Then mCan.gSendMsgBufHead = 0
    End Sub

    Private Sub btnMsgClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMsgClear.Click
        lbxRec.Items.Clear()
    End Sub

    ''' <summary>
    ''' Drains received frames from tail to head and formats each one as a text line. For example,
    ''' ID &amp;H123 with two data bytes 01 and 02 gives "Rec:   ID:00000123h Format:Data
    ''' Type:Stand  Data:01h02h".
    ''' </summary>
    Private Sub ReadMessages()
        Dim var As CMSG_T
        Dim i As Integer
        Dim rstr, tstr As String

        Dim c As Integer
        'Read the queue
        c = 0
        Do While mCan.gRecMsgBufHead <> mCan.gRecMsgBufTail

            var = mCan.gRecMsgBuf(mCan.gRecMsgBufTail)
            mCan.gRecMsgBufTail += 1
            ' The tail wraps at REC_MSG_BUF_MAX, so it follows the producer's head around the same
            ' ring.
            If mCan.gRecMsgBufTail >= ComProc.REC_MSG_BUF_MAX Then mCan.gRecMsgBufTail = 0

            rstr = "Rec: "

            tstr = "  ID:" & String.Format("{0:X8}h", var.ID)
            rstr &= tstr

            'Format
            rstr &= " Format:"
            If (var.Len And &H10) = &H10 Then
                tstr = "Romte "
            Else
                tstr = "Data "
            End If
            rstr &= tstr
            'Type
            rstr &= " Type:"
            If (var.ID And &H20000000) = &H20000000 Then
                tstr = "Exten "
            Else
                tstr = "Stand "
            End If
            rstr &= tstr
            'data
            If (var.Len And &H10) = &H0 Then
                rstr &= " Data:"
                ' The count is capped at 8 because Data holds only 8 bytes.
                If var.Len > 8 Then var.Len = 8
                For i = 0 To var.Len - 1
                    tstr = String.Format("{0:X2}h", var.Data(i))
                    rstr &= tstr
                Next
            End If
            lbxRec.Items.Add(rstr)
            ' Once more than 500 lines are listed, the whole list is cleared rather than trimmed.
            If lbxRec.Items.Count > 500 Then lbxRec.Items.Clear()
            c = c + 1
            ' At most 50 frames are handled per call; the rest wait for the next timer tick, which
            ' keeps one tick from blocking the UI for long.
            If c >= 50 Then Return
            Application.DoEvents()
        Loop
    End Sub

    Private Sub TimerCanTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCanTest.Tick
        ReadMessages()


    End Sub

    Private Sub chkEnableCanTest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableCanTest.CheckedChanged
        If chkEnableCanTest.Checked = True Then
            gpbCanTest1.Enabled = True
            gpbCanTest2.Enabled = True
            gpbCanTest3.Enabled = True
        Else
            gpbCanTest1.Enabled = False
            gpbCanTest2.Enabled = False
            gpbCanTest3.Enabled = False

        End If
        ' A fresh array is used, so only bytes 0, 1 and 7 are non-zero. Command 11 switches device
        ' test mode with byte 1 set to 1 or 0, and a timeout is left for mWait to report.
        Dim rByte(7) As Byte
        Dim total As ULong = 0

        Dim i As Short

        '*******Enable Can Test*********************
        rByte(7) = gHDSN(0)
        rByte(0) = 11
        If chkEnableCanTest.Checked = True Then
            rByte(1) = 1
        Else
            rByte(1) = 0
        End If

        total = 0
        For i = 0 To 7
            total = total * 256 + rByte(7 - i)
        Next
        If CanIoCtl(0, 1, &H40000040UI, total) = PCAN_ERROR_OK Then
            If mWait(&H40000040UI) Then
                If (mRecV.evData.c(0) = 11) Then
                Else
                    MsgBox("Init setting error")
                End If
            End If
        Else
            MsgBox("Init setting error")
        End If
    End Sub

    Private Sub PanelBlueTestBottom_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelBlueTestBottom.Paint

    End Sub

    ''' <summary>
    ''' Switches the module's test mode to match the checkbox, enabling the console controls only
    ''' while it is on.
    ''' </summary>
    Private Sub chkEnableBluetest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableBluetest.CheckedChanged
        If chkEnableBluetest.Checked = True Then
            PanelBlueTestBottom.Enabled = True
            Panel13.Enabled = True
            BlueTestMode(1)
        Else
            BlueTestMode(0)
            PanelBlueTestBottom.Enabled = False
            Panel13.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Resets progress and starts a timer whose 100 ticks span roughly tim milliseconds.
    ''' </summary>
    Sub ProcessBar(ByVal vstr As String, ByVal tim As Integer)
        processValue = 0
        labProcess.Text = vstr
        PanelProcess.Visible = True
        ' tim / 100 is rounded to an Integer, so tim must be at least 50; below that the interval
        ' rounds to 0, which Timer rejects.
        TimerProcess.Interval = tim / 100
        TimerProcess.Enabled = True

    End Sub

    Private Sub TimerProcess_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProcess.Tick
        ' Hiding happens on the tick that sees 100, and that same tick still shows 100 before the
        ' value goes on to 101.
        If processValue >= 100 Then
            PanelProcess.Visible = False
            TimerProcess.Enabled = False
        End If
        ProgressBar1.Value = processValue
        processValue = processValue + 1
    End Sub

    ''' <summary>
    ''' Builds an INI-style text with sections for the serial number, the Bluetooth values, the CAN
    ''' values and the filter words, then writes it to the chosen file; cancelling discards the
    ''' text.
    ''' </summary>
    Private Sub btnSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAs.Click
        Dim tstr As String = ""
        Dim i As Integer
        Dim j As Integer
        Dim t2 As Long
        tstr = "[Setting]" & vbCrLf
        tstr &= "SN=" & mSN & vbCrLf


        tstr &= "[" & mTVDevice1 & "]" & vbCrLf
        tstr &= "BlueTooth Name=" & ListViewComm.Items(0).SubItems.Item(1).Text & vbCrLf
        tstr &= "BlueTooth Password=" & ListViewComm.Items(1).SubItems.Item(1).Text & vbCrLf
        tstr &= "BlueTooth Address=" & ListViewComm.Items(2).SubItems.Item(1).Text & vbCrLf

        tstr &= "[" & mTVDevice2 & "]" & vbCrLf
        tstr &= "Can Baud=" & ListViewCan1.Items(0).SubItems.Item(1).Text & vbCrLf
        tstr &= "Can Mode=" & ListViewCan1.Items(1).SubItems.Item(1).Text & vbCrLf
        tstr &= "Can Filter=" & ListViewCan1.Items(2).SubItems.Item(1).Text & vbCrLf
        tstr &= "[Filter]" & vbCrLf
        tstr &= "num=" & mFilterGroup_V3.ToString & vbCrLf
        If mFilterGroup_V3 > 0 Then
            For i = 0 To mFilterGroup_V3 * 2 - 1
                t2 = 0
                For j = 0 To 3
                    ' Reads each 4-byte group in reverse to form a little-endian word; bytes 01 02
                    ' 03 04 at mCFG(32) to mCFG(35) are written as "0=04030201".
                    t2 = t2 * 256 + mCFG(32 + i * 4 + 3 - j)
                Next
                tstr &= i.ToString & "=" & String.Format("{0:X8}", t2) & vbCrLf
            Next

        End If

        SaveFileDialog1.InitialDirectory = Application.StartupPath
        SaveFileDialog1.Filter = "All files (*.cfg)|*.cfg"
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.FileName = ""
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim sw2 As StreamWriter
            ' The file is written with the GB2312 encoding so the Chinese text in values is kept,
            ' and an existing file is overwritten.
            sw2 = New StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.GetEncoding("gb2312"))
            sw2.Write(tstr)
            sw2.Close()
            MsgBox("Save As Success!")
        Else
            Exit Sub
        End If


    End Sub
End Class

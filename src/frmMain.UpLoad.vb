' Configures a Bluetooth module and reads back CAN settings through an ECan adapter, using
' ECANDll.CanIoCtl to send 8-byte command words and adapter events to receive replies. Each
' command word carries a command code in its lowest byte and gHDSN(0), filled by GethdSN, in its
' highest byte. TimerRec calls ReadEvent, which records reply events in mRecEvent and mRecV and
' sends data bytes to atAck or BlueTestRecStr depending on isUpLoad. mWait and mWaitAtAck loop
' with DoEvents so that timer keeps running while they wait. The upload routines turn the module
' on, send AT queries with BlueComm, parse replies from atAck, turn it off and then call
' GetCanPara.
Imports System.IO.Ports
Imports System.Threading
Imports System.Runtime.Remoting.Messaging
Imports CANBlueConfig.ECan
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Splits the 64-bit serial into bytes, least significant first, so gHDSN(0) is the lowest
    ''' byte; a serial of &amp;H0102 gives gHDSN(0)=&amp;H02 and gHDSN(1)=&amp;H01. If byte 2 is
    ''' &amp;H15 the message is shown and End closes the whole application.
    ''' </summary>
    Public Sub GethdSN()
        Dim mUlong As UInt64
        If ECANDll.CanIoCtl(0, 1, ECANDll.ECAN_IOCTL_GET_hdSN, mUlong) = ECANStatus.PCAN_ERROR_OK Then
            mUlong = mUlong Mod &H8000000000000000
            For i As Integer = 0 To 7
                gHDSN(i) = mUlong Mod &H100
                mUlong = mUlong \ &H100
            Next
            'check if oem devise.
            If gHDSN(2) = &H15 Then
                MsgBox("OEM Deivce can not use")
                End
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads at most one event per call. Events &amp;H40002000 and &amp;H40001001 are dropped,
    ''' &amp;H40000041 carries module data bytes, and any other event is kept as the reply that
    ''' mWait is polling for.
    ''' </summary>
    Public Sub ReadEvent()
        Dim ii As UInt32
        Dim mMsg As EVMSG, mCount As UInt32
        Dim myEventObj As New Threading.Overlapped()
        mCount = 1
        stsResult = ECANDll.CanReadEvent(ii, 1, mMsg, mCount, myEventObj)

        If (stsResult = ECANStatus.PCAN_ERROR_OK) And (mCount > 0) Then
            If mMsg.evID = &H40002000 Or mMsg.evID = &H40001001 Then
                Exit Sub
            ElseIf mMsg.evID = &H40000041 Then
                For i = 0 To 7
                    ' Zero bytes are skipped, so a data byte of 0 never reaches either buffer.
                    If mMsg.evData.c(i) > 0 Then
                        If isUpLoad = False Then 'if not uploading then save data
                            If rdbBlueRecHex.Checked = True Then
                                ' Hex adds no leading zero, so byte &H0A is appended as "A ".
                                BlueTestRecStr = BlueTestRecStr & Hex(mMsg.evData.c(i)) & " "
                            Else
                                BlueTestRecStr = BlueTestRecStr & Chr(mMsg.evData.c(i))
                            End If
                        Else
                            atAck = atAck & Chr(mMsg.evData.c(i)) 'if uploading then save upload data
                        End If
                    End If
                Next
            Else
                ' mWait checks mRecEvent and then reads mRecV. Both run on the UI thread, with
                ' ReadEvent reached through the DoEvents calls in mWait, so both fields are set
                ' before the match is seen.
                mRecEvent = mMsg.evID 'other events
                mRecV = mMsg
            End If
        End If
    End Sub


    ''' <summary>
    ''' The reply fields are cleared first so an earlier reply cannot satisfy this wait. The time
    ''' check ends the loop after 2000 one-millisecond sleeps, before the 3000 bound is reached. On
    ''' timeout it shows a message and returns False, so callers exit without a message of their
    ''' own.
    ''' </summary>
    Public Function mWait(mEID As UInt32) As Boolean
        Dim time As Integer = 0
        mRecEvent = 0
        For i As Integer = 0 To 7
            mRecV.evData.c(i) = 0
        Next
        time = 0
        For i As Integer = 1 To 3000
            Thread.Sleep(1)
            Windows.Forms.Application.DoEvents()
            time += 1
            If mRecEvent = mEID Then
                Return True
            End If
            If time >= 2000 Then
                MsgBox("connect over time")
                Return False
            End If
        Next
    End Function

    ''' <summary>
    ''' Sends command 1 and expects the device to echo 1 in reply byte 0. If mWait times out,
    ''' nothing more happens here because mWait already reported it.
    ''' </summary>
    Public Sub BlueSetOn()
        Dim mUlong As UInt64 = 0
        Dim mCode(7) As Byte
        mCode(7) = gHDSN(0)
        mCode(0) = 1
        mUlong = 0
        For j As Int16 = 0 To 7
            ' Packs mCode from mCode(7) down to mCode(0), so mCode(0) ends up as the lowest byte.
            ' With gHDSN(0)=&H12 and command 1 the word is &H1200000000000001.
            mUlong = mUlong * &H100 + mCode(7 - j)
        Next
        'write bullal config
        If ECANDll.CanIoCtl(0, 1, &H40000040, mUlong) = ECANStatus.PCAN_ERROR_OK Then
            If (mWait(&H40000040) = True) Then
                If mRecV.evData.c(0) <> 1 Then
                    MsgBox("Init set error")
                    Exit Sub
                End If
            End If
        Else
            MsgBox("Init set error")
        End If
    End Sub

    ''' <summary>
    ''' Same exchange as BlueSetOn, but with command 2 and an expected echo of 2.
    ''' </summary>
    Public Sub BlueSetOff()
        Dim mUlong As UInt64 = 0
        Dim mCode(7) As Byte
        mCode(7) = gHDSN(0)
        mCode(0) = 2
        mUlong = 0
        For j As Int16 = 0 To 7
            mUlong = mUlong * &H100 + mCode(7 - j)
        Next
        'write bullal config
        If ECANDll.CanIoCtl(0, 1, &H40000040, mUlong) = ECANStatus.PCAN_ERROR_OK Then
            If (mWait(&H40000040) = True) Then
                If mRecV.evData.c(0) <> 2 Then
                    MsgBox("Init set error")
                    Exit Sub
                End If
            End If
        Else
            MsgBox("Init set error")
        End If
    End Sub

    ''' <summary>
    ''' Command 5, with en in byte 1; the reply must echo 5 in byte 0.
    ''' </summary>
    Public Sub BlueTestMode(ByVal en As Byte) 'en =0 test mode=on, else is test mode =off
        Dim mUlong As UInt64 = 0
        Dim mCode(7) As Byte
        mCode(7) = gHDSN(0)
        mCode(0) = 5
        mCode(1) = en
        mUlong = 0
        For j As Int16 = 0 To 7
            mUlong = mUlong * &H100 + mCode(7 - j)
        Next
        'write bullal config
        If ECANDll.CanIoCtl(0, 1, &H40000040, mUlong) = ECANStatus.PCAN_ERROR_OK Then
            If (mWait(&H40000040) = True) Then
                If mRecV.evData.c(0) <> 5 Then
                    MsgBox("Init set error")
                    Exit Sub
                End If
            End If
        Else
            MsgBox("Init set error")
        End If
    End Sub

    ''' <summary>
    ''' Sends the string in 4-character chunks. Each frame holds command 3 in byte 0, the chunk
    ''' index in byte 1 and up to four characters in bytes 3 to 6. Command 4 then follows with the
    ''' total length.
    ''' </summary>
    Public Sub BlueComm(ByVal ComStr As String)
        Dim mUlong As UInt64 = 0
        Dim mCode(7) As Byte
        Dim slen As Integer = ComStr.Length
        ' Runs slen\4+1 times: "AT" sends one chunk, and an 8-character string sends chunks 0, 1
        ' and 2, with chunk 2 empty.
        For n As Integer = 0 To slen \ 4
            ' Clears the previous chunk so a short last chunk does not carry old characters in its
            ' unused bytes.
            ReDim mCode(7)
            mCode(7) = gHDSN(0)
            mCode(0) = 3
            ' n goes into a Byte, so strings of 1024 or more characters raise an overflow here.
            mCode(1) = n
            For i As Integer = 0 To 3
                If 4 * n + i + 1 > slen Then
                    Exit For
                End If
                mCode(3 + i) = Asc(Mid(ComStr, 4 * n + i + 1, 1))
            Next
            mUlong = 0
            For j As Integer = 0 To 7
                mUlong = mUlong * &H100 + mCode(7 - j)
            Next
            If ECANDll.CanIoCtl(0, 1, &H40000040, mUlong) = ECANStatus.PCAN_ERROR_OK Then
                If (mWait(&H40000040) = True) Then
                    ' The reply must echo both command 3 and this chunk's index before the next
                    ' chunk is sent.
                    If mRecV.evData.c(0) = 3 And mRecV.evData.c(1) = n Then
                    Else
                        MsgBox("Write para error")
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                MsgBox("Write para error")
                Exit Sub
            End If
        Next
        mCode(7) = gHDSN(0)
        mCode(0) = 4
        ' slen goes into a Byte, so a string longer than 255 characters raises an overflow here,
        ' after all of its chunks have been sent.
        mCode(1) = slen
        mUlong = 0
        For j As Integer = 0 To 7
            mUlong = mUlong * &H100 + mCode(7 - j)
        Next
        If ECANDll.CanIoCtl(0, 1, &H40000040, mUlong) = ECANStatus.PCAN_ERROR_OK Then
            If (mWait(&H40000040) = True) Then
                If mRecV.evData.c(0) <> 4 Then
                    MsgBox("Write para error")
                    Exit Sub
                End If
            End If
        Else
            MsgBox("Save para error")
        End If
    End Sub

    ''' <summary>
    ''' atAck replaces txtRec's text each tick, while BlueTestRecStr is appended to the test box and
    ''' then emptied. Both run on the UI thread, so no bytes are lost between the append and the
    ''' clear.
    ''' </summary>
    Private Sub TimerStatus_Tick(sender As System.Object, e As System.EventArgs) Handles TimerStatus.Tick
        If atAck <> "" Then
            txtRec.Text = atAck
        End If
        txtBlueTestRec.Text = txtBlueTestRec.Text & BlueTestRecStr
        BlueTestRecStr = ""
    End Sub

    Private Sub btnBlueSetOff_Click(sender As System.Object, e As System.EventArgs) Handles btnBlueSetOff.Click
        BlueSetOff()
    End Sub

    Private Sub btnBlueTestMode_Click(sender As System.Object, e As System.EventArgs) Handles btnBlueTestMode.Click
        BlueTestMode(1)
    End Sub

    Private Sub btnBlueSetOn_Click(sender As System.Object, e As System.EventArgs) Handles btnBlueSetOn.Click
        BlueSetOn()
    End Sub

    Private Sub btnComSend_Click(sender As System.Object, e As System.EventArgs) Handles btnComSend.Click
        BlueComm(txtAT.Text)
    End Sub

    Private Sub btnConnect_Click(sender As System.Object, e As System.EventArgs) Handles btnConnect.Click
        Me.TreeViewDevices.Nodes.Clear()
        FindDevice(3)
    End Sub


    Private Sub btnOpen_Click(sender As System.Object, e As System.EventArgs)
        FindDevice(3)
    End Sub

    Private Sub TimerSend_Tick(sender As System.Object, e As System.EventArgs) Handles TimerSend.Tick
        If g_DeviceConnect Then
            mCan.SendTime()
        End If

    End Sub

    ''' <summary>
    ''' This tick is the only place in this code that calls ReadEvent, so mWait and mWaitAtAck see
    ''' replies only through the DoEvents calls that let it run.
    ''' </summary>
    Private Sub TimerRec_Tick(sender As System.Object, e As System.EventArgs) Handles TimerRec.Tick
        If g_DeviceConnect Then
            mCan.RecTime()
            ReadEvent()
        End If

    End Sub

    ''' <summary>
    ''' Clears atAck and then waits up to 4000 one-millisecond iterations for mAck to appear
    ''' anywhere in it. After a match, three 50 ms pauses with DoEvents let the rest of the reply
    ''' arrive before returning. On timeout it returns False without a message, and callers show
    ''' their own.
    ''' </summary>
    Public Function mWaitAtAck(mAck As String) As Boolean
        Dim time As Integer = 0
        atAck = ""
        time = 0
        For i As Integer = 1 To 4000
            Thread.Sleep(1)
            Windows.Forms.Application.DoEvents()
            time += 1
            If InStr(atAck, mAck) > 0 Or atAck = mAck Then
                ' Without these pauses, the lines after OK could still be arriving when the caller
                ' parses atAck.
                Thread.Sleep(50)
                Windows.Forms.Application.DoEvents()
                Thread.Sleep(50)
                Windows.Forms.Application.DoEvents()
                Thread.Sleep(50)
                Windows.Forms.Application.DoEvents()
                Return True
            End If
            If time >= 4000 Then
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' The upload routines fill these rows by position 0 to 2, so the order of Add calls must
    ''' match.
    ''' </summary>
    Public Sub newListViewComm()
        Me.ListViewComm.Items.Clear()
        Me.ListViewComm.Items.Add("BlueTooth Name", "BlueTooth Name", 0)
        Me.ListViewComm.Items.Item("BlueTooth Name").SubItems.Add(" ")
        Me.ListViewComm.Items.Add("BlueTooth Password", "BlueTooth Password", 0)
        Me.ListViewComm.Items.Item("BlueTooth Password").SubItems.Add(" ")
        Me.ListViewComm.Items.Add("BlueTooth Address", "BlueTooth Address", 0)
        Me.ListViewComm.Items.Item("BlueTooth Address").SubItems.Add(" ")
    End Sub

    Public Sub newListViewCan1()
        Me.ListViewCan1.Items.Clear()
        Me.ListViewCan1.Items.Add("Can Baud", "Can Baud", 0)
        Me.ListViewCan1.Items.Item("Can Baud").SubItems.Add(" ")
        Me.ListViewCan1.Items.Add("Can Mode", "Can Mode", 0)
        Me.ListViewCan1.Items.Item("Can Mode").SubItems.Add(" ")
        Me.ListViewCan1.Items.Add("Can Filter", "Can Filter", 0)
        Me.ListViewCan1.Items.Item("Can Filter").SubItems.Add(" ")
    End Sub

    ''' <summary>
    ''' Sequence for modules other than type 5: turn on, enter test mode, check with AT, query name,
    ''' password and address, turn off, then read CAN settings. isUpLoad stays True so ReadEvent
    ''' routes replies to atAck, and it is reset on every early exit.
    ''' </summary>
    Public Sub upload_05()

        isUpLoad = True 'upload flags ,data do not write process box
        ProcessBar("Uploading......", 1500)
        newListViewComm()
        BlueSetOn()
        Thread.Sleep(1000)
        BlueTestMode(1) 'goto test mode
        BlueComm("AT") 'check connect
        If mWaitAtAck("OK" & vbCrLf) <> True Then
            isUpLoad = False
            MsgBox("Communication over time")
            Exit Sub
        End If
        BlueComm("AT+NAME?") 'get blue name
        If mWaitAtAck("OK" & vbCrLf) <> True Then
            isUpLoad = False
            MsgBox("Communication over time")
            Exit Sub
        End If
        ' Takes the text before the first line break in atAck and drops its first 6 characters. A
        ' first line of 9 characters leaves the last 3.
        BlueName = atAck.Split(vbCrLf)(0)
        ' A first line of exactly 6 characters passes this check and gives an empty name.
        If BlueName.Length > 5 Then
            BlueName = BlueName.Substring(6, BlueName.Length - 6)
        Else
            isUpLoad = False
            MsgBox("data error")
            Exit Sub
        End If
        BlueComm("AT+PSWD?") 'get bluepassword
        If mWaitAtAck("OK" & vbCrLf) <> True Then
            isUpLoad = False
            MsgBox("Communication over time")
            Exit Sub
        End If
        BluePSWD = atAck.Split(vbCrLf)(0)
        ' The password has no length check, so a first line under 6 characters throws here.
        BluePSWD = BluePSWD.Substring(6, BluePSWD.Length - 6)
        BlueComm("AT+ADDR?") 'get bulleaddress
        If mWaitAtAck("OK" & vbCrLf) <> True Then
            isUpLoad = False
            MsgBox("Communication over time")
            Exit Sub
        End If
        BlueADDR = atAck.Split(vbCrLf)(0)
        BlueADDR = BlueADDR.Substring(6, BlueADDR.Length - 6)

        Me.ListViewComm.Items(0).SubItems(1).Text = BlueName
        Me.ListViewComm.Items(1).SubItems(1).Text = BluePSWD
        Me.ListViewComm.Items(2).SubItems(1).Text = BlueADDR
        BlueSetOff()
        Thread.Sleep(1000)
        isUpLoad = False
        isHaveData = True
        newListViewCan1()
        ' If GetCanPara fails, it has already shown its own message, and the success message is
        ' skipped.
        If GetCanPara() = False Then Exit Sub
        Me.ListViewCan1.Items(0).SubItems(1).Text = mCanBaud.ToString()
        Me.ListViewCan1.Items(1).SubItems(1).Text = mCanMode.ToString()
        ' For mType values above 301, the filter row shows chkEnableFilter, which GetCanPara has
        ' just set from the device's reply.
        If Val(mType) > 301 Then
            If chkEnableFilter.Checked = True Then
                Me.ListViewCan1.Items(2).SubItems(1).Text = "1"
            Else
                Me.ListViewCan1.Items(2).SubItems(1).Text = "0"
            End If
        Else
            Me.ListViewCan1.Items(2).SubItems(1).Text = "0"
        End If

        processValue = 100
        MsgBox("UpLoad Param Success")
    End Sub

    ''' <summary>
    ''' Type 5 variant: no BlueSetOn, replies are matched on "OK" without a line break, and only the
    ''' name is queried. The name loses 8 leading characters, while the password and address are
    ''' shown as fixed values.
    ''' </summary>
    Public Sub upload_42()

        isUpLoad = True
        ProcessBar("Uploading......", 1500)

        newListViewComm()
        Thread.Sleep(1000)
        BlueTestMode(1)
        BlueComm("AT")
        If mWaitAtAck("OK") <> True Then
            isUpLoad = False
            MsgBox("Communication over time")
            Exit Sub
        End If
        BlueComm("AT+NAME")
        If mWaitAtAck("OK") <> True Then
            isUpLoad = False
            MsgBox("Communication over time")
            Exit Sub
        End If
        BlueName = atAck.Split(vbCrLf)(0)
        ' Needs more than 8 characters; exactly 9 leaves a one-character name.
        If BlueName.Length > 8 Then
            BlueName = BlueName.Substring(8, BlueName.Length - 8)
        Else
            isUpLoad = False
            MsgBox("data error")
            Exit Sub
        End If
        BluePSWD = "***"
        BlueADDR = 0

        Me.ListViewComm.Items(0).SubItems(1).Text = BlueName
        Me.ListViewComm.Items(1).SubItems(1).Text = BluePSWD
        Me.ListViewComm.Items(2).SubItems(1).Text = BlueADDR
        BlueSetOff()
        Thread.Sleep(1000)
        isUpLoad = False
        isHaveData = True
        newListViewCan1()
        If GetCanPara() = False Then Exit Sub
        Me.ListViewCan1.Items(0).SubItems(1).Text = mCanBaud.ToString()
        Me.ListViewCan1.Items(1).SubItems(1).Text = mCanMode.ToString()
        If Val(mType) > 301 Then
            If chkEnableFilter.Checked = True Then
                Me.ListViewCan1.Items(2).SubItems(1).Text = "1"
            Else
                Me.ListViewCan1.Items(2).SubItems(1).Text = "0"
            End If
        Else
            Me.ListViewCan1.Items(2).SubItems(1).Text = "0"
        End If

        processValue = 100
        MsgBox("UpLoad Param Success")
    End Sub

    Private Sub btnUpLoad_Click(sender As System.Object, e As System.EventArgs) Handles btnUpLoad.Click

        ' BlueType 5 takes the shorter upload_42 sequence; every other value uses upload_05.
        If BlueType = 5 Then
            upload_42()
        Else
            upload_05()
        End If

    End Sub


    ''' <summary>
    ''' Queries baud (command 6), mode (7), filter count and enable (8), then each filter entry (9),
    ''' all with byte 1 set to 1. Each reply must echo both bytes. Any failure leaves through Exit
    ''' Function, which returns False, so True means every query succeeded.
    ''' </summary>
    Public Function GetCanPara() As Boolean

        'get can baud
        Dim mUlong As UInt64 = 0
        Dim mCode(7) As Byte
        mCode(7) = gHDSN(0)
        mCode(0) = 6
        mCode(1) = 1
        mUlong = 0
        For j As Integer = 0 To 7
            mUlong = mUlong * &H100 + mCode(7 - j)
        Next
        If ECANDll.CanIoCtl(0, 1, &H40000040, mUlong) = ECANStatus.PCAN_ERROR_OK Then
            If (mWait(&H40000040) = True) Then
                If mRecV.evData.c(0) = 6 And mRecV.evData.c(1) = 1 Then
                    ' Builds the baud from reply bytes 2 to 5, least significant first. Bytes
                    ' &H20, &HA1, &H07, &H00 give &H0007A120, which is 500000.
                    mCanBaud = mRecV.evData.c(5)
                    mCanBaud = mCanBaud * &H100 + mRecV.evData.c(4)
                    mCanBaud = mCanBaud * &H100& + mRecV.evData.c(3)
                    mCanBaud = mCanBaud * &H100& + mRecV.evData.c(2)
                Else
                    MsgBox("Read para error")
                    Exit Function
                End If
            Else
                Exit Function
            End If
        Else
            MsgBox("Read para error")
            Exit Function

        End If


        'get Can mode
        mCode(7) = gHDSN(0)
        mCode(0) = 7
        mCode(1) = 1
        mUlong = 0
        For j As Integer = 0 To 7
            mUlong = mUlong * &H100 + mCode(7 - j)
        Next
        If ECANDll.CanIoCtl(0, 1, &H40000040, mUlong) = ECANStatus.PCAN_ERROR_OK Then
            If (mWait(&H40000040) = True) Then
                If mRecV.evData.c(0) = 7 And mRecV.evData.c(1) = 1 Then
                    ' The mode is the single reply byte 2.
                    mCanMode = mRecV.evData.c(2)
                Else
                    MsgBox("Read para error")
                    Exit Function
                End If
            Else
                Exit Function
            End If
        Else
            MsgBox("Read para error")
            Exit Function
        End If


        'get Can filter
        mCanFilter = 0
        mCode(7) = gHDSN(0)
        mCode(0) = 8
        mCode(1) = 1
        mUlong = 0
        For j As Integer = 0 To 7
            mUlong = mUlong * &H100 + mCode(7 - j)
        Next
        If ECANDll.CanIoCtl(0, 1, &H40000040, mUlong) = ECANStatus.PCAN_ERROR_OK Then
            If (mWait(&H40000040) = True) Then
                If mRecV.evData.c(0) = 8 And mRecV.evData.c(1) = 1 Then
                    ' Byte 2 is the number of filter groups, and any nonzero byte 3 ticks
                    ' chkEnableFilter.
                    mCanFilter = mRecV.evData.c(2)
                    txtFilterGroup.Text = mCanFilter.ToString
                    If mRecV.evData.c(3) > 0 Then
                        chkEnableFilter.Checked = True
                    Else
                        chkEnableFilter.Checked = False
                    End If
                Else
                    MsgBox("Read para error")
                    Exit Function
                End If
            Else
                Exit Function
            End If
        Else
            MsgBox("Read para error")
            Exit Function
        End If


        Dim index As Integer = 0
        If mCanFilter > 0 Then
            ' Reads two entries per group, with the entry number in byte 2. Reply bytes 3 to 6
            ' fill four consecutive mCFG slots from index 32, so 2 groups read entries 0 to 3 into
            ' mCFG(32) through mCFG(47).
            For i As Integer = 0 To 2 * mCanFilter - 1
                mCode(7) = gHDSN(0)
                mCode(0) = 9
                mCode(1) = 1
                mCode(2) = i
                mUlong = 0
                For j As Byte = 0 To 7
                    mUlong = mUlong * &H100 + mCode(7 - j)
                Next
                If ECANDll.CanIoCtl(0, 1, &H40000040, mUlong) = ECANStatus.PCAN_ERROR_OK Then
                    If (mWait(&H40000040) = True) Then
                        If mRecV.evData.c(0) = 9 And mRecV.evData.c(1) = 1 Then
                            mCFG(32 + 4 * index) = mRecV.evData.c(3)
                            mCFG(33 + 4 * index) = mRecV.evData.c(4)
                            mCFG(34 + 4 * index) = mRecV.evData.c(5)
                            mCFG(35 + 4 * index) = mRecV.evData.c(6)
                            index += 1
                        Else
                            MsgBox("Read para error")
                            Exit Function
                        End If
                    Else
                        Exit Function
                    End If
                Else
                    MsgBox("Read para error")
                    Exit Function
                End If
            Next
            ' The group count goes into mCFG(31) next to the entries before ShowCFG is called.
            ' With no groups, mCFG and ShowCFG are left untouched.
            mCFG(31) = mCanFilter
            ShowCFG()
        End If
        Return True
    End Function
End Class

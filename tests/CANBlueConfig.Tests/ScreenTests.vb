''' <summary>
''' Exercises the two test screens through the window, the send and receive queues of ComProc
''' directly, and the text MessageStatus gives for frames, timestamps and bus events. Window tests
''' wait with Until, because received data arrives asynchronously.
''' </summary>
Public Class ScreenTests
    <Fact>
    Public Sub BluetoothTestSendsToThePeerAndShowsItsAnswerAsTextOrHex()
        Using screen As New Screen()
            screen.Connect()
            screen.Choose("BlueTooth Test")
            screen.Form.chkEnableBluetest.Checked = True
            Assert.True(screen.Form.PanelBlueTestBottom.Enabled)
            ' Sending while the box is still empty must raise no message box, as the final check
            ' on Messages shows.
            screen.Click("btnBlueTestSend")
            screen.Form.txtBlueTestSend.Text = "AB"
            screen.Click("btnBlueTestSend")
            screen.Until(Function() screen.Form.txtBlueTestRec.Text = "41 42 ")
            screen.Click("btnBlueRecClear")
            ' After clearing, ASCII mode shows the received bytes as plain text.
            screen.Form.rdbBlueRecASCII.Checked = True
            screen.Form.txtBlueTestSend.Text = "Hello CAN"
            screen.Click("btnBlueTestSend")
            screen.Until(Function() screen.Form.txtBlueTestRec.Text = "Hello CAN")
            Assert.Equal({"CANBlue Connect OK"}, screen.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub CanTestSendsFramesThatTheBusBringsBackIntoTheList()
        Using screen As New Screen()
            screen.Connect()
            screen.Choose("CAN Test")
            Dim received = screen.Find(Of ListBox)("lbxRec")
            screen.Form.chkEnableCanTest.Checked = True
            Assert.True(screen.Find(Of GroupBox)("gpbCanTest2").Enabled)
            screen.Find(Of ComboBox)("cbbBaudrates").SelectedIndex = 3
            ' After Init, the frames written come back into lbxRec as received lines.
            screen.Click("btnInit")
            screen.Find(Of TextBox)("txtID").Text = "123"
            screen.Find(Of NumericUpDown)("nudLength").Value = 2
            screen.Find(Of TextBox)("txtData0").Text = "11"
            screen.Find(Of TextBox)("txtData1").Text = "22"
            screen.Click("btnWrite")
            screen.Until(Function() received.Items.Count = 1)
            ' The ID is padded to eight hex digits with h, followed by format and type, then each
            ' data byte with h.
            Assert.Equal("Rec:   ID:00000123h Format:Data  Type:Stand  Data:11h22h", received.Items(0))

            screen.Click("btnMsgClear")
            screen.Find(Of CheckBox)("chbExtended").Checked = True
            screen.Find(Of CheckBox)("chbRemote").Checked = True
            screen.Click("btnWrite")
            ' Two writes give two identical lines, and the remote frame lists no data.
            screen.Click("btnWrite")
            screen.Until(Function() received.Items.Count = 2)
            Assert.Equal("Rec:   ID:20000123h Format:Romte  Type:Exten ", received.Items(0))
            Assert.Equal(received.Items(0), received.Items(1))
        End Using
    End Sub

    <Fact>
    Public Sub CanTestKeepsFramesQueuedWhileTheAdapterQueueIsFull()
        Dim handle As UInteger
        ECan.ECANDll.CanOpen(0, 3, 1000, 1000, 100, 100, handle)
        Dim can As New ComProc()
        For id As UInteger = 0 To 1009
            ' The send buffer is filled directly with 1010 frames, IDs 0 to 1009, and
            ' gSendMsgBufHead marks how many are queued.
            can.gSendMsgBuf(id) = New ECan.CMSG_T With {.ID = id, .Data = New Byte(7) {}}
        Next
        can.gSendMsgBufHead = 1010
        ' The adapter takes 1000 frames; the batches it refuses wait until the bus has been read.
        For i As Integer = 1 To 70
            can.SendTime()
        Next
        For i As Integer = 1 To 5
            can.RecTime()
            can.SendTime()
        Next
        ' Every frame arrives once and in order: the first gRecMsgBufHead received IDs equal 0 to
        ' 1009.
        Assert.Equal(Enumerable.Range(0, 1010).Select(Function(id) CUInt(id)), can.gRecMsgBuf.Take(CInt(can.gRecMsgBufHead)).Select(Function(frame) frame.ID))
    End Sub

    <Fact>
    Public Sub MessageStatusDescribesFramesAndBusEvents()
        Dim frame As New MessageStatus.TPCANMsg With {.ID = &H7FF, .LEN = 2, .DATA = {&H1, &HAB, 0, 0, 0, 0, 0, 0}}
        Dim status As New MessageStatus(frame, New MessageStatus.TPCANTimestamp With {.millis = 1500, .micros = 250}, 0)
        ' Only LEN data bytes are shown, each as two hex digits and a space.
        Assert.Equal({"7FF", "STANDARD", "DATA", "01 AB "}, {status.IdString, status.TypeString, status.FormatString, status.DataString})
        frame.MSGTYPE = MessageStatus.TPCANMessageType.PCAN_MESSAGE_EXTENDED_RTR
        status.Update(frame, New MessageStatus.TPCANTimestamp With {.millis = 1600, .micros = 500})
        ' An extended ID is padded to eight digits, and a remote frame shows a fixed text instead
        ' of data.
        Assert.Equal({"000007FF", "EXTENDED", "RTR", "Remote Request"}, {status.IdString, status.TypeString, status.FormatString, status.DataString})
        ' Millis are split into seconds and milliseconds, followed by micros: 1600 and 500 give
        ' 1.600.500.
        Assert.Equal("1.600.500", status.TimeString)
        status.ShowingPeriod = True
        ' With ShowingPeriod, the time is the gap to the previous timestamp: 1600.500 minus
        ' 1500.250 gives 0.100.250.
        Assert.Equal("0.100.250", status.TimeString)

        ' With the symbol set to Event, ID and data are read as bus event codes and shown as
        ' descriptions.
        status.SymbolString = "Event"
        status.Update(New MessageStatus.TPCANMsg With {.ID = 1073745929, .DATA = {&H42, 0, 0, 0}})
        Assert.Equal("总线错误", status.IdString)
        Assert.Equal("发送过程错误-格式错误-ID21...ID28错误", status.DataString)
        status.Update(New MessageStatus.TPCANMsg With {.ID = 1073745930, .DATA = {13}})
        Assert.Equal("仲裁错误", status.IdString)
        Assert.Equal("仲裁在扩展报文的第 12 位丢失", status.DataString)
    End Sub
End Class

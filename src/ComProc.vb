''' <summary>
''' Buffers CAN frames between the ECan driver and the rest of the program in two circular queues.
''' Each queue is an array with a head index where frames are written and a tail index where they
''' are read, and head equal to tail means empty. RecTime pulls driver frames in through
''' ReadMessages, advancing the receive head. SendTime hands frames from the send tail to the driver
''' in batches through SendMessages. Both indices wrap to 0 when they reach their queue's MAX
''' constant.
''' </summary>
Public Class ComProc
    '*************************************************
    '建立一个接受缓冲区，以使串口通信不丢失信息。并把接受缓冲区定义为循环队列。
    '*************************************************
    Public Const REC_MSG_BUF_MAX As Integer = 1000000
    ''' <summary>
    ''' VB sizes the array by upper bound, so it holds REC_MSG_BUF_MAX + 1 slots, but the head wraps
    ''' to 0 before it reaches the last one.
    ''' </summary>
    Public gRecMsgBuf(REC_MSG_BUF_MAX) As ECan.CMSG_T
    Public gRecMsgBufHead As UInteger = 0 '指向队列头
    Public gRecMsgBufTail As UInteger = 0 '指向队列尾
    '发送缓冲区
    Public Const SEND_MSG_BUF_MAX As Integer = 100000
    Public gSendMsgBuf(SEND_MSG_BUF_MAX) As ECan.CMSG_T
    Public gSendMsgBufHead As UInteger = 0 '指向队列头
    Public gSendMsgBufTail As UInteger = 0 '指向队列尾

    Private RecCount_1 As UInt16 = 0 '定时数组长度
    Private recFirst_1 As Int16 = 1 '为区分定时接收帧的特殊处理
    Private RecCount_2 As UInt16 = 0 '定时数组长度
    Private recFirst_2 As Int16 = 1 '为区分定时接收帧的特殊处理
    Public EnableRecProc As Boolean = False '允许接数据。
    Public EnableSendProc As Boolean = False '允许发数据。
    Public ConnectOK As Boolean = False

    Public BusData As UInt32
    Public BusData2 As UInt32
    Public Sub New()
        ConnectOK = True
        EnableRecProc = True
        EnableSendProc = True
    End Sub
    Public Sub RecTime()
        ReadMessages()

        Return
    End Sub
    Public Sub SendTime()


        SendMessages()

        Return
    End Sub



    '从驱动程序里面读取所有的信息到接收缓冲区
    Private Sub ReadMessages()

        Dim handle As UInteger
        Dim Status As ECan.ECANStatus
        Dim MsgBuf As ECan.CMSG_T
        Dim ovlpd As New System.Threading.Overlapped
        Dim i As Integer = 0
        Do 'Stay in this loop until the buffer is empty
            Dim lenToread As UInt32 = 1
            ' lenToread is reset to 1 on every pass because it goes ByRef and the driver writes
            ' back how many frames it delivered; a zero count ends the loop.
            Status = ECan.ECANDll.CanReadT(handle, 1, MsgBuf, lenToread, ovlpd)
            If Status = ECan.ECANStatus.PCAN_ERROR_OK And lenToread > 0 Then



                gRecMsgBuf(gRecMsgBufHead).ID = MsgBuf.ID
                gRecMsgBuf(gRecMsgBufHead).Len = MsgBuf.Len
                ' Each slot gets its own new array, so stored frames do not share MsgBuf.Data, and
                ' the 8 payload bytes are copied into it one by one.
                gRecMsgBuf(gRecMsgBufHead).Data = New Byte(8) {}
                For j As Int16 = 0 To 7
                    gRecMsgBuf(gRecMsgBufHead).Data(j) = MsgBuf.Data(j)
                Next
                gRecMsgBufHead += 1
                If gRecMsgBufHead >= REC_MSG_BUF_MAX Then gRecMsgBufHead = 0
                i = i + 1
                ' No more than 500 frames are taken per call, so one RecTime returns even if the
                ' driver keeps delivering.
                If i >= 500 Then
                    Exit Do
                End If
            Else
                Exit Do
            End If

        Loop
    End Sub
    ''' <summary>
    ''' Drains up to 100 driver events per call, one at a time, stopping on any non-OK status or an
    ''' empty read.
    ''' </summary>
    Private Sub ReadEvents()
        Dim handle As UInteger
        Dim Status As ECan.ECANStatus
        Dim evmsg As ECan.EVMSG
        Dim ovlpd As New System.Threading.Overlapped
        Dim i As Integer = 0
        Do 'Stay in this loop until the Event buffer is empty
            Dim evLen As UInt32 = 1
            Status = ECan.ECANDll.CanReadEvent(handle, 1, evmsg, evLen, ovlpd)

            If Status = ECan.ECANStatus.PCAN_ERROR_OK And evLen > 0 Then
                'Check the Event Message
                If evmsg.evID = &H40000088UL Then
                End If
                i = i + 1
                If i >= 100 Then
                    Exit Do
                End If

            Else
                Exit Do
            End If

        Loop

    End Sub
    Private Sub SendMessages()

        Dim Status As ECan.ECANStatus
        Dim MsgArrays(20) As ECan.CMSG
        Dim k As Integer = 0
        Dim sendLen As UInt32
        Dim handle As UInteger
        ' Saved so that a failed send can rewind the tail and leave the batch in the queue.
        Dim tail As UInteger = gSendMsgBufTail
        If gSendMsgBufHead = gSendMsgBufTail Then
            Return
        End If
        ' Up to 15 frames go into one batch, and sendLen ends as the number filled. For example,
        ' with tail 0 and head 3, slots 0 to 2 are filled, the tail reaches 3 and equals the head,
        ' and sendLen is 3.
        For SendCount As Integer = 0 To 14
            MsgArrays(SendCount).Data = gSendMsgBuf(gSendMsgBufTail).Data
            MsgArrays(SendCount).ID = gSendMsgBuf(gSendMsgBufTail).ID
            MsgArrays(SendCount).Len = gSendMsgBuf(gSendMsgBufTail).Len
            gSendMsgBufTail += 1
            If gSendMsgBufTail >= SEND_MSG_BUF_MAX Then gSendMsgBufTail = 0
            sendLen = SendCount + 1
            If gSendMsgBufHead = gSendMsgBufTail Then
                Exit For
            End If
        Next

        ' The whole 21-element array is passed, and sendLen tells the driver how many leading
        ' entries to send.
        Status = ECan.ECANDll.CanSend(handle, 1, MsgArrays, sendLen)

        If Status = ECan.ECANStatus.PCAN_ERROR_OK Then
        Else
            ' A refused batch stays queued and goes out on a later call.
            gSendMsgBufTail = tail
        End If

    End Sub

    Public Sub Close()

        Return
    End Sub
End Class

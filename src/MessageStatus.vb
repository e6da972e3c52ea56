Imports System.Runtime.InteropServices
''' <summary>
''' Holds one received CAN message or bus event with its count and timestamps, and formats it for
''' display. m_Symbol = "Event" switches the ID and data columns to event text.
''' </summary>
Public Class MessageStatus

#Region "Type definitions"

  ''' <summary>
  ''' Pack 1 lays the fields out with no padding: a 4-byte ID, a 1-byte type, a 1-byte length, then
  ''' 8 data bytes.
  ''' </summary>
  <StructLayout(LayoutKind.Sequential, Pack:=1)> _
  Structure TPCANMsg
    Dim ID As UInteger ' The complete identifier of a message
    ''' <summary>
    ''' U1 marshals the Byte-based enum as a single byte.
    ''' </summary>
    <MarshalAs(UnmanagedType.U1)> Dim MSGTYPE As TPCANMessageType ' The type of a message
    Dim LEN As Byte ' The data length code of a message
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> _
    Dim DATA As Byte()  ' The data of the message (0 to 8 bytes)

  End Structure
  <StructLayout(LayoutKind.Sequential, Pack:=1)> _
  Structure TPCANTimestamp
    Dim millis As ULong ' Base-value: milliseconds: 0.. 2^32-1
    Dim millis_overflow As UShort    ' Roll-arounds of millis
    Dim micros As UShort ' Microseconds: 0..999

  End Structure
  '''<summary><para>Defines a CAN message type.</para></summary>
  <Flags(), Serializable()> _
  Enum TPCANMessageType As Byte
    PCAN_MESSAGE_STANDARD = &H0
    PCAN_MESSAGE_RTR = &H1
    PCAN_MESSAGE_EXTENDED = &H2
    PCAN_MESSAGE_EXTENDED_RTR = PCAN_MESSAGE_EXTENDED Or PCAN_MESSAGE_RTR
    PCAN_MESSAGE_STATUS = &H80
  End Enum
#End Region

  '''<summary>CAN message</summary>
  Private m_Msg As TPCANMsg
  '''<summary>CAN message timestamp</summary>
  Private m_TimeStamp, m_oldTimeStamp As TPCANTimestamp
  '''<summary>Position of the message inside the double list</summary>
  Private m_iIndex As Integer
  '''<summary>Amount of messages of same type received</summary>
  Private m_Count As Integer
  '''<summary>Determines if the receiving time between two messages 
  ''' of same ID must be shown or not</summary>
  Private m_bShowPeriod As Boolean
  '''<summary>Determines if the message was modified and has to be 
  ''' refreshed on GUI</summary>
  Private m_bWasChanged As Boolean
  '''<summary>Message symbol Name</summary>
  Private m_Symbol As String


  '''<summary>Determines a filtered message to decide if it should be displayed 
  ''' or not</summary>
  Private m_Filter As Boolean

#Region "Accessors"


  '''<summary>Gets or sets a CAN message</summary>
  Public Property CANMsg() As TPCANMsg
    Get
      Return m_Msg
    End Get
    Set(ByVal value As TPCANMsg)
      m_Msg = value
    End Set
  End Property

  '''<summary>Gets a CAN message timestamp</summary>
  Public ReadOnly Property Timestamp() As TPCANTimestamp
    Get
      Return m_TimeStamp
    End Get
  End Property

  '''<summary>Gets the position of the message inside the double list</summary> 
  Public ReadOnly Property Position() As Integer
    Get
      Return m_iIndex
    End Get
  End Property

  '''<summary>Gets the type of the message as String</summary>
  Public ReadOnly Property TypeString() As String
    Get
      Return GetMsgTypeString()
    End Get
  End Property

  '''<summary>Gets the format of the message as a String</summary>
  Public ReadOnly Property FormatString() As String
    Get
      Return GetMsgFormatString()
    End Get
  End Property

  '''<summary>Gets the ID of the message as a String</summary>
  Public ReadOnly Property IdString() As String
    Get
      Return GetIdString()
    End Get
  End Property

  '''<summary>Gets the ID of the message</summary>
  Public ReadOnly Property Id() As UInteger
    Get
      Return m_Msg.ID
    End Get
  End Property

  '''<summary>Gets the data of the message as a String</summary>
  Public ReadOnly Property DataString() As String
    Get
      Return GetDataString()
    End Get
  End Property

  '''<summary>Gets or sets the message symbol Name</summary>
  Public Property SymbolString() As String
    Get
      Return m_Symbol
    End Get
    Set(ByVal value As String)
      m_Symbol = value
    End Set
  End Property
  '''<summary>Gets the position of the message inside the double list 
  ''' as a String</summary>
  Public ReadOnly Property IndexString() As String
    Get
      Return String.Format("{0:X8}", m_iIndex)
    End Get
  End Property
  '''<summary>Gets the position of the message inside the double list</summary>
  Public ReadOnly Property Index() As Integer
    Get
      Return m_iIndex
    End Get
  End Property
  '''<summary>Gets the amount of times a message was received</summary>
  Public ReadOnly Property Count() As Integer
    Get
      Return m_Count
    End Get
  End Property
  '''<summary>Gets or sets the value that determines if the receiving time 
  ''' between two messages of same ID must be shown or not</summary>
  Public Property ShowingPeriod() As Boolean
    Get
      Return m_bShowPeriod
    End Get
    Set(ByVal value As Boolean)
      ' Xor flags a GUI refresh only when the value actually changes.
      If (m_bShowPeriod Xor value) Then
        m_bShowPeriod = value
        m_bWasChanged = True
      End If
    End Set
  End Property


  '''<summary>Gets or sets a value indicating if the message was 
  ''' modified and has to be refreshed on GUI</summary>
  Public Property MarkedAsUpdated() As Boolean
    Get
      Return m_bWasChanged
    End Get
    Set(ByVal value As Boolean)
      m_bWasChanged = value
    End Set
  End Property

  '''<summary>Gets or sets a value that determines if a filtered message 
  ''' should be displayed or not</summary>
  Public Property Filter() As Boolean
    Get
      Return m_Filter
    End Get
    Set(ByVal value As Boolean)
      m_Filter = value
    End Set
  End Property

  '''<summary>Gets the period between the last message and its previous one</summary>
  Public ReadOnly Property TimeString() As String
    Get
      Return GetTimeString()
    End Get
  End Property


#End Region

#Region "Constructor"

  '''<summary>Constructor</summary>
  '''<param name="canMsg">a CAN message</param>
  '''<param name="canTimestamp">Timestamp of a message</param>
  '''<param name="listIndex">Position of the message inside the list of Caps</param>
  Public Sub New(ByVal canMsg As TPCANMsg, ByVal canTimestamp As TPCANTimestamp, _
                  ByVal listIndex As Integer)
    ' Initializes the new message
    '
    m_Msg = canMsg
    ' oldTimestamp is used to save the previous arrival time from the actual
    ' message of the same ID, NOT from the previous actual message 
    '
    m_oldTimeStamp = m_TimeStamp
    ' The previous line copied the still-zero default, so the first period is measured from zero
    ' until Update is called.
    m_TimeStamp = canTimestamp
    m_iIndex = listIndex
    m_Count = 1
    m_bShowPeriod = False
    m_bWasChanged = True

  End Sub

  '''<summary>Overloaded Constructor</summary>
  '''<param name="canMsg">a CPC message</param>
  '''<param name="listIndex">Position of the message inside the list of Caps</param>
  Public Sub New(ByVal canMsg As TPCANMsg, _
      ByVal listIndex As Integer)

    ' Initializes the new message
    '
    m_Msg = canMsg
    m_iIndex = listIndex
    m_Count = 1
    m_bShowPeriod = False
    ' No timestamp is given, so both timestamps stay zero and the message is not marked for
    ' refresh.
    m_bWasChanged = False

  End Sub


#End Region

#Region "Methods"

  '''<summary>Updates the status (count and time) of a previously received 
  ''' message</summary>
  '''<param name="canMsg">a CPC message</param>
  '''<param name="canTimestamp">Timestamp of a message</param>
  Public Sub Update(ByVal canMsg As TPCANMsg, ByVal canTimestamp As TPCANTimestamp)
    ' Updates the status of the message
    '
    m_Msg = canMsg

    ' Saves the old timestamp
    m_oldTimeStamp = m_TimeStamp

    ' The old timestamp must be saved before this line, because GetTimeString subtracts it when
    ' the period is shown.
    m_TimeStamp = canTimestamp
    m_bWasChanged = True

    m_Count += 1
  End Sub

  '''<summary>Updates the status (count and time) of a previously received 
  ''' message</summary>
  '''<param name="canMsg">a CPC message</param>
  Public Sub Update(ByVal canMsg As TPCANMsg)
    ' Updates the status of the message
    '
    m_Msg = canMsg
    ' This overload replaces only the message. Count and timestamps are kept.
    m_bWasChanged = True
  End Sub

  '''<summary>Gets the string representation of a CAN message type</summary> 
  Private Function GetMsgTypeString() As String
    ' Only the EXTENDED bit is tested, so EXTENDED_RTR also reads as EXTENDED.
    If (m_Msg.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_EXTENDED) = TPCANMessageType.PCAN_MESSAGE_EXTENDED Then
      Return "EXTENDED"
    Else
      Return "STANDARD"
    End If
  End Function

  '''<summary>Gets the string representation of a CAN message format</summary>
  Private Function GetMsgFormatString() As String

    ' Is the message a Remote frame?
    If (m_Msg.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_RTR) = TPCANMessageType.PCAN_MESSAGE_RTR Then
      Return "RTR"
    Else
      Return "DATA"
    End If
  End Function
  ''' <summary>
  ''' Returns the ID in hex unless a case below sets a text. Cases with no assignment keep the hex
  ''' form. Example: ID 255 gives "0xFF".
  ''' </summary>
  Public Function GetEventCaption(ByVal mID As UInteger) As String
    Dim mText As String
    mText = "0x" & Hex(mID)
    Select Case mID
      Case 1073745921 ' ((PCAN_ATTACHED | PCAN_NO_OBJECT)
        ' The connection of a PCAN device was achieved
        '
      Case 1073745922 ' ((PCAN_DETACHED | PCAN_NO_OBJECT)
        ' The disconnection of a PCAN device was achieved
        '
      Case 1073745923 ' ((PCAN_OPENED | PCAN_NO_OBJECT)
        ' The driver was opened ("CAN_init" executed OK)
        '
      Case 1073745924 ' ((PCAN_OPENED | PCAN_NO_OBJECT)
        ' The driver was closed ("CAN_close" executed OK)
        '
      Case 1073745925 '((PCAN_ATTACHED | PCAN_NO_OBJECT)
        ' The driver start to try to attach to a PCAN device
        '
      Case 1073745926 '((PCAN_DETACHED | PCAN_NO_OBJECT)
        ' The driver has aborted its attachment to a PCAN device
        '
      Case 1073745927
      Case 1073745928 '((PCAN_REGISTERED | PCAN_NO_OBJECT)
        ' The driver recover the states before (opened/not opened)
        '
      Case 1073745929 '((PCAN_BUS_ERROR | PCAN_NO_OBJECT)
        ' A Bus Error was occurred
        mText = "总线错误"
      Case 1073745930 '((PCAN_ARB_LOST | PCAN_NO_OBJECT)
        ' Arbitration was lost
        mText = "仲裁错误"
      Case 1073745931
      Case 1073745932 '((PCAN_BUS_PASSIVE | PCAN_NO_OBJECT)
        mText = "被动错误"
      Case 1073745933 '((PCAN_BUS_OFF | PCAN_NO_OBJECT)
        mText = "主动错误"
      Case 1073745934
      Case 1073745936
      Case 1073745937 '((PCAN_BUS_WARNING | PCAN_NO_OBJECT)
        mText = "发送错误"
      Case 1073745938 '((PCAN_INIT | PCAN_TX_CHAR)
        mText = "CAN没初始化"
    End Select
    Return mText

  End Function

  '''<summary>Gets the string representation of a CAN message ID</summary>
  Private Function GetIdString() As String
    ' the String representation depends on the message type: 11 or 29 bits...


    If m_Symbol = "Event" Then
      Return GetEventCaption(m_Msg.ID)
    Else
      If (m_Msg.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_EXTENDED) = TPCANMessageType.PCAN_MESSAGE_EXTENDED Then
        Return String.Format("{0:X8}", m_Msg.ID)
      Else
        ' X3 pads standard IDs to three hex digits and X8 pads extended IDs to eight. Example: ID
        ' 2047 gives "7FF".
        Return String.Format("{0:X3}", m_Msg.ID)
      End If
    End If
  End Function
  ''' <summary>
  ''' Decodes the data bytes of a bus event. IDs not listed give an empty string. mData must hold
  ''' every index the matching case reads, up to 3.
  ''' </summary>
  Public Function GetEventValue(ByVal mID As UInteger, ByVal mData As Byte()) As String
    Dim mText As String = ""
    Dim ierror As Int64
    Select Case mID
      Case 1073745929 '((PCAN_BUS_ERROR | PCAN_NO_OBJECT)
        ' A Bus Error was occurred
        ' DATA[0] = val (High Byte) | BTR1 (Low Byte)
        ' DATA[1] = Value of CANINTF Register
        ' DATA[2] = Value of ECAN-STAT Register
        ' DATA[3] = Value of CANREC Register, shows the current value of the CAN
        '           Receive Error counter.
        ' DATA[4] = Value of CANTEC Register, shows the current value of the CAN
        '           Transmit Error counter.

        If (mData(0) \ &H20) Mod 2 = 1 Then
          mText = "接收过程错误"
        Else
          mText = "发送过程错误"
        End If
        mText = mText & "-"
        ierror = (mData(0) \ &H40) Mod 4
        ' Mod 4 keeps ierror in 0..3, so one of the four cases always applies.
        If ierror >= 0 And ierror <= 3 Then '错误类型
          Select Case ierror
            Case 0
              mText = mText & "位错误"
            Case 1
              mText = mText & "格式错误"
            Case 2
              mText = mText & "填充错误"
            Case 3
              mText = mText & "其它错误"
          End Select
        End If
        mText = mText & "-"

        Select Case (mData(0) Mod &H20)
          Case 2
            mText = mText & "ID21...ID28错误"
          Case 3
            mText = mText & "起始帧错误"
          Case 4
            mText = mText & "起始位错误"
          Case 5
            mText = mText & "IDE位"
          Case 6
            mText = mText & "ID18...ID20错误"
          Case 7
            mText = mText & "ID13...ID17错误"
          Case 8
            mText = mText & "CRC序列"
          Case 9
            mText = mText & "保留位0"
          Case 10
            mText = mText & "数据字段"
          Case 11
            mText = mText & "数据长度代码"
          Case 12
            mText = mText & "RTR位"
          Case 13
            mText = mText & "保留位1"
          Case 14
            mText = mText & "ID0...ID4"
          Case 15
            mText = mText & "ID5...ID12"
          Case 17
            mText = mText & "启动错误标志"
          Case 18
            mText = mText & "暂停"
          Case 19
            mText = mText & "允许的显性位"
          Case 22
            mText = mText & "认可错误标志"
          Case 23
            mText = mText & "错误分隔符号"
          Case 24
            mText = mText & "CRC分隔符号"
          Case 25
            mText = mText & "应答slot"
          Case 26
            mText = mText & "结束帧"
          Case 27
            mText = mText & "应答分隔符号"
          Case 28
            mText = mText & "超载标志"
          ' Positions with no text are shown in hex.
          Case Else
            mText = mText & "0x" & Hex(mData(0) Mod &H20)

        End Select
      Case 1073745930 '((PCAN_ARB_LOST | PCAN_NO_OBJECT)
        ' Arbitration was lost
        ' DATA[0] = Error Position: 0..31
        Select Case mData(0)
          ' Positions 0..10 are shown counting from 1, and 13..29 are shown as position minus 1.
          ' Example: 0 gives bit 1 and 13 gives bit 12. Values above 31 leave the text empty.
          Case 0 To 10
            mText = "仲裁在标识符的第 " & (mData(0) + 1).ToString & " 位丢失"
          Case 11
            mText = mText & "仲裁在标准报文的RTR位丢失"
          Case 12
            mText = mText & "仲裁在IDE位丢失"
          Case 13 To 29
            mText = "仲裁在扩展报文的第 " & (mData(0) - 1).ToString & " 位丢失"
          Case 30
            mText = mText & "仲裁在扩展报文的最后一位丢失"
          Case 31
            mText = mText & "仲裁在扩展报文的RTR位丢失"
        End Select

      Case 1073745932 '((PCAN_BUS_PASSIVE | PCAN_NO_OBJECT)
        ' Bus passive and bus off both read the RX count from DATA[2] and the TX count from
        ' DATA[3].
        mText = mText & "RX错误计数=" & mData(2).ToString & ",TX错误计数=" & mData(3).ToString
      Case 1073745933 '((PCAN_BUS_OFF | PCAN_NO_OBJECT)
        mText = mText & "RX错误计数=" & mData(2).ToString & ",TX错误计数=" & mData(3).ToString
      Case 1073745937 '((PCAN_BUS_WARNING | PCAN_NO_OBJECT)
        ' The driver enters the 'warning' status
        ' DATA[0] = Error Count
        '
        mText = mText & "0x" & Hex(mData(0))
    End Select

    Return mText

  End Function
  '''<summary>Gets the string representation of the CAN message data</summary>
  Private Function GetDataString() As String
    Dim mText As String = ""
    If m_Symbol = "Event" Then
      Return GetEventValue(m_Msg.ID, m_Msg.DATA)
    End If
    ' Check if it is a remote message or a status info frame
    '
    If (m_Msg.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_RTR) = TPCANMessageType.PCAN_MESSAGE_RTR Then

      ' Remote frames carry no data bytes, so none are printed.
      mText = "Remote Request"
    Else
      ' Include all the data bytes of the message into the String
      ' The String includes the Length of the message
      '
      Dim i As Integer
      ' LEN must not exceed 8, the size of DATA.
      For i = 0 To m_Msg.LEN - 1

        mText = mText & String.Format("{0:X2} ", m_Msg.DATA(i))
      Next i
    End If
    Return mText
  End Function

  '''<summary>Gets the string representation of the CAN message time</summary>
  Private Function GetTimeString() As String
    ' With a resolution of 1 µs we have a resolution of 1000 ms (1 ms) so 
    ' we calculate both parts of the Timestamp and then put them together
    Dim milliseconds As Double
    ' micros runs 0..999, so this gives milliseconds with a fraction. Example: 1500 ms and 250 µs
    ' give 1500.25.
    milliseconds = m_TimeStamp.millis + (m_TimeStamp.micros / 1000)

    ' Check if we have to calculate the time between two messages of same type
    If m_bShowPeriod Then
      Dim oldms As Double
      oldms = m_oldTimeStamp.millis + (m_oldTimeStamp.micros / 1000)
      milliseconds -= oldms
    End If

    ' Whole seconds, then the remaining milliseconds with three decimals. Example: 1500.25 gives
    ' "1.500.250".
    Return (Math.Floor(milliseconds) \ 1000).ToString + "." + (milliseconds Mod 1000).ToString("000.000")

  End Function

#End Region

End Class

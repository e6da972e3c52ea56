Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TimerCanTest = New System.Windows.Forms.Timer(Me.components)
        Me.ListViewSend = New System.Windows.Forms.ListView
        Me.mIndex2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cobid2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.format2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.type2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.address2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.len2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Trace = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.timer = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.btnSendAdd = New System.Windows.Forms.Button
        Me.btnSendDelete = New System.Windows.Forms.Button
        Me.labSendGroup = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.ListViewCan2 = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ListViewCan1 = New System.Windows.Forms.ListView
        Me.txtSendTimer = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtSendLen = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbSendTrace = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSendAddr = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ListViewComm = New System.Windows.Forms.ListView
        Me.Items = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Value = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TimerStatus = New System.Windows.Forms.Timer(Me.components)
        Me.Panel100 = New System.Windows.Forms.Panel
        Me.txtRec = New System.Windows.Forms.TextBox
        Me.btnBlueTestMode = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.btnBlueSetOff = New System.Windows.Forms.Button
        Me.btnBlueSetOn = New System.Windows.Forms.Button
        Me.btnComSend = New System.Windows.Forms.Button
        Me.txtAT = New System.Windows.Forms.TextBox
        Me.PanelFirst = New System.Windows.Forms.Panel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.PanelModbusLeft = New System.Windows.Forms.Panel
        Me.TreeViewDevices = New System.Windows.Forms.TreeView
        Me.format = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.cobid = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.mIndex = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ListViewRec = New System.Windows.Forms.ListView
        Me.type = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.address = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.len = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.labItems = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.PanelModbusTop = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnSaveAs = New System.Windows.Forms.Button
        Me.PanelBottom = New System.Windows.Forms.Panel
        Me.btnOpen = New System.Windows.Forms.Button
        Me.panelComm = New System.Windows.Forms.Panel
        Me.labEditHelp = New System.Windows.Forms.Label
        Me.txtComEdit = New System.Windows.Forms.TextBox
        Me.labComName = New System.Windows.Forms.Label
        Me.panelRec = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnRecDelete = New System.Windows.Forms.Button
        Me.labRecGroup = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtRecLen = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtRecAddr = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbRecType = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbRecFormat = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtRecID = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.panelSend = New System.Windows.Forms.Panel
        Me.cmbSendType = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbSendFormat = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSendID = New System.Windows.Forms.TextBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.btnDownLoad = New System.Windows.Forms.Button
        Me.btnUpLoad = New System.Windows.Forms.Button
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.PanelModbus = New System.Windows.Forms.Panel
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.PanelBlueTest = New System.Windows.Forms.Panel
        Me.PanelBlueTestBottom = New System.Windows.Forms.Panel
        Me.rdbBlueSendASCII = New System.Windows.Forms.RadioButton
        Me.rdbBlueSendHex = New System.Windows.Forms.RadioButton
        Me.btnBlueTestSend = New System.Windows.Forms.Button
        Me.txtBlueTestSend = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.PanelBlueTestTop = New System.Windows.Forms.Panel
        Me.txtBlueTestRec = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.btnBlueRecClear = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.rdbBlueRecASCII = New System.Windows.Forms.RadioButton
        Me.rdbBlueRecHex = New System.Windows.Forms.RadioButton
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.chkEnableBluetest = New System.Windows.Forms.CheckBox
        Me.Splitter3 = New System.Windows.Forms.Splitter
        Me.PanelCanTest = New System.Windows.Forms.Panel
        Me.chkEnableCanTest = New System.Windows.Forms.CheckBox
        Me.gpbCanTest1 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.cbbBaudrates = New System.Windows.Forms.ComboBox
        Me.btnInit = New System.Windows.Forms.Button
        Me.gpbCanTest3 = New System.Windows.Forms.GroupBox
        Me.lbxRec = New System.Windows.Forms.ListBox
        Me.btnMsgClear = New System.Windows.Forms.Button
        Me.gpbCanTest2 = New System.Windows.Forms.GroupBox
        Me.chbRemote = New System.Windows.Forms.CheckBox
        Me.chbExtended = New System.Windows.Forms.CheckBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.btnWrite = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtID = New System.Windows.Forms.TextBox
        Me.txtData7 = New System.Windows.Forms.TextBox
        Me.txtData6 = New System.Windows.Forms.TextBox
        Me.txtData5 = New System.Windows.Forms.TextBox
        Me.txtData4 = New System.Windows.Forms.TextBox
        Me.txtData3 = New System.Windows.Forms.TextBox
        Me.txtData2 = New System.Windows.Forms.TextBox
        Me.txtData1 = New System.Windows.Forms.TextBox
        Me.txtData0 = New System.Windows.Forms.TextBox
        Me.nudLength = New System.Windows.Forms.NumericUpDown
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.PanelModbusRight = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.PanelFilter = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtFilterGroup = New System.Windows.Forms.TextBox
        Me.gpbFilter_V3 = New System.Windows.Forms.GroupBox
        Me.panelFilter_V3 = New System.Windows.Forms.Panel
        Me.btnDelFilter_V3 = New System.Windows.Forms.Button
        Me.btnAddFilter_V3 = New System.Windows.Forms.Button
        Me.lvFilter_V3 = New System.Windows.Forms.ListView
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtStopID_V3 = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.cmbFilterMode_V3 = New System.Windows.Forms.ComboBox
        Me.txtStartID_V3 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.chkEnableFilter = New System.Windows.Forms.CheckBox
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnSaveFile = New System.Windows.Forms.Button
        Me.lstFilter = New System.Windows.Forms.ListView
        Me.clhEnable = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.clhFilterStart = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.clhFilterEnd = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.clhStd = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.clhExt = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.grpBoxFilter2 = New System.Windows.Forms.GroupBox
        Me.labIndex = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.chkExt = New System.Windows.Forms.CheckBox
        Me.chkStand = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtFromID = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtToID = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.TimerSend = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRec = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.labDevice = New System.Windows.Forms.Label
        Me.btnConnect = New System.Windows.Forms.Button
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PanelProcess = New System.Windows.Forms.Panel
        Me.labProcess = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.TimerProcess = New System.Windows.Forms.Timer(Me.components)
        Me.Panel100.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.PanelModbusLeft.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.PanelModbusTop.SuspendLayout()
        Me.panelComm.SuspendLayout()
        Me.panelRec.SuspendLayout()
        Me.panelSend.SuspendLayout()
        Me.PanelModbus.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.PanelBlueTest.SuspendLayout()
        Me.PanelBlueTestBottom.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.PanelBlueTestTop.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.PanelCanTest.SuspendLayout()
        Me.gpbCanTest1.SuspendLayout()
        Me.gpbCanTest3.SuspendLayout()
        Me.gpbCanTest2.SuspendLayout()
        CType(Me.nudLength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        Me.PanelModbusRight.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.PanelFilter.SuspendLayout()
        Me.gpbFilter_V3.SuspendLayout()
        Me.panelFilter_V3.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpBoxFilter2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelProcess.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerCanTest
        '
        Me.TimerCanTest.Enabled = True
        '
        'ListViewSend
        '
        Me.ListViewSend.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.mIndex2, Me.cobid2, Me.format2, Me.type2, Me.address2, Me.len2, Me.Trace, Me.timer})
        Me.ListViewSend.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListViewSend.FullRowSelect = True
        Me.ListViewSend.GridLines = True
        Me.ListViewSend.Location = New System.Drawing.Point(72, 39)
        Me.ListViewSend.Name = "ListViewSend"
        Me.ListViewSend.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ListViewSend.Size = New System.Drawing.Size(479, 116)
        Me.ListViewSend.TabIndex = 4
        Me.ListViewSend.UseCompatibleStateImageBehavior = False
        Me.ListViewSend.View = System.Windows.Forms.View.Details
        Me.ListViewSend.Visible = False
        '
        'mIndex2
        '
        Me.mIndex2.Text = "Index"
        Me.mIndex2.Width = 50
        '
        'cobid2
        '
        Me.cobid2.Text = "COB-ID"
        Me.cobid2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cobid2.Width = 80
        '
        'format2
        '
        Me.format2.Text = "Ext"
        Me.format2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.format2.Width = 40
        '
        'type2
        '
        Me.type2.Text = "RTR"
        Me.type2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.type2.Width = 40
        '
        'address2
        '
        Me.address2.Text = "Address"
        Me.address2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.address2.Width = 80
        '
        'len2
        '
        Me.len2.Text = "Len"
        Me.len2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.len2.Width = 40
        '
        'Trace
        '
        Me.Trace.Text = "Trace/Timer"
        Me.Trace.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Trace.Width = 100
        '
        'timer
        '
        Me.timer.Text = "SendTimer"
        Me.timer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.timer.Width = 80
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Value"
        Me.ColumnHeader2.Width = 200
        '
        'btnSendAdd
        '
        Me.btnSendAdd.Location = New System.Drawing.Point(402, 49)
        Me.btnSendAdd.Name = "btnSendAdd"
        Me.btnSendAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnSendAdd.TabIndex = 22
        Me.btnSendAdd.Text = "Add"
        Me.btnSendAdd.UseVisualStyleBackColor = True
        '
        'btnSendDelete
        '
        Me.btnSendDelete.Location = New System.Drawing.Point(402, 22)
        Me.btnSendDelete.Name = "btnSendDelete"
        Me.btnSendDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnSendDelete.TabIndex = 21
        Me.btnSendDelete.Text = "Delete"
        Me.btnSendDelete.UseVisualStyleBackColor = True
        '
        'labSendGroup
        '
        Me.labSendGroup.AutoSize = True
        Me.labSendGroup.Location = New System.Drawing.Point(278, 22)
        Me.labSendGroup.Name = "labSendGroup"
        Me.labSendGroup.Size = New System.Drawing.Size(47, 12)
        Me.labSendGroup.TabIndex = 20
        Me.labSendGroup.Text = "Label15"
        Me.labSendGroup.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(227, 86)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(131, 12)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "(from 0x100 to 0x1FF)"
        '
        'ListViewCan2
        '
        Me.ListViewCan2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListViewCan2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListViewCan2.FullRowSelect = True
        Me.ListViewCan2.GridLines = True
        Me.ListViewCan2.Location = New System.Drawing.Point(33, 63)
        Me.ListViewCan2.Name = "ListViewCan2"
        Me.ListViewCan2.Size = New System.Drawing.Size(249, 116)
        Me.ListViewCan2.TabIndex = 9
        Me.ListViewCan2.UseCompatibleStateImageBehavior = False
        Me.ListViewCan2.View = System.Windows.Forms.View.Details
        Me.ListViewCan2.Visible = False
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Items"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Value"
        Me.ColumnHeader4.Width = 200
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Items"
        Me.ColumnHeader1.Width = 100
        '
        'ListViewCan1
        '
        Me.ListViewCan1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListViewCan1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListViewCan1.FullRowSelect = True
        Me.ListViewCan1.GridLines = True
        Me.ListViewCan1.Location = New System.Drawing.Point(13, 73)
        Me.ListViewCan1.Name = "ListViewCan1"
        Me.ListViewCan1.Size = New System.Drawing.Size(249, 116)
        Me.ListViewCan1.TabIndex = 8
        Me.ListViewCan1.UseCompatibleStateImageBehavior = False
        Me.ListViewCan1.View = System.Windows.Forms.View.Details
        Me.ListViewCan1.Visible = False
        '
        'txtSendTimer
        '
        Me.txtSendTimer.Location = New System.Drawing.Point(142, 147)
        Me.txtSendTimer.Name = "txtSendTimer"
        Me.txtSendTimer.Size = New System.Drawing.Size(57, 21)
        Me.txtSendTimer.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(41, 156)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 12)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Send Timer (DEC)"
        '
        'txtSendLen
        '
        Me.txtSendLen.Location = New System.Drawing.Point(120, 106)
        Me.txtSendLen.Name = "txtSendLen"
        Me.txtSendLen.Size = New System.Drawing.Size(57, 21)
        Me.txtSendLen.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(41, 110)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 12)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Length(byte)"
        '
        'cmbSendTrace
        '
        Me.cmbSendTrace.FormattingEnabled = True
        Me.cmbSendTrace.Items.AddRange(New Object() {"Trace", "Timer"})
        Me.cmbSendTrace.Location = New System.Drawing.Point(120, 129)
        Me.cmbSendTrace.Name = "cmbSendTrace"
        Me.cmbSendTrace.Size = New System.Drawing.Size(82, 20)
        Me.cmbSendTrace.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(41, 134)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 12)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Trace/Timer"
        '
        'txtSendAddr
        '
        Me.txtSendAddr.Location = New System.Drawing.Point(166, 83)
        Me.txtSendAddr.Name = "txtSendAddr"
        Me.txtSendAddr.Size = New System.Drawing.Size(50, 21)
        Me.txtSendAddr.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(41, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Modbus Addr(HEX)  0x"
        '
        'ListViewComm
        '
        Me.ListViewComm.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Items, Me.Value})
        Me.ListViewComm.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListViewComm.FullRowSelect = True
        Me.ListViewComm.GridLines = True
        Me.ListViewComm.Location = New System.Drawing.Point(54, 54)
        Me.ListViewComm.Name = "ListViewComm"
        Me.ListViewComm.Size = New System.Drawing.Size(249, 116)
        Me.ListViewComm.TabIndex = 5
        Me.ListViewComm.UseCompatibleStateImageBehavior = False
        Me.ListViewComm.View = System.Windows.Forms.View.Details
        Me.ListViewComm.Visible = False
        '
        'Items
        '
        Me.Items.Text = "Items"
        Me.Items.Width = 150
        '
        'Value
        '
        Me.Value.Text = "Value"
        Me.Value.Width = 200
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TimerStatus
        '
        Me.TimerStatus.Enabled = True
        '
        'Panel100
        '
        Me.Panel100.Controls.Add(Me.txtRec)
        Me.Panel100.Controls.Add(Me.btnBlueTestMode)
        Me.Panel100.Controls.Add(Me.Button2)
        Me.Panel100.Controls.Add(Me.btnBlueSetOff)
        Me.Panel100.Controls.Add(Me.btnBlueSetOn)
        Me.Panel100.Controls.Add(Me.btnComSend)
        Me.Panel100.Controls.Add(Me.txtAT)
        Me.Panel100.Location = New System.Drawing.Point(12, 504)
        Me.Panel100.Name = "Panel100"
        Me.Panel100.Size = New System.Drawing.Size(277, 351)
        Me.Panel100.TabIndex = 48
        Me.Panel100.Visible = False
        '
        'txtRec
        '
        Me.txtRec.Location = New System.Drawing.Point(9, 226)
        Me.txtRec.Multiline = True
        Me.txtRec.Name = "txtRec"
        Me.txtRec.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRec.Size = New System.Drawing.Size(215, 130)
        Me.txtRec.TabIndex = 40
        '
        'btnBlueTestMode
        '
        Me.btnBlueTestMode.Location = New System.Drawing.Point(41, 116)
        Me.btnBlueTestMode.Name = "btnBlueTestMode"
        Me.btnBlueTestMode.Size = New System.Drawing.Size(99, 35)
        Me.btnBlueTestMode.TabIndex = 42
        Me.btnBlueTestMode.Text = "BlueTestMode"
        Me.btnBlueTestMode.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button2.Location = New System.Drawing.Point(41, 13)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 39)
        Me.Button2.TabIndex = 36
        Me.Button2.Text = "打开设备"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnBlueSetOff
        '
        Me.btnBlueSetOff.Location = New System.Drawing.Point(41, 89)
        Me.btnBlueSetOff.Name = "btnBlueSetOff"
        Me.btnBlueSetOff.Size = New System.Drawing.Size(75, 23)
        Me.btnBlueSetOff.TabIndex = 41
        Me.btnBlueSetOff.Text = "BlueSetOff"
        Me.btnBlueSetOff.UseVisualStyleBackColor = True
        '
        'btnBlueSetOn
        '
        Me.btnBlueSetOn.Location = New System.Drawing.Point(41, 58)
        Me.btnBlueSetOn.Name = "btnBlueSetOn"
        Me.btnBlueSetOn.Size = New System.Drawing.Size(75, 23)
        Me.btnBlueSetOn.TabIndex = 37
        Me.btnBlueSetOn.Text = "BlueSetOn"
        Me.btnBlueSetOn.UseVisualStyleBackColor = True
        '
        'btnComSend
        '
        Me.btnComSend.Location = New System.Drawing.Point(41, 187)
        Me.btnComSend.Name = "btnComSend"
        Me.btnComSend.Size = New System.Drawing.Size(85, 23)
        Me.btnComSend.TabIndex = 39
        Me.btnComSend.Text = "BlueComSend"
        Me.btnComSend.UseVisualStyleBackColor = True
        '
        'txtAT
        '
        Me.txtAT.Location = New System.Drawing.Point(41, 156)
        Me.txtAT.Name = "txtAT"
        Me.txtAT.Size = New System.Drawing.Size(155, 21)
        Me.txtAT.TabIndex = 38
        '
        'PanelFirst
        '
        Me.PanelFirst.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PanelFirst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelFirst.Location = New System.Drawing.Point(25, 111)
        Me.PanelFirst.Name = "PanelFirst"
        Me.PanelFirst.Size = New System.Drawing.Size(164, 176)
        Me.PanelFirst.TabIndex = 47
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(40, 17)
        Me.ToolStripStatusLabel2.Text = "V3.06"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 465)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(164, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'PanelModbusLeft
        '
        Me.PanelModbusLeft.Controls.Add(Me.StatusStrip1)
        Me.PanelModbusLeft.Controls.Add(Me.TreeViewDevices)
        Me.PanelModbusLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelModbusLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelModbusLeft.Name = "PanelModbusLeft"
        Me.PanelModbusLeft.Size = New System.Drawing.Size(164, 487)
        Me.PanelModbusLeft.TabIndex = 18
        '
        'TreeViewDevices
        '
        Me.TreeViewDevices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewDevices.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TreeViewDevices.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewDevices.Name = "TreeViewDevices"
        Me.TreeViewDevices.Size = New System.Drawing.Size(164, 487)
        Me.TreeViewDevices.TabIndex = 0
        '
        'format
        '
        Me.format.Text = "Ext"
        Me.format.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.format.Width = 40
        '
        'cobid
        '
        Me.cobid.Text = "COB-ID"
        Me.cobid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.cobid.Width = 80
        '
        'mIndex
        '
        Me.mIndex.Text = "Index"
        Me.mIndex.Width = 50
        '
        'ListViewRec
        '
        Me.ListViewRec.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.mIndex, Me.cobid, Me.format, Me.type, Me.address, Me.len})
        Me.ListViewRec.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ListViewRec.FullRowSelect = True
        Me.ListViewRec.GridLines = True
        Me.ListViewRec.Location = New System.Drawing.Point(98, 31)
        Me.ListViewRec.Name = "ListViewRec"
        Me.ListViewRec.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ListViewRec.Size = New System.Drawing.Size(362, 116)
        Me.ListViewRec.TabIndex = 6
        Me.ListViewRec.UseCompatibleStateImageBehavior = False
        Me.ListViewRec.View = System.Windows.Forms.View.Details
        Me.ListViewRec.Visible = False
        '
        'type
        '
        Me.type.Text = "RTR"
        Me.type.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.type.Width = 40
        '
        'address
        '
        Me.address.Text = "Address"
        Me.address.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.address.Width = 80
        '
        'len
        '
        Me.len.Text = "Len"
        Me.len.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Splitter1.Location = New System.Drawing.Point(164, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(10, 487)
        Me.Splitter1.TabIndex = 20
        Me.Splitter1.TabStop = False
        '
        'labItems
        '
        Me.labItems.AutoSize = True
        Me.labItems.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.labItems.Location = New System.Drawing.Point(17, 8)
        Me.labItems.Name = "labItems"
        Me.labItems.Size = New System.Drawing.Size(21, 14)
        Me.labItems.TabIndex = 0
        Me.labItems.Text = "\\"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Panel11.Controls.Add(Me.labItems)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(349, 25)
        Me.Panel11.TabIndex = 3
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.SystemColors.HighlightText
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel12.Controls.Add(Me.ListViewComm)
        Me.Panel12.Controls.Add(Me.ListViewCan2)
        Me.Panel12.Controls.Add(Me.ListViewCan1)
        Me.Panel12.Controls.Add(Me.ListViewSend)
        Me.Panel12.Controls.Add(Me.ListViewRec)
        Me.Panel12.Controls.Add(Me.Panel11)
        Me.Panel12.Location = New System.Drawing.Point(41, 16)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(353, 157)
        Me.Panel12.TabIndex = 4
        '
        'PanelModbusTop
        '
        Me.PanelModbusTop.Controls.Add(Me.Panel12)
        Me.PanelModbusTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelModbusTop.Location = New System.Drawing.Point(0, 10)
        Me.PanelModbusTop.Name = "PanelModbusTop"
        Me.PanelModbusTop.Size = New System.Drawing.Size(605, 208)
        Me.PanelModbusTop.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(41, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "COB-ID(HEX)  0x"
        '
        'btnSaveAs
        '
        Me.btnSaveAs.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSaveAs.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnSaveAs.Location = New System.Drawing.Point(318, 10)
        Me.btnSaveAs.Name = "btnSaveAs"
        Me.btnSaveAs.Size = New System.Drawing.Size(72, 61)
        Me.btnSaveAs.TabIndex = 33
        Me.btnSaveAs.Text = "SaveAs"
        Me.btnSaveAs.UseVisualStyleBackColor = False
        '
        'PanelBottom
        '
        Me.PanelBottom.Location = New System.Drawing.Point(53, 98)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(397, 117)
        Me.PanelBottom.TabIndex = 5
        Me.PanelBottom.Visible = False
        '
        'btnOpen
        '
        Me.btnOpen.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOpen.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnOpen.Location = New System.Drawing.Point(246, 10)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(72, 61)
        Me.btnOpen.TabIndex = 32
        Me.btnOpen.Text = "Open"
        Me.btnOpen.UseVisualStyleBackColor = False
        '
        'panelComm
        '
        Me.panelComm.Controls.Add(Me.labEditHelp)
        Me.panelComm.Controls.Add(Me.txtComEdit)
        Me.panelComm.Controls.Add(Me.labComName)
        Me.panelComm.Location = New System.Drawing.Point(57, 26)
        Me.panelComm.Name = "panelComm"
        Me.panelComm.Size = New System.Drawing.Size(410, 182)
        Me.panelComm.TabIndex = 1
        Me.panelComm.Visible = False
        '
        'labEditHelp
        '
        Me.labEditHelp.AutoSize = True
        Me.labEditHelp.Location = New System.Drawing.Point(88, 94)
        Me.labEditHelp.Name = "labEditHelp"
        Me.labEditHelp.Size = New System.Drawing.Size(23, 12)
        Me.labEditHelp.TabIndex = 2
        Me.labEditHelp.Text = "---"
        '
        'txtComEdit
        '
        Me.txtComEdit.Location = New System.Drawing.Point(90, 54)
        Me.txtComEdit.Name = "txtComEdit"
        Me.txtComEdit.Size = New System.Drawing.Size(124, 21)
        Me.txtComEdit.TabIndex = 1
        '
        'labComName
        '
        Me.labComName.AutoSize = True
        Me.labComName.Location = New System.Drawing.Point(88, 32)
        Me.labComName.Name = "labComName"
        Me.labComName.Size = New System.Drawing.Size(23, 12)
        Me.labComName.TabIndex = 0
        Me.labComName.Text = "---"
        '
        'panelRec
        '
        Me.panelRec.Controls.Add(Me.Button1)
        Me.panelRec.Controls.Add(Me.btnRecDelete)
        Me.panelRec.Controls.Add(Me.labRecGroup)
        Me.panelRec.Controls.Add(Me.Label13)
        Me.panelRec.Controls.Add(Me.txtRecLen)
        Me.panelRec.Controls.Add(Me.Label12)
        Me.panelRec.Controls.Add(Me.txtRecAddr)
        Me.panelRec.Controls.Add(Me.Label1)
        Me.panelRec.Controls.Add(Me.cmbRecType)
        Me.panelRec.Controls.Add(Me.Label8)
        Me.panelRec.Controls.Add(Me.cmbRecFormat)
        Me.panelRec.Controls.Add(Me.Label9)
        Me.panelRec.Controls.Add(Me.txtRecID)
        Me.panelRec.Controls.Add(Me.Label10)
        Me.panelRec.Location = New System.Drawing.Point(37, 125)
        Me.panelRec.Name = "panelRec"
        Me.panelRec.Size = New System.Drawing.Size(482, 201)
        Me.panelRec.TabIndex = 2
        Me.panelRec.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(371, 51)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "Add"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnRecDelete
        '
        Me.btnRecDelete.Location = New System.Drawing.Point(371, 24)
        Me.btnRecDelete.Name = "btnRecDelete"
        Me.btnRecDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnRecDelete.TabIndex = 23
        Me.btnRecDelete.Text = "Delete"
        Me.btnRecDelete.UseVisualStyleBackColor = True
        '
        'labRecGroup
        '
        Me.labRecGroup.AutoSize = True
        Me.labRecGroup.Location = New System.Drawing.Point(269, 21)
        Me.labRecGroup.Name = "labRecGroup"
        Me.labRecGroup.Size = New System.Drawing.Size(47, 12)
        Me.labRecGroup.TabIndex = 19
        Me.labRecGroup.Text = "Label15"
        Me.labRecGroup.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(215, 93)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(119, 12)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "(from 0x00 to 0xFF)"
        '
        'txtRecLen
        '
        Me.txtRecLen.Location = New System.Drawing.Point(142, 113)
        Me.txtRecLen.Name = "txtRecLen"
        Me.txtRecLen.Size = New System.Drawing.Size(57, 21)
        Me.txtRecLen.TabIndex = 17
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(48, 116)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 12)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Length(byte)"
        '
        'txtRecAddr
        '
        Me.txtRecAddr.Location = New System.Drawing.Point(169, 90)
        Me.txtRecAddr.Name = "txtRecAddr"
        Me.txtRecAddr.Size = New System.Drawing.Size(44, 21)
        Me.txtRecAddr.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 12)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Modbus Addr(HEX)  0x"
        '
        'cmbRecType
        '
        Me.cmbRecType.FormattingEnabled = True
        Me.cmbRecType.Items.AddRange(New Object() {"Data", "RTR"})
        Me.cmbRecType.Location = New System.Drawing.Point(131, 68)
        Me.cmbRecType.Name = "cmbRecType"
        Me.cmbRecType.Size = New System.Drawing.Size(82, 20)
        Me.cmbRecType.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(48, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Frame Type"
        '
        'cmbRecFormat
        '
        Me.cmbRecFormat.FormattingEnabled = True
        Me.cmbRecFormat.Items.AddRange(New Object() {"Stand", "Extern"})
        Me.cmbRecFormat.Location = New System.Drawing.Point(131, 46)
        Me.cmbRecFormat.Name = "cmbRecFormat"
        Me.cmbRecFormat.Size = New System.Drawing.Size(82, 20)
        Me.cmbRecFormat.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(48, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 12)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Frame format"
        '
        'txtRecID
        '
        Me.txtRecID.Location = New System.Drawing.Point(147, 21)
        Me.txtRecID.Name = "txtRecID"
        Me.txtRecID.Size = New System.Drawing.Size(93, 21)
        Me.txtRecID.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(48, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 12)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "COB-ID(HEX)   0x"
        '
        'panelSend
        '
        Me.panelSend.Controls.Add(Me.btnSendAdd)
        Me.panelSend.Controls.Add(Me.btnSendDelete)
        Me.panelSend.Controls.Add(Me.labSendGroup)
        Me.panelSend.Controls.Add(Me.Label14)
        Me.panelSend.Controls.Add(Me.txtSendTimer)
        Me.panelSend.Controls.Add(Me.Label11)
        Me.panelSend.Controls.Add(Me.txtSendLen)
        Me.panelSend.Controls.Add(Me.Label7)
        Me.panelSend.Controls.Add(Me.cmbSendTrace)
        Me.panelSend.Controls.Add(Me.Label6)
        Me.panelSend.Controls.Add(Me.txtSendAddr)
        Me.panelSend.Controls.Add(Me.Label5)
        Me.panelSend.Controls.Add(Me.cmbSendType)
        Me.panelSend.Controls.Add(Me.Label4)
        Me.panelSend.Controls.Add(Me.cmbSendFormat)
        Me.panelSend.Controls.Add(Me.Label3)
        Me.panelSend.Controls.Add(Me.txtSendID)
        Me.panelSend.Controls.Add(Me.Label2)
        Me.panelSend.Location = New System.Drawing.Point(105, 87)
        Me.panelSend.Name = "panelSend"
        Me.panelSend.Size = New System.Drawing.Size(522, 183)
        Me.panelSend.TabIndex = 3
        Me.panelSend.Visible = False
        '
        'cmbSendType
        '
        Me.cmbSendType.FormattingEnabled = True
        Me.cmbSendType.Items.AddRange(New Object() {"Data", "RTR"})
        Me.cmbSendType.Location = New System.Drawing.Point(124, 62)
        Me.cmbSendType.Name = "cmbSendType"
        Me.cmbSendType.Size = New System.Drawing.Size(82, 20)
        Me.cmbSendType.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(41, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Frame Type"
        '
        'cmbSendFormat
        '
        Me.cmbSendFormat.FormattingEnabled = True
        Me.cmbSendFormat.Items.AddRange(New Object() {"Standrand", "Extern"})
        Me.cmbSendFormat.Location = New System.Drawing.Point(124, 40)
        Me.cmbSendFormat.Name = "cmbSendFormat"
        Me.cmbSendFormat.Size = New System.Drawing.Size(82, 20)
        Me.cmbSendFormat.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(41, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Frame format"
        '
        'txtSendID
        '
        Me.txtSendID.Location = New System.Drawing.Point(135, 13)
        Me.txtSendID.Name = "txtSendID"
        Me.txtSendID.Size = New System.Drawing.Size(89, 21)
        Me.txtSendID.TabIndex = 1
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel9.Location = New System.Drawing.Point(236, 10)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(10, 61)
        Me.Panel9.TabIndex = 31
        '
        'btnDownLoad
        '
        Me.btnDownLoad.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDownLoad.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnDownLoad.Location = New System.Drawing.Point(164, 10)
        Me.btnDownLoad.Name = "btnDownLoad"
        Me.btnDownLoad.Size = New System.Drawing.Size(72, 61)
        Me.btnDownLoad.TabIndex = 30
        Me.btnDownLoad.Text = "DownLoad"
        Me.btnDownLoad.UseVisualStyleBackColor = False
        '
        'btnUpLoad
        '
        Me.btnUpLoad.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUpLoad.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnUpLoad.Location = New System.Drawing.Point(92, 10)
        Me.btnUpLoad.Name = "btnUpLoad"
        Me.btnUpLoad.Size = New System.Drawing.Size(72, 61)
        Me.btnUpLoad.TabIndex = 29
        Me.btnUpLoad.Text = "UpLoad"
        Me.btnUpLoad.UseVisualStyleBackColor = False
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Transparent
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel10.Location = New System.Drawing.Point(82, 10)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(10, 61)
        Me.Panel10.TabIndex = 28
        '
        'PanelModbus
        '
        Me.PanelModbus.Controls.Add(Me.Panel15)
        Me.PanelModbus.Controls.Add(Me.Splitter1)
        Me.PanelModbus.Controls.Add(Me.PanelModbusLeft)
        Me.PanelModbus.Location = New System.Drawing.Point(43, 78)
        Me.PanelModbus.Name = "PanelModbus"
        Me.PanelModbus.Size = New System.Drawing.Size(896, 487)
        Me.PanelModbus.TabIndex = 46
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.PanelBlueTest)
        Me.Panel15.Controls.Add(Me.PanelCanTest)
        Me.Panel15.Controls.Add(Me.Panel14)
        Me.Panel15.Location = New System.Drawing.Point(193, 16)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(797, 626)
        Me.Panel15.TabIndex = 30
        '
        'PanelBlueTest
        '
        Me.PanelBlueTest.Controls.Add(Me.PanelBlueTestBottom)
        Me.PanelBlueTest.Controls.Add(Me.Panel4)
        Me.PanelBlueTest.Controls.Add(Me.Splitter3)
        Me.PanelBlueTest.Location = New System.Drawing.Point(11, 75)
        Me.PanelBlueTest.Name = "PanelBlueTest"
        Me.PanelBlueTest.Size = New System.Drawing.Size(685, 397)
        Me.PanelBlueTest.TabIndex = 27
        '
        'PanelBlueTestBottom
        '
        Me.PanelBlueTestBottom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelBlueTestBottom.Controls.Add(Me.rdbBlueSendASCII)
        Me.PanelBlueTestBottom.Controls.Add(Me.rdbBlueSendHex)
        Me.PanelBlueTestBottom.Controls.Add(Me.btnBlueTestSend)
        Me.PanelBlueTestBottom.Controls.Add(Me.txtBlueTestSend)
        Me.PanelBlueTestBottom.Enabled = False
        Me.PanelBlueTestBottom.Location = New System.Drawing.Point(89, 249)
        Me.PanelBlueTestBottom.Name = "PanelBlueTestBottom"
        Me.PanelBlueTestBottom.Size = New System.Drawing.Size(471, 135)
        Me.PanelBlueTestBottom.TabIndex = 33
        '
        'rdbBlueSendASCII
        '
        Me.rdbBlueSendASCII.AutoSize = True
        Me.rdbBlueSendASCII.Checked = True
        Me.rdbBlueSendASCII.Location = New System.Drawing.Point(76, 75)
        Me.rdbBlueSendASCII.Name = "rdbBlueSendASCII"
        Me.rdbBlueSendASCII.Size = New System.Drawing.Size(53, 16)
        Me.rdbBlueSendASCII.TabIndex = 31
        Me.rdbBlueSendASCII.TabStop = True
        Me.rdbBlueSendASCII.Text = "ASCII"
        Me.rdbBlueSendASCII.UseVisualStyleBackColor = True
        '
        'rdbBlueSendHex
        '
        Me.rdbBlueSendHex.AutoSize = True
        Me.rdbBlueSendHex.Enabled = False
        Me.rdbBlueSendHex.Location = New System.Drawing.Point(22, 75)
        Me.rdbBlueSendHex.Name = "rdbBlueSendHex"
        Me.rdbBlueSendHex.Size = New System.Drawing.Size(41, 16)
        Me.rdbBlueSendHex.TabIndex = 30
        Me.rdbBlueSendHex.Text = "HEX"
        Me.rdbBlueSendHex.UseVisualStyleBackColor = True
        '
        'btnBlueTestSend
        '
        Me.btnBlueTestSend.Location = New System.Drawing.Point(144, 71)
        Me.btnBlueTestSend.Name = "btnBlueTestSend"
        Me.btnBlueTestSend.Size = New System.Drawing.Size(75, 23)
        Me.btnBlueTestSend.TabIndex = 29
        Me.btnBlueTestSend.Text = "Send"
        Me.btnBlueTestSend.UseVisualStyleBackColor = True
        '
        'txtBlueTestSend
        '
        Me.txtBlueTestSend.Location = New System.Drawing.Point(22, 41)
        Me.txtBlueTestSend.Name = "txtBlueTestSend"
        Me.txtBlueTestSend.Size = New System.Drawing.Size(258, 21)
        Me.txtBlueTestSend.TabIndex = 28
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel13)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 12)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(685, 231)
        Me.Panel4.TabIndex = 22
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.PanelBlueTestTop)
        Me.Panel13.Enabled = False
        Me.Panel13.Location = New System.Drawing.Point(100, 53)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(368, 127)
        Me.Panel13.TabIndex = 6
        '
        'PanelBlueTestTop
        '
        Me.PanelBlueTestTop.BackColor = System.Drawing.SystemColors.HighlightText
        Me.PanelBlueTestTop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelBlueTestTop.Controls.Add(Me.txtBlueTestRec)
        Me.PanelBlueTestTop.Controls.Add(Me.Panel6)
        Me.PanelBlueTestTop.Location = New System.Drawing.Point(20, 15)
        Me.PanelBlueTestTop.Name = "PanelBlueTestTop"
        Me.PanelBlueTestTop.Size = New System.Drawing.Size(353, 157)
        Me.PanelBlueTestTop.TabIndex = 4
        '
        'txtBlueTestRec
        '
        Me.txtBlueTestRec.Location = New System.Drawing.Point(16, 55)
        Me.txtBlueTestRec.Multiline = True
        Me.txtBlueTestRec.Name = "txtBlueTestRec"
        Me.txtBlueTestRec.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBlueTestRec.Size = New System.Drawing.Size(257, 91)
        Me.txtBlueTestRec.TabIndex = 4
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Control
        Me.Panel6.Controls.Add(Me.btnBlueRecClear)
        Me.Panel6.Controls.Add(Me.Label15)
        Me.Panel6.Controls.Add(Me.rdbBlueRecASCII)
        Me.Panel6.Controls.Add(Me.rdbBlueRecHex)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(349, 25)
        Me.Panel6.TabIndex = 3
        '
        'btnBlueRecClear
        '
        Me.btnBlueRecClear.Location = New System.Drawing.Point(165, 2)
        Me.btnBlueRecClear.Name = "btnBlueRecClear"
        Me.btnBlueRecClear.Size = New System.Drawing.Size(75, 23)
        Me.btnBlueRecClear.TabIndex = 30
        Me.btnBlueRecClear.Text = "Clear"
        Me.btnBlueRecClear.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label15.Location = New System.Drawing.Point(17, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 14)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "\\"
        '
        'rdbBlueRecASCII
        '
        Me.rdbBlueRecASCII.AutoSize = True
        Me.rdbBlueRecASCII.Location = New System.Drawing.Point(102, 6)
        Me.rdbBlueRecASCII.Name = "rdbBlueRecASCII"
        Me.rdbBlueRecASCII.Size = New System.Drawing.Size(53, 16)
        Me.rdbBlueRecASCII.TabIndex = 6
        Me.rdbBlueRecASCII.TabStop = True
        Me.rdbBlueRecASCII.Text = "ASCII"
        Me.rdbBlueRecASCII.UseVisualStyleBackColor = True
        '
        'rdbBlueRecHex
        '
        Me.rdbBlueRecHex.AutoSize = True
        Me.rdbBlueRecHex.Checked = True
        Me.rdbBlueRecHex.Location = New System.Drawing.Point(55, 6)
        Me.rdbBlueRecHex.Name = "rdbBlueRecHex"
        Me.rdbBlueRecHex.Size = New System.Drawing.Size(41, 16)
        Me.rdbBlueRecHex.TabIndex = 5
        Me.rdbBlueRecHex.TabStop = True
        Me.rdbBlueRecHex.Text = "HEX"
        Me.rdbBlueRecHex.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.chkEnableBluetest)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(685, 37)
        Me.Panel5.TabIndex = 5
        '
        'chkEnableBluetest
        '
        Me.chkEnableBluetest.AutoSize = True
        Me.chkEnableBluetest.Location = New System.Drawing.Point(32, 11)
        Me.chkEnableBluetest.Name = "chkEnableBluetest"
        Me.chkEnableBluetest.Size = New System.Drawing.Size(120, 16)
        Me.chkEnableBluetest.TabIndex = 33
        Me.chkEnableBluetest.Text = "Enable Blue Test"
        Me.chkEnableBluetest.UseVisualStyleBackColor = True
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Location = New System.Drawing.Point(0, 0)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(685, 12)
        Me.Splitter3.TabIndex = 27
        Me.Splitter3.TabStop = False
        '
        'PanelCanTest
        '
        Me.PanelCanTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelCanTest.Controls.Add(Me.chkEnableCanTest)
        Me.PanelCanTest.Controls.Add(Me.gpbCanTest1)
        Me.PanelCanTest.Controls.Add(Me.gpbCanTest3)
        Me.PanelCanTest.Controls.Add(Me.gpbCanTest2)
        Me.PanelCanTest.Location = New System.Drawing.Point(86, 7)
        Me.PanelCanTest.Name = "PanelCanTest"
        Me.PanelCanTest.Size = New System.Drawing.Size(686, 399)
        Me.PanelCanTest.TabIndex = 28
        Me.PanelCanTest.Visible = False
        '
        'chkEnableCanTest
        '
        Me.chkEnableCanTest.AutoSize = True
        Me.chkEnableCanTest.Location = New System.Drawing.Point(15, 17)
        Me.chkEnableCanTest.Name = "chkEnableCanTest"
        Me.chkEnableCanTest.Size = New System.Drawing.Size(114, 16)
        Me.chkEnableCanTest.TabIndex = 62
        Me.chkEnableCanTest.Text = "Enable Can Test"
        Me.chkEnableCanTest.UseVisualStyleBackColor = True
        '
        'gpbCanTest1
        '
        Me.gpbCanTest1.Controls.Add(Me.Label20)
        Me.gpbCanTest1.Controls.Add(Me.cbbBaudrates)
        Me.gpbCanTest1.Controls.Add(Me.btnInit)
        Me.gpbCanTest1.Enabled = False
        Me.gpbCanTest1.Location = New System.Drawing.Point(15, 39)
        Me.gpbCanTest1.Name = "gpbCanTest1"
        Me.gpbCanTest1.Size = New System.Drawing.Size(545, 79)
        Me.gpbCanTest1.TabIndex = 59
        Me.gpbCanTest1.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(18, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 40
        Me.Label20.Text = "Can Baud"
        '
        'cbbBaudrates
        '
        Me.cbbBaudrates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbBaudrates.Items.AddRange(New Object() {"1 MBit/sec", "800 kBit/sec", "666 kBit/sec", "500 kBit/sec", "400 kBit/sec", "250 kBit/sec", "200 kBit/sec", "125 kBit/sec", "100 kBit/sec", "80 kBit/sec", "50 kBit/sec"})
        Me.cbbBaudrates.Location = New System.Drawing.Point(77, 29)
        Me.cbbBaudrates.Name = "cbbBaudrates"
        Me.cbbBaudrates.Size = New System.Drawing.Size(97, 20)
        Me.cbbBaudrates.TabIndex = 39
        '
        'btnInit
        '
        Me.btnInit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInit.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnInit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnInit.Location = New System.Drawing.Point(182, 31)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(80, 21)
        Me.btnInit.TabIndex = 37
        Me.btnInit.Text = "Set"
        '
        'gpbCanTest3
        '
        Me.gpbCanTest3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpbCanTest3.Controls.Add(Me.lbxRec)
        Me.gpbCanTest3.Controls.Add(Me.btnMsgClear)
        Me.gpbCanTest3.Enabled = False
        Me.gpbCanTest3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gpbCanTest3.Location = New System.Drawing.Point(13, 207)
        Me.gpbCanTest3.Name = "gpbCanTest3"
        Me.gpbCanTest3.Size = New System.Drawing.Size(656, 129)
        Me.gpbCanTest3.TabIndex = 61
        Me.gpbCanTest3.TabStop = False
        Me.gpbCanTest3.Text = " Messages Reading "
        '
        'lbxRec
        '
        Me.lbxRec.FormattingEnabled = True
        Me.lbxRec.ItemHeight = 12
        Me.lbxRec.Location = New System.Drawing.Point(6, 20)
        Me.lbxRec.Name = "lbxRec"
        Me.lbxRec.ScrollAlwaysVisible = True
        Me.lbxRec.Size = New System.Drawing.Size(554, 100)
        Me.lbxRec.TabIndex = 57
        '
        'btnMsgClear
        '
        Me.btnMsgClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMsgClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMsgClear.Location = New System.Drawing.Point(585, 27)
        Me.btnMsgClear.Name = "btnMsgClear"
        Me.btnMsgClear.Size = New System.Drawing.Size(65, 21)
        Me.btnMsgClear.TabIndex = 50
        Me.btnMsgClear.Text = "Clear"
        Me.btnMsgClear.UseVisualStyleBackColor = True
        '
        'gpbCanTest2
        '
        Me.gpbCanTest2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpbCanTest2.Controls.Add(Me.chbRemote)
        Me.gpbCanTest2.Controls.Add(Me.chbExtended)
        Me.gpbCanTest2.Controls.Add(Me.Label21)
        Me.gpbCanTest2.Controls.Add(Me.btnWrite)
        Me.gpbCanTest2.Controls.Add(Me.Label22)
        Me.gpbCanTest2.Controls.Add(Me.Label23)
        Me.gpbCanTest2.Controls.Add(Me.txtID)
        Me.gpbCanTest2.Controls.Add(Me.txtData7)
        Me.gpbCanTest2.Controls.Add(Me.txtData6)
        Me.gpbCanTest2.Controls.Add(Me.txtData5)
        Me.gpbCanTest2.Controls.Add(Me.txtData4)
        Me.gpbCanTest2.Controls.Add(Me.txtData3)
        Me.gpbCanTest2.Controls.Add(Me.txtData2)
        Me.gpbCanTest2.Controls.Add(Me.txtData1)
        Me.gpbCanTest2.Controls.Add(Me.txtData0)
        Me.gpbCanTest2.Controls.Add(Me.nudLength)
        Me.gpbCanTest2.Enabled = False
        Me.gpbCanTest2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gpbCanTest2.Location = New System.Drawing.Point(13, 126)
        Me.gpbCanTest2.Name = "gpbCanTest2"
        Me.gpbCanTest2.Size = New System.Drawing.Size(656, 79)
        Me.gpbCanTest2.TabIndex = 60
        Me.gpbCanTest2.TabStop = False
        Me.gpbCanTest2.Text = "Write Messages"
        '
        'chbRemote
        '
        Me.chbRemote.Cursor = System.Windows.Forms.Cursors.Default
        Me.chbRemote.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chbRemote.Location = New System.Drawing.Point(270, 30)
        Me.chbRemote.Name = "chbRemote"
        Me.chbRemote.Size = New System.Drawing.Size(44, 22)
        Me.chbRemote.TabIndex = 33
        Me.chbRemote.Text = "RTR"
        '
        'chbExtended
        '
        Me.chbExtended.Cursor = System.Windows.Forms.Cursors.Default
        Me.chbExtended.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chbExtended.Location = New System.Drawing.Point(94, 30)
        Me.chbExtended.Name = "chbExtended"
        Me.chbExtended.Size = New System.Drawing.Size(80, 22)
        Me.chbExtended.TabIndex = 34
        Me.chbExtended.Text = "Extended"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(267, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 12)
        Me.Label21.TabIndex = 32
        Me.Label21.Text = "Data (0..7):"
        '
        'btnWrite
        '
        Me.btnWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWrite.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnWrite.Enabled = False
        Me.btnWrite.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWrite.Location = New System.Drawing.Point(585, 29)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(65, 21)
        Me.btnWrite.TabIndex = 36
        Me.btnWrite.Text = "Send"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(174, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 12)
        Me.Label22.TabIndex = 31
        Me.Label22.Text = "Length:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(7, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 12)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "ID (Hex):"
        '
        'txtID
        '
        Me.txtID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtID.Location = New System.Drawing.Point(6, 31)
        Me.txtID.MaxLength = 8
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(80, 21)
        Me.txtID.TabIndex = 20
        Me.txtID.Text = "0"
        '
        'txtData7
        '
        Me.txtData7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtData7.Location = New System.Drawing.Point(544, 31)
        Me.txtData7.MaxLength = 2
        Me.txtData7.Name = "txtData7"
        Me.txtData7.Size = New System.Drawing.Size(24, 21)
        Me.txtData7.TabIndex = 29
        Me.txtData7.Text = "00"
        Me.txtData7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtData6
        '
        Me.txtData6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtData6.Location = New System.Drawing.Point(512, 31)
        Me.txtData6.MaxLength = 2
        Me.txtData6.Name = "txtData6"
        Me.txtData6.Size = New System.Drawing.Size(24, 21)
        Me.txtData6.TabIndex = 28
        Me.txtData6.Text = "00"
        Me.txtData6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtData5
        '
        Me.txtData5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtData5.Location = New System.Drawing.Point(480, 31)
        Me.txtData5.MaxLength = 2
        Me.txtData5.Name = "txtData5"
        Me.txtData5.Size = New System.Drawing.Size(24, 21)
        Me.txtData5.TabIndex = 27
        Me.txtData5.Text = "00"
        Me.txtData5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtData4
        '
        Me.txtData4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtData4.Location = New System.Drawing.Point(448, 31)
        Me.txtData4.MaxLength = 2
        Me.txtData4.Name = "txtData4"
        Me.txtData4.Size = New System.Drawing.Size(24, 21)
        Me.txtData4.TabIndex = 26
        Me.txtData4.Text = "00"
        Me.txtData4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtData3
        '
        Me.txtData3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtData3.Location = New System.Drawing.Point(416, 31)
        Me.txtData3.MaxLength = 2
        Me.txtData3.Name = "txtData3"
        Me.txtData3.Size = New System.Drawing.Size(24, 21)
        Me.txtData3.TabIndex = 25
        Me.txtData3.Text = "00"
        Me.txtData3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtData2
        '
        Me.txtData2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtData2.Location = New System.Drawing.Point(384, 31)
        Me.txtData2.MaxLength = 2
        Me.txtData2.Name = "txtData2"
        Me.txtData2.Size = New System.Drawing.Size(24, 21)
        Me.txtData2.TabIndex = 24
        Me.txtData2.Text = "00"
        Me.txtData2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtData1
        '
        Me.txtData1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtData1.Location = New System.Drawing.Point(352, 31)
        Me.txtData1.MaxLength = 2
        Me.txtData1.Name = "txtData1"
        Me.txtData1.Size = New System.Drawing.Size(24, 21)
        Me.txtData1.TabIndex = 23
        Me.txtData1.Text = "00"
        Me.txtData1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtData0
        '
        Me.txtData0.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtData0.Location = New System.Drawing.Point(320, 31)
        Me.txtData0.MaxLength = 2
        Me.txtData0.Name = "txtData0"
        Me.txtData0.Size = New System.Drawing.Size(24, 21)
        Me.txtData0.TabIndex = 22
        Me.txtData0.Text = "00"
        Me.txtData0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLength
        '
        Me.nudLength.BackColor = System.Drawing.Color.White
        Me.nudLength.Location = New System.Drawing.Point(177, 31)
        Me.nudLength.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudLength.Name = "nudLength"
        Me.nudLength.ReadOnly = True
        Me.nudLength.Size = New System.Drawing.Size(50, 21)
        Me.nudLength.TabIndex = 21
        Me.nudLength.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.PanelModbusRight)
        Me.Panel14.Location = New System.Drawing.Point(45, 26)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(777, 556)
        Me.Panel14.TabIndex = 29
        '
        'PanelModbusRight
        '
        Me.PanelModbusRight.Controls.Add(Me.Panel7)
        Me.PanelModbusRight.Controls.Add(Me.PanelModbusTop)
        Me.PanelModbusRight.Controls.Add(Me.Splitter2)
        Me.PanelModbusRight.Location = New System.Drawing.Point(13, 9)
        Me.PanelModbusRight.Name = "PanelModbusRight"
        Me.PanelModbusRight.Size = New System.Drawing.Size(605, 479)
        Me.PanelModbusRight.TabIndex = 26
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.PanelFilter)
        Me.Panel7.Controls.Add(Me.panelComm)
        Me.Panel7.Controls.Add(Me.StatusStrip2)
        Me.Panel7.Controls.Add(Me.panelRec)
        Me.Panel7.Controls.Add(Me.panelSend)
        Me.Panel7.Controls.Add(Me.PanelBottom)
        Me.Panel7.Controls.Add(Me.GroupBox1)
        Me.Panel7.Location = New System.Drawing.Point(34, 224)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(551, 292)
        Me.Panel7.TabIndex = 27
        '
        'PanelFilter
        '
        Me.PanelFilter.Controls.Add(Me.Label24)
        Me.PanelFilter.Controls.Add(Me.txtFilterGroup)
        Me.PanelFilter.Controls.Add(Me.gpbFilter_V3)
        Me.PanelFilter.Location = New System.Drawing.Point(19, 11)
        Me.PanelFilter.Name = "PanelFilter"
        Me.PanelFilter.Size = New System.Drawing.Size(519, 229)
        Me.PanelFilter.TabIndex = 20
        Me.PanelFilter.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(19, 13)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(83, 12)
        Me.Label24.TabIndex = 27
        Me.Label24.Text = "Filter Group:"
        '
        'txtFilterGroup
        '
        Me.txtFilterGroup.Location = New System.Drawing.Point(103, 9)
        Me.txtFilterGroup.Name = "txtFilterGroup"
        Me.txtFilterGroup.Size = New System.Drawing.Size(64, 21)
        Me.txtFilterGroup.TabIndex = 26
        '
        'gpbFilter_V3
        '
        Me.gpbFilter_V3.Controls.Add(Me.panelFilter_V3)
        Me.gpbFilter_V3.Controls.Add(Me.chkEnableFilter)
        Me.gpbFilter_V3.Location = New System.Drawing.Point(15, 36)
        Me.gpbFilter_V3.Name = "gpbFilter_V3"
        Me.gpbFilter_V3.Size = New System.Drawing.Size(490, 195)
        Me.gpbFilter_V3.TabIndex = 25
        Me.gpbFilter_V3.TabStop = False
        Me.gpbFilter_V3.Text = "Filter list(max 12 group)"
        '
        'panelFilter_V3
        '
        Me.panelFilter_V3.Controls.Add(Me.btnDelFilter_V3)
        Me.panelFilter_V3.Controls.Add(Me.btnAddFilter_V3)
        Me.panelFilter_V3.Controls.Add(Me.lvFilter_V3)
        Me.panelFilter_V3.Controls.Add(Me.Label45)
        Me.panelFilter_V3.Controls.Add(Me.txtStopID_V3)
        Me.panelFilter_V3.Controls.Add(Me.Label46)
        Me.panelFilter_V3.Controls.Add(Me.cmbFilterMode_V3)
        Me.panelFilter_V3.Controls.Add(Me.txtStartID_V3)
        Me.panelFilter_V3.Controls.Add(Me.Label47)
        Me.panelFilter_V3.Location = New System.Drawing.Point(7, 17)
        Me.panelFilter_V3.Name = "panelFilter_V3"
        Me.panelFilter_V3.Size = New System.Drawing.Size(478, 167)
        Me.panelFilter_V3.TabIndex = 24
        '
        'btnDelFilter_V3
        '
        Me.btnDelFilter_V3.Location = New System.Drawing.Point(106, 133)
        Me.btnDelFilter_V3.Name = "btnDelFilter_V3"
        Me.btnDelFilter_V3.Size = New System.Drawing.Size(63, 29)
        Me.btnDelFilter_V3.TabIndex = 23
        Me.btnDelFilter_V3.Text = "Delete"
        Me.btnDelFilter_V3.UseVisualStyleBackColor = True
        '
        'btnAddFilter_V3
        '
        Me.btnAddFilter_V3.Location = New System.Drawing.Point(33, 133)
        Me.btnAddFilter_V3.Name = "btnAddFilter_V3"
        Me.btnAddFilter_V3.Size = New System.Drawing.Size(63, 29)
        Me.btnAddFilter_V3.TabIndex = 22
        Me.btnAddFilter_V3.Text = "Add"
        Me.btnAddFilter_V3.UseVisualStyleBackColor = True
        '
        'lvFilter_V3
        '
        Me.lvFilter_V3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lvFilter_V3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lvFilter_V3.FullRowSelect = True
        Me.lvFilter_V3.GridLines = True
        Me.lvFilter_V3.Location = New System.Drawing.Point(3, 1)
        Me.lvFilter_V3.Name = "lvFilter_V3"
        Me.lvFilter_V3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lvFilter_V3.Size = New System.Drawing.Size(475, 100)
        Me.lvFilter_V3.TabIndex = 21
        Me.lvFilter_V3.UseCompatibleStateImageBehavior = False
        Me.lvFilter_V3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Frame Format"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Start ID(HEX)"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 110
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "End ID(HEX)"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 110
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(306, 110)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(65, 12)
        Me.Label45.TabIndex = 19
        Me.Label45.Text = "End ID: 0x"
        '
        'txtStopID_V3
        '
        Me.txtStopID_V3.Location = New System.Drawing.Point(376, 106)
        Me.txtStopID_V3.Name = "txtStopID_V3"
        Me.txtStopID_V3.Size = New System.Drawing.Size(62, 21)
        Me.txtStopID_V3.TabIndex = 20
        Me.txtStopID_V3.Text = "00000000"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(152, 109)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(77, 12)
        Me.Label46.TabIndex = 17
        Me.Label46.Text = "Start ID: 0x"
        '
        'cmbFilterMode_V3
        '
        Me.cmbFilterMode_V3.FormattingEnabled = True
        Me.cmbFilterMode_V3.Items.AddRange(New Object() {"Standard", "Extended"})
        Me.cmbFilterMode_V3.Location = New System.Drawing.Point(50, 106)
        Me.cmbFilterMode_V3.Name = "cmbFilterMode_V3"
        Me.cmbFilterMode_V3.Size = New System.Drawing.Size(93, 20)
        Me.cmbFilterMode_V3.TabIndex = 19
        Me.cmbFilterMode_V3.Text = "Standard"
        '
        'txtStartID_V3
        '
        Me.txtStartID_V3.Location = New System.Drawing.Point(230, 106)
        Me.txtStartID_V3.Name = "txtStartID_V3"
        Me.txtStartID_V3.Size = New System.Drawing.Size(62, 21)
        Me.txtStartID_V3.TabIndex = 18
        Me.txtStartID_V3.Text = "00000000"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(3, 110)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(47, 12)
        Me.Label47.TabIndex = 18
        Me.Label47.Text = "Format:"
        '
        'chkEnableFilter
        '
        Me.chkEnableFilter.AutoSize = True
        Me.chkEnableFilter.Location = New System.Drawing.Point(349, -2)
        Me.chkEnableFilter.Name = "chkEnableFilter"
        Me.chkEnableFilter.Size = New System.Drawing.Size(102, 16)
        Me.chkEnableFilter.TabIndex = 20
        Me.chkEnableFilter.Text = "Enable Filter"
        Me.chkEnableFilter.UseVisualStyleBackColor = True
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 266)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(547, 22)
        Me.StatusStrip2.TabIndex = 6
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(221, 17)
        Me.ToolStripStatusLabel1.Text = "示例科技有限公司   www.vendor.example"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSaveFile)
        Me.GroupBox1.Controls.Add(Me.lstFilter)
        Me.GroupBox1.Controls.Add(Me.grpBoxFilter2)
        Me.GroupBox1.Location = New System.Drawing.Point(75, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(531, 254)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'btnSaveFile
        '
        Me.btnSaveFile.Enabled = False
        Me.btnSaveFile.Location = New System.Drawing.Point(286, 220)
        Me.btnSaveFile.Name = "btnSaveFile"
        Me.btnSaveFile.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveFile.TabIndex = 35
        Me.btnSaveFile.Text = "保存为文件"
        Me.btnSaveFile.UseVisualStyleBackColor = True
        '
        'lstFilter
        '
        Me.lstFilter.CheckBoxes = True
        Me.lstFilter.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clhEnable, Me.clhFilterStart, Me.clhFilterEnd, Me.clhStd, Me.clhExt})
        Me.lstFilter.FullRowSelect = True
        Me.lstFilter.Location = New System.Drawing.Point(6, 20)
        Me.lstFilter.MultiSelect = False
        Me.lstFilter.Name = "lstFilter"
        Me.lstFilter.Size = New System.Drawing.Size(268, 219)
        Me.lstFilter.TabIndex = 33
        Me.lstFilter.UseCompatibleStateImageBehavior = False
        Me.lstFilter.View = System.Windows.Forms.View.Details
        '
        'clhEnable
        '
        Me.clhEnable.Text = "启用"
        Me.clhEnable.Width = 38
        '
        'clhFilterStart
        '
        Me.clhFilterStart.Text = "起始ID"
        Me.clhFilterStart.Width = 58
        '
        'clhFilterEnd
        '
        Me.clhFilterEnd.Text = "结束ID"
        '
        'clhStd
        '
        Me.clhStd.Text = "标准帧"
        Me.clhStd.Width = 50
        '
        'clhExt
        '
        Me.clhExt.Text = "扩展帧"
        '
        'grpBoxFilter2
        '
        Me.grpBoxFilter2.Controls.Add(Me.labIndex)
        Me.grpBoxFilter2.Controls.Add(Me.btnDelete)
        Me.grpBoxFilter2.Controls.Add(Me.btnEdit)
        Me.grpBoxFilter2.Controls.Add(Me.btnAdd)
        Me.grpBoxFilter2.Controls.Add(Me.btnSave)
        Me.grpBoxFilter2.Controls.Add(Me.chkExt)
        Me.grpBoxFilter2.Controls.Add(Me.chkStand)
        Me.grpBoxFilter2.Controls.Add(Me.Label16)
        Me.grpBoxFilter2.Controls.Add(Me.Label17)
        Me.grpBoxFilter2.Controls.Add(Me.txtFromID)
        Me.grpBoxFilter2.Controls.Add(Me.Label18)
        Me.grpBoxFilter2.Controls.Add(Me.txtToID)
        Me.grpBoxFilter2.Controls.Add(Me.Label19)
        Me.grpBoxFilter2.Location = New System.Drawing.Point(280, 20)
        Me.grpBoxFilter2.Name = "grpBoxFilter2"
        Me.grpBoxFilter2.Size = New System.Drawing.Size(239, 194)
        Me.grpBoxFilter2.TabIndex = 19
        Me.grpBoxFilter2.TabStop = False
        '
        'labIndex
        '
        Me.labIndex.AutoSize = True
        Me.labIndex.Location = New System.Drawing.Point(22, 64)
        Me.labIndex.Name = "labIndex"
        Me.labIndex.Size = New System.Drawing.Size(41, 12)
        Me.labIndex.TabIndex = 37
        Me.labIndex.Text = "Label2"
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(6, 163)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 34
        Me.btnDelete.Text = "删除滤波"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Enabled = False
        Me.btnEdit.Location = New System.Drawing.Point(6, 134)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 36
        Me.btnEdit.Text = "编辑滤波"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(84, 134)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 35
        Me.btnAdd.Text = "添加滤波"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(162, 134)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(71, 23)
        Me.btnSave.TabIndex = 21
        Me.btnSave.Text = "保存设置"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'chkExt
        '
        Me.chkExt.AutoSize = True
        Me.chkExt.Enabled = False
        Me.chkExt.Location = New System.Drawing.Point(56, 100)
        Me.chkExt.Name = "chkExt"
        Me.chkExt.Size = New System.Drawing.Size(126, 16)
        Me.chkExt.TabIndex = 20
        Me.chkExt.Text = "扩展帧(29-bit ID)"
        Me.chkExt.UseVisualStyleBackColor = True
        '
        'chkStand
        '
        Me.chkStand.AutoSize = True
        Me.chkStand.Enabled = False
        Me.chkStand.Location = New System.Drawing.Point(56, 78)
        Me.chkStand.Name = "chkStand"
        Me.chkStand.Size = New System.Drawing.Size(126, 16)
        Me.chkStand.TabIndex = 19
        Me.chkStand.Text = "标准帧(11-bit ID)"
        Me.chkStand.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 17)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 12)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "滤波 ID 从:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(175, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 12)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "(HEX)"
        '
        'txtFromID
        '
        Me.txtFromID.Enabled = False
        Me.txtFromID.Location = New System.Drawing.Point(77, 14)
        Me.txtFromID.Name = "txtFromID"
        Me.txtFromID.Size = New System.Drawing.Size(96, 21)
        Me.txtFromID.TabIndex = 13
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(175, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 12)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "(HEX)"
        '
        'txtToID
        '
        Me.txtToID.Enabled = False
        Me.txtToID.Location = New System.Drawing.Point(77, 41)
        Me.txtToID.Name = "txtToID"
        Me.txtToID.Size = New System.Drawing.Size(96, 21)
        Me.txtToID.TabIndex = 14
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(54, 41)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(23, 12)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "到:"
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(605, 10)
        Me.Splitter2.TabIndex = 26
        Me.Splitter2.TabStop = False
        '
        'TimerSend
        '
        Me.TimerSend.Enabled = True
        Me.TimerSend.Interval = 10
        '
        'TimerRec
        '
        Me.TimerRec.Enabled = True
        Me.TimerRec.Interval = 10
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.PaleTurquoise
        Me.Panel1.Controls.Add(Me.labDevice)
        Me.Panel1.Controls.Add(Me.btnSaveAs)
        Me.Panel1.Controls.Add(Me.btnOpen)
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Controls.Add(Me.btnDownLoad)
        Me.Panel1.Controls.Add(Me.btnUpLoad)
        Me.Panel1.Controls.Add(Me.Panel10)
        Me.Panel1.Controls.Add(Me.btnConnect)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(960, 79)
        Me.Panel1.TabIndex = 45
        '
        'labDevice
        '
        Me.labDevice.AutoSize = True
        Me.labDevice.Location = New System.Drawing.Point(486, 8)
        Me.labDevice.Name = "labDevice"
        Me.labDevice.Size = New System.Drawing.Size(71, 12)
        Me.labDevice.TabIndex = 34
        Me.labDevice.Text = "Device Info"
        '
        'btnConnect
        '
        Me.btnConnect.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnConnect.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnConnect.Location = New System.Drawing.Point(10, 10)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(72, 61)
        Me.btnConnect.TabIndex = 27
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(10, 71)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(950, 8)
        Me.Panel8.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(10, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(950, 10)
        Me.Panel3.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 79)
        Me.Panel2.TabIndex = 0
        '
        'PanelProcess
        '
        Me.PanelProcess.BackColor = System.Drawing.Color.LemonChiffon
        Me.PanelProcess.Controls.Add(Me.labProcess)
        Me.PanelProcess.Controls.Add(Me.ProgressBar1)
        Me.PanelProcess.Location = New System.Drawing.Point(14, 313)
        Me.PanelProcess.Name = "PanelProcess"
        Me.PanelProcess.Size = New System.Drawing.Size(527, 155)
        Me.PanelProcess.TabIndex = 49
        Me.PanelProcess.Visible = False
        '
        'labProcess
        '
        Me.labProcess.AutoSize = True
        Me.labProcess.Location = New System.Drawing.Point(175, 25)
        Me.labProcess.Name = "labProcess"
        Me.labProcess.Size = New System.Drawing.Size(47, 12)
        Me.labProcess.TabIndex = 1
        Me.labProcess.Text = "Label24"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(124, 53)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(253, 28)
        Me.ProgressBar1.TabIndex = 0
        '
        'TimerProcess
        '
        Me.TimerProcess.Interval = 1000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 597)
        Me.Controls.Add(Me.Panel100)
        Me.Controls.Add(Me.PanelProcess)
        Me.Controls.Add(Me.PanelFirst)
        Me.Controls.Add(Me.PanelModbus)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CANBlue Config V306"
        Me.Panel100.ResumeLayout(False)
        Me.Panel100.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.PanelModbusLeft.ResumeLayout(False)
        Me.PanelModbusLeft.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.PanelModbusTop.ResumeLayout(False)
        Me.panelComm.ResumeLayout(False)
        Me.panelComm.PerformLayout()
        Me.panelRec.ResumeLayout(False)
        Me.panelRec.PerformLayout()
        Me.panelSend.ResumeLayout(False)
        Me.panelSend.PerformLayout()
        Me.PanelModbus.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.PanelBlueTest.ResumeLayout(False)
        Me.PanelBlueTestBottom.ResumeLayout(False)
        Me.PanelBlueTestBottom.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.PanelBlueTestTop.ResumeLayout(False)
        Me.PanelBlueTestTop.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.PanelCanTest.ResumeLayout(False)
        Me.PanelCanTest.PerformLayout()
        Me.gpbCanTest1.ResumeLayout(False)
        Me.gpbCanTest1.PerformLayout()
        Me.gpbCanTest3.ResumeLayout(False)
        Me.gpbCanTest2.ResumeLayout(False)
        Me.gpbCanTest2.PerformLayout()
        CType(Me.nudLength, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.PanelModbusRight.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.PanelFilter.ResumeLayout(False)
        Me.PanelFilter.PerformLayout()
        Me.gpbFilter_V3.ResumeLayout(False)
        Me.gpbFilter_V3.PerformLayout()
        Me.panelFilter_V3.ResumeLayout(False)
        Me.panelFilter_V3.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.grpBoxFilter2.ResumeLayout(False)
        Me.grpBoxFilter2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelProcess.ResumeLayout(False)
        Me.PanelProcess.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class

''' <summary>
''' Drives the Bluetooth and CAN parameter screens end to end: values are uploaded from the adapter
''' into two list views, edited through the shared edit box, downloaded and read back. Filters are
''' entered through the filter panel of the CAN screen and checked through the filter list.
''' Environment variables switch what the connection sees, a V301 board or a Bluetooth 2.0 module.
''' Each test clears them in Finally, because the tests share one process and run one at a time.
''' </summary>
Public Class ParameterTests
    Private Shared Function Values(list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(row) row.SubItems(1).Text).ToArray()
    End Function

    Private Shared Function Filters(screen As Screen) As String()
        ' Each filter row is returned as its format, start and stop texts joined by single spaces.
        Return screen.Form.lvFilter_V3.Items.Cast(Of ListViewItem)().Select(Function(row) String.Join(" ", row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
    End Function

    Private Shared Sub Edit(screen As Screen, list As ListView, row As Integer, value As String)
        ' Selecting a row loads it into txtComEdit, and setting the text writes it back into the
        ' row. Deselecting afterwards lets the next Edit raise a fresh selection, even on the same
        ' row.
        list.Items(row).Selected = True
        screen.Form.txtComEdit.Text = value
        list.Items(row).Selected = False
    End Sub

    Private Shared Sub AddFilter(screen As Screen, format As String, start As String, [stop] As String)
        screen.Form.cmbFilterMode_V3.Text = format
        screen.Form.txtStartID_V3.Text = start
        screen.Form.txtStopID_V3.Text = [stop]
        ' The add click reads the format, start and stop boxes, so all three are set first.
        screen.Click("btnAddFilter_V3")
    End Sub

    <Fact>
    Public Sub UpLoadAndDownLoadThroughBluetooth50()
        Using screen As New Screen()
            screen.Connect()
            screen.Click("btnUpLoad")
            ' On a fresh V5.0 adapter the password is shown masked as ***.
            Assert.Equal({"CANBlue", "***", "0"}, Values(screen.Form.ListViewComm))
            Assert.Equal({"3", "0", "0"}, Values(screen.Form.ListViewCan1))

            screen.Choose("BlueTooth Param")
            Edit(screen, screen.Form.ListViewComm, 0, "Bench")
            screen.Choose("CAN Param")
            Edit(screen, screen.Form.ListViewCan1, 0, "5")
            Edit(screen, screen.Form.ListViewCan1, 1, "4")
            ' Selecting the third CAN row shows the filter panel, and checking the box sets that
            ' row to 1.
            screen.Form.ListViewCan1.Items(2).Selected = True
            screen.Form.chkEnableFilter.Checked = True
            AddFilter(screen, "Extended", "100", "1FF")
            AddFilter(screen, "Standard", "7", "8")
            screen.Click("btnDownLoad")
            ' Only the last two messages are compared, since Connect and UpLoad have added boxes
            ' before them.
            Assert.Equal({"down Param Success!", "Download data Success!"}, screen.Messages.Skip(screen.Messages.Count - 2))

            ' What the window holds now differs from the adapter, so UpLoad must read it all back.
            screen.Form.lvFilter_V3.Items(0).Selected = True
            ' The first filter is deleted only in the window. The following UpLoad brings both
            ' back, showing that UpLoad replaces the window's state rather than merging with it.
            screen.Click("btnDelFilter_V3")
            screen.Click("btnUpLoad")
            Assert.Equal("UpLoad Param Success", screen.Messages.Last())
            Assert.Equal({"Bench", "***", "0"}, Values(screen.Form.ListViewComm))
            Assert.Equal({"5", "4", "1"}, Values(screen.Form.ListViewCan1))
            ' Hex IDs come back padded to eight digits, 100 giving 00000100.
            Assert.Equal({"Extended 00000100 000001FF", "Standard 00000007 00000008"}, Filters(screen))

            ' The same adapter read as a V301 shows no filter.
            Environment.SetEnvironmentVariable("CANBLUE_BOARDID", "CANX301123456789")
            Try
                ' Connecting again on the same window makes it read the board id from the variable
                ' just set.
                screen.Connect()
                screen.Click("btnUpLoad")
                Assert.Contains("Ver:  V301", screen.Form.labDevice.Text)
                ' The values downloaded earlier remain, but the filter row reads 0.
                Assert.Equal({"5", "4", "0"}, Values(screen.Form.ListViewCan1))
            Finally
                Environment.SetEnvironmentVariable("CANBLUE_BOARDID", Nothing)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub UpLoadAndDownLoadThroughBluetooth20()
        Environment.SetEnvironmentVariable("CANBLUE_HDSN", "12123456")
        Try
            Using screen As New Screen()
                screen.Connect()
                ' The CANBLUE_HDSN value set above makes the connection report a Bluetooth 2.0
                ' module, whose password and address are shown unmasked.
                Assert.Contains("BlueTooth V2.0", screen.Form.labDevice.Text)
                screen.Click("btnUpLoad")
                Assert.Equal({"CANBlue", "1234", "98d3:31:fd5a17"}, Values(screen.Form.ListViewComm))
                screen.Choose("BlueTooth Param")
                Edit(screen, screen.Form.ListViewComm, 0, "Bench")
                Edit(screen, screen.Form.ListViewComm, 1, "4321")
                screen.Click("btnDownLoad")
                screen.Click("btnUpLoad")
                Assert.Equal({"Bench", "4321", "98d3:31:fd5a17"}, Values(screen.Form.ListViewComm))
                ' Neither the download nor the upload may raise a box that mentions an error or a
                ' timeout.
                Assert.DoesNotContain(screen.Messages, Function(m) m.Contains("error") OrElse m.Contains("time"))
            End Using
        Finally
            Environment.SetEnvironmentVariable("CANBLUE_HDSN", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub UpLoadStopsOnAnEmptyBluetooth50Name()
        Using screen As New Screen()
            screen.Connect()
            screen.Click("btnUpLoad")
            screen.Choose("BlueTooth Param")
            ' An empty name is accepted by the edit box and downloaded.
            Edit(screen, screen.Form.ListViewComm, 0, "")
            screen.Click("btnDownLoad")
            screen.Click("btnUpLoad")
            Assert.Equal("data error", screen.Messages.Last())

            ' The stopped UpLoad gives the Bluetooth test back the bytes it receives.
            screen.Choose("BlueTooth Test")
            screen.Form.chkEnableBluetest.Checked = True
            screen.Form.txtBlueTestSend.Text = "AB"
            screen.Click("btnBlueTestSend")
            ' Receiving is asynchronous, so the window is pumped until the hex view shows each
            ' byte as two digits and a space: A as 41, B as 42.
            screen.Until(Function() screen.Form.txtBlueTestRec.Text = "41 42 ")
        End Using
    End Sub

    <Fact>
    Public Sub DownLoadOfABaudTheAdapterRefusesIsNoSuccess()
        Using screen As New Screen()
            screen.Connect()
            screen.Click("btnUpLoad")
            screen.Choose("CAN Param")
            ' This baud value is one the adapter refuses, so the download must end in an error
            ' box, not in success.
            Edit(screen, screen.Form.ListViewCan1, 0, "15")
            screen.Click("btnDownLoad")
            Assert.Equal("Set para error", screen.Messages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub EditPutsTheRowIntoTheEditBoxAndBackColoured()
        Using screen As New Screen()
            screen.Connect()
            screen.Click("btnUpLoad")
            screen.Choose("BlueTooth Param")
            Dim row = screen.Form.ListViewComm.Items(0)
            row.Selected = True
            Assert.Equal("CANBlue", screen.Form.txtComEdit.Text)
            ' The selected value and the length rule for the name appear in the edit area.
            Assert.Equal("Input 1-11 Bytes", screen.Form.labEditHelp.Text)
            Assert.NotEqual(Drawing.Color.Red, row.BackColor)
            screen.Form.txtComEdit.Text = "Bench"
            Assert.Equal("Bench", row.SubItems(1).Text)
            ' Red marks a row whose value has been changed in the window.
            Assert.Equal(Drawing.Color.Red, row.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub FiltersAreAddedDeletedAndKeepTheirFormatInTheConfiguration()
        Using screen As New Screen()
            screen.Connect()
            screen.Click("btnUpLoad")
            screen.Choose("CAN Param")
            screen.Form.ListViewCan1.Items(2).Selected = True
            Assert.True(screen.Form.PanelFilter.Visible)
            screen.Form.chkEnableFilter.Checked = True
            Assert.True(screen.Form.panelFilter_V3.Enabled)
            Assert.Equal("1", screen.Form.ListViewCan1.Items(2).SubItems(1).Text)
            AddFilter(screen, "Standard", "7", "8")
            AddFilter(screen, "Extended", "100", "1FF")
            ' An empty start ID is refused with a box, and the filter count stays at 2.
            AddFilter(screen, "Standard", "", "8")
            Assert.Equal("Filter ID error", screen.Messages.Last())
            Assert.Equal("2", screen.Form.txtFilterGroup.Text)
            screen.Form.lvFilter_V3.Items(0).Selected = True
            screen.Click("btnDelFilter_V3")
            Assert.Equal("1", screen.Form.txtFilterGroup.Text)
            ' ShowCFG redraws from the stored configuration, so the surviving Extended filter
            ' shows that add and delete reached it, not only the list.
            screen.Form.ShowCFG()
            Assert.Equal({"Extended 00000100 000001FF"}, Filters(screen))
            screen.Form.chkEnableFilter.Checked = False
            Assert.False(screen.Form.panelFilter_V3.Enabled)
        End Using
    End Sub
End Class

''' <summary>
''' Connects through the main window and checks what it reports: type, version, serial and Bluetooth
''' generation in the device label, and a single CANBlue root with four child screens in the tree.
''' With no adapter, the connect click leaves the tree empty and shows only the open fault.
''' </summary>
Public Class ConnectTests
    <Fact>
    Public Sub ConnectShowsTheAdapterAndItsFourScreens()
        Using screen As New Screen()
            screen.Connect()
            Dim device = screen.Form.labDevice.Text
            Assert.Contains("Type: CANBlue", device)
            Assert.Contains("Ver:  V302", device)
            Assert.Contains("SN:   GC123456789", device)
            Assert.Contains("BlueTooth V5.0", device)
            Dim root = screen.Form.TreeViewDevices.Nodes.Cast(Of TreeNode)().Single()
            Assert.Equal("CANBlue", root.Text)
            Assert.Equal({"BlueTooth Param", "CAN Param", "BlueTooth Test", "CAN Test"}, root.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ConnectWithoutAnAdapterReportsTheOpenFault()
        Environment.SetEnvironmentVariable("CANBLUE_BOARDID", "none")
        Try
            Using screen As New Screen()
                ' The button is clicked directly rather than through Connect, because Connect
                ' would fail here on its expectation of the success box.
                screen.Click("btnConnect")
                Assert.Equal({"USB device open fault"}, screen.Messages)
                Assert.Equal(0, screen.Form.TreeViewDevices.Nodes.Count)
            End Using
        Finally
            Environment.SetEnvironmentVariable("CANBLUE_BOARDID", Nothing)
        End Try
    End Sub
End Class

''' <summary>
''' Builds the startup form through the application's protected OnCreateMainForm, exposed by a
''' subclass, without running the application. It checks that the form opens titled V306 on the
''' connect panel with an empty device tree.
''' </summary>
Public Class StartTests
    Private Class Start
        Inherits CANBlueConfig.My.MyApplication

        Public Function CreateMainForm() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    <Fact>
    Public Sub TheStartOpensTheMainWindowOnItsConnectScreen()
        Using form As frmMain = New Start().CreateMainForm()
            form.Show()
            Assert.Equal("CANBlue Config V306", form.Text)
            Assert.True(form.PanelFirst.Visible)
            Assert.True(form.btnConnect.Visible)
            Assert.Equal(0, form.TreeViewDevices.Nodes.Count)
        End Using
    End Sub
End Class

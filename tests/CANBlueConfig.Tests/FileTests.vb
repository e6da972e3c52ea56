Imports System.IO

Public Class FileTests
    ''' <summary>
    ''' This is the exact text Save As must reproduce. Its SN stays empty even though the opened
    ''' copy gets a serial inserted, so the round trip shows the serial is not written back.
    ''' </summary>
    Private Const Saved As String =
        "[Setting]" & vbCrLf & "SN=" & vbCrLf &
        "[BlueTooth Param]" & vbCrLf & "BlueTooth Name=Bench" & vbCrLf & "BlueTooth Password=4321" & vbCrLf & "BlueTooth Address=0" & vbCrLf &
        "[CAN Param]" & vbCrLf & "Can Baud=5" & vbCrLf & "Can Mode=4" & vbCrLf & "Can Filter=1" & vbCrLf &
        "[Filter]" & vbCrLf & "num=2" & vbCrLf & "0=40000100" & vbCrLf & "1=400001FF" & vbCrLf & "2=00000007" & vbCrLf & "3=00000008" & vbCrLf

    <Fact>
    Public Sub OpenReadsAFileThatSaveAsWritesAgain()
        Dim opened = Path.GetTempFileName(), written = Path.GetTempFileName()
        File.WriteAllText(opened, Saved.Replace("SN=", "SN=GC123456789"))
        ' Only the name is kept, so answering the Save As dialog creates the file anew.
        File.Delete(written)
        Using screen As New Screen()
            screen.FileName = opened
            ' The Screen timer answers the open dialog with FileName, so the click returns after
            ' the file has been loaded.
            screen.Click("btnOpen")
            Assert.Equal("GC123456789", screen.Form.TreeViewDevices.Nodes(0).Text)
            Assert.Equal("Bench", screen.Form.ListViewComm.Items(0).SubItems(1).Text)
            Assert.Equal("4", screen.Form.ListViewCan1.Items(1).SubItems(1).Text)
            Assert.Equal("Extended", screen.Form.lvFilter_V3.Items(0).Text)
            ' txtFilterGroup shows the num value of the [Filter] section.
            Assert.Equal("2", screen.Form.txtFilterGroup.Text)
            screen.FileName = written
            screen.Click("btnSaveAs")
            Assert.Equal({"Save As Success!"}, screen.Messages)
        End Using
        Assert.Equal(Saved, File.ReadAllText(written))
    End Sub

    <Fact>
    Public Sub ReadINIFindsAKeyOnlyInsideItsSection()
        Dim cfg = Path.GetTempFileName()
        ' The key is written in lower case with spaces around the line, to show that lookup
        ' ignores case and trims.
        File.WriteAllText(cfg, "[Setting]" & vbCrLf & " sn=GC1 " & vbCrLf & "[Filter]" & vbCrLf & "num=2" & vbCrLf)
        Assert.Equal("GC1", ReadINI(cfg, "SETTING", "SN"))
        ' A key present only in another section, a missing section and a missing file all give an
        ' empty string rather than an error.
        Assert.Equal("", ReadINI(cfg, "Setting", "num"))
        Assert.Equal("", ReadINI(cfg, "Filter", "SN"))
        Assert.Equal("", ReadINI(cfg, "CAN Param", "num"))
        Assert.Equal("", ReadINI(cfg & ".missing", "Filter", "num"))
    End Sub
End Class

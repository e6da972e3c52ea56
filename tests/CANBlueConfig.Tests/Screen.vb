Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives frmMain as a user would: a timer answers each message box (keeping its text) and each
''' file dialog (with the path given), and Until pumps the window until a condition holds.
''' </summary>
Friend Class Screen
    Implements IDisposable

    ''' <summary>
    ''' Holds the texts of the answered message boxes, in the order they were closed.
    ''' </summary>
    Public ReadOnly Form As New frmMain()
    Public ReadOnly Messages As New List(Of String)
    Public FileName As String
    ''' <summary>
    ''' The timer ticks only while a message loop is pumping, such as the DoEvents in Until or a
    ''' box's own loop while a click waits on it.
    ''' </summary>
    Private WithEvents Answerer As New Timer With {.Interval = 50, .Enabled = True}

    Public Sub New()
        Form.Show()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs) Handles Answerer.Tick
        ' A snapshot is taken, since closing forms while enumerating OpenForms would change the
        ' collection.
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            ' Any open form with a private msgbox_text field counts as a message box; other forms
            ' are left open.
            Dim text = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Messages.Add(text.GetValue(open))
                open.Close()
            End If
        Next
        For Each dialog As FileDialog In {Form.OpenFileDialog1, Form.SaveFileDialog1}
            Dim shown As Form = Field(dialog, "form")
            ' A dialog is answered only while its inner form is visible: FileName is typed into
            ' the combo box and the open or save button is pressed.
            If shown IsNot Nothing AndAlso shown.Visible Then
                Field(dialog, "fileNameComboBox").Text = FileName
                Field(dialog, "openSaveButton").PerformClick()
            End If
        Next
    End Sub

    Private Shared Function Field(dialog As FileDialog, name As String) As Object
        ' GetField gives Nothing for an unknown name, so a missing field fails here with a null
        ' reference.
        Return GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
    End Function

    Public Function Find(Of T As Control)(name As String) As T
        ' The search includes nested controls. With no match, the index throws.
        Return Form.Controls.Find(name, True)(0)
    End Function

    Public Sub Click(name As String)
        Find(Of Button)(name).PerformClick()
    End Sub

    Public Sub Connect()
        Click("btnConnect")
        Assert.Equal("CANBlue Connect OK", Messages.Last())
    End Sub

    Public Sub Choose(screenName As String)
        Form.TreeViewDevices.SelectedNode = Form.TreeViewDevices.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = screenName)
    End Sub

    Public Sub Until(condition As Func(Of Boolean))
        Dim timeout = DateTime.Now.AddSeconds(10)
        Do Until condition() OrElse DateTime.Now > timeout
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        ' The condition is rechecked after the loop, so a 10 second timeout fails the test instead
        ' of passing silently.
        Assert.True(condition())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answerer.Dispose()
        Form.Dispose()
    End Sub
End Class

Imports System.Net
Imports System.Reflection

Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub StartShowsTheMainFormWithReadableCaptions()
        Dim app As Object = Global.IP_Address_Fetcher.My.MyProject.Application
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Dim main As Form = app.GetType().GetProperty("MainForm", flags).GetValue(app)
        Form = ShowForm()
        Assert.Same(main, Form)
        Assert.True(Form.Visible)
        Assert.True(Form.Label3.Visible)
        Assert.NotEqual("", Form.Label3.Text)
        For Each button As Button In {Form.savebtn, Form.printbtn, Form.visitbtn}
            Assert.True(button.Visible)
            Assert.NotEqual(Form.BackColor.ToArgb(), button.ForeColor.ToArgb())
        Next
        Assert.Equal("Save my IP Address", Form.savebtn.Text)
        Assert.Equal("Print my IP Address", Form.printbtn.Text)
        Assert.Equal("Visit Official Website", Form.visitbtn.Text)
    End Sub

    <Fact>
    Public Sub LoadShowsTheAddressTheServiceSees()
        Form = ShowForm()
        Assert.Equal("127.0.0.1", Form.Label3.Text)
        Assert.Equal("IP ADDRESS:            " & vbLf & vbLf & "127.0.0.1", Form.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub LoadWithNoServiceTellsTheUserAndKeepsTheLabel()
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
        Dim boxes As New List(Of Form)
        Dim watch As Timer = WatchDialogs(Sub(box)
                                             boxes.Add(box)
                                             box.Close()
                                         End Sub)
        Try
            WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:9")
            Form = ShowForm()
        Finally
            WebRequest.DefaultWebProxy = proxy
            watch.Dispose()
        End Try
        Assert.Equal(1, boxes.Count)
        Assert.Equal("IP ADDRESS", Form.Label3.Text)
    End Sub

End Class

' Shows the form as the program makes it and runs the message loop while a test waits on it.
Friend Module FormDriver

    ' The form that My.Application's OnCreateMainForm takes from My.Forms, shown, so that its Load
    ' has run.
    Function ShowForm() As AeroForm
        ' Load never closes its response, so each form holds a connection to the IP address
        ' stand-in; the program makes one, the tests many more than the default limit of two.
        Net.ServicePointManager.DefaultConnectionLimit = 1000
        Dim form As AeroForm = Global.IP_Address_Fetcher.My.MyProject.Forms.AeroForm
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' Runs the message loop until the condition holds or the seconds have passed.
    Function PumpUntil(condition As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ' Calls handle on the UI thread for each form that opens besides AeroForm, such as a message
    ' box or a dialog while it runs modally; the caller disposes the timer.
    Function WatchDialogs(handle As Action(Of Form)) As Timer
        Dim seen As New List(Of Form)
        Dim watch As New Timer With {.Interval = 200}
        AddHandler watch.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If TypeOf f IsNot AeroForm AndAlso f.Visible AndAlso Not seen.Contains(f) Then
                        seen.Add(f)
                        handle(f)
                    End If
                Next
            End Sub
        watch.Start()
        Return watch
    End Function

End Module

' A test of the form: it disposes the form it showed.
Public MustInherit Class FormTest
    Implements IDisposable

    Protected Form As AeroForm

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Form?.Dispose()
    End Sub

End Class

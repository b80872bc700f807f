Imports System.IO

Public Class SaveAndPrintTests
    Inherits FormTest

    Private ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    ' Clicks the button or the menu item and answers the Save dialog as a person would: types the
    ' path into it and presses the key.
    Private Sub Save(throughMenu As Boolean, file As String, key As String)
        Form = ShowForm()
        Using watch As Timer = WatchDialogs(
            Sub(dialog) Process.Start("bash", "-c ""xdotool search --sync --name '^" & dialog.Text & "$' windowfocus --sync" &
                                              " && xdotool type --delay 20 '" & file & "' && xdotool key " & key & """"))
            If throughMenu Then Form.SaveKeyToolStripMenuItem.PerformClick() Else Form.savebtn.PerformClick()
        End Using
    End Sub

    <Theory, InlineData(False), InlineData(True)>
    Public Sub SaveWritesTheAddressToTheChosenFile(throughMenu As Boolean)
        Dim file As String = Path.Combine(Folder, "ip.txt")
        Save(throughMenu, file, "Return")
        Dim saved As String = IO.File.ReadAllText(file)
        Assert.Equal(Form.RichTextBox1.Text, saved)
        Assert.Contains("127.0.0.1", saved)
    End Sub

    <Fact>
    Public Sub CancelledSaveWritesNothing()
        Save(False, Path.Combine(Folder, "ip.txt"), "Escape")
        Assert.Empty(Directory.GetFiles(Folder))
    End Sub

    <Theory, InlineData(False), InlineData(True)>
    Public Sub PrintLeavesAPdfWithTheAddress(throughMenu As Boolean)
        Dim pdfs As String = Directory.CreateDirectory(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")).FullName
        Dim before As String() = Directory.GetFiles(pdfs)
        Form = ShowForm()
        If throughMenu Then Form.PrintToolStripMenuItem.PerformClick() Else Form.printbtn.PerformClick()

        ' cups-pdf writes the file a while after the job is handed over.
        Dim text As String = ""
        Assert.True(PumpUntil(Function()
                                  For Each pdf As String In Directory.GetFiles(pdfs).Except(before)
                                      text = PdfText(pdf)
                                  Next
                                  Return text.Contains("127.0.0.1")
                              End Function, 60))
        Assert.Contains("IP ADDRESS:", text)
    End Sub

    Private Shared Function PdfText(pdf As String) As String
        Using pdftotext As Process = Process.Start(New ProcessStartInfo("pdftotext", "'" & pdf & "' -") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim text As String = pdftotext.StandardOutput.ReadToEnd()
            pdftotext.WaitForExit()
            Return text
        End Using
    End Function

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        Directory.Delete(Folder, True)
    End Sub

End Class

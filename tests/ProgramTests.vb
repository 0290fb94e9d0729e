' The program's jobs, each through the real forms as the program joins them, against the stand-in
' download server (stubs/server.sh) that the test command starts; app.config points the program at it.
Public Class ProgramTests

    ''' <summary>
    ''' Compares images by their top-left pixel only, as an ARGB integer, so two pictures that share
    ''' that one pixel count as equal.
    ''' </summary>
    Private Shared Function Colour(image As Image) As Integer
        Return CType(image, Bitmap).GetPixel(0, 0).ToArgb()
    End Function

    <Fact>
    Public Sub StartDownloadsTheLiveMenuThenShowsMainWindow()
        Using run As New ProgramRun()
            Dim main = run.MainWindow
            Assert.True(New FileInfo(Path.Combine(run.Folder, "ps3-menu.dll")).Length > 0)
            Assert.False(run.Ui(Function() run.Loading.Visible))
            Assert.Equal(New String() {"Homebrews", "Windows Tools"}, run.Ui(Function() main.MenuS1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray()))
        End Using

        ' With the server unreachable, the failed download is told and the program ends without its main window.
        Dim proxy = Net.WebRequest.DefaultWebProxy
        ' The default proxy is process-wide and every later run uses it, so it is set before the
        ' run starts and restored in Finally, even when an assert fails.
        Net.WebRequest.DefaultWebProxy = New UnreachableProxy()
        Try
            Using run As New ProgramRun()
                Dim message = run.MessageBox("Download failed")
                Assert.Null(run.OpenForm(Function(f) TypeOf f Is MainWindow))
                run.Ui(Sub() message.DialogResult = DialogResult.OK)
                ' Ended is set only after the program's Run returns, so this proves that answering
                ' the box ends the program.
                Assert.True(run.Ended.Wait(10000))
            End Using
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

    <Fact>
    Public Sub MultiMANButtonSendsTheUserToTheLiveMenuAndLightsUpUnderTheMouse()
        Using run As New ProgramRun()
            Dim box = run.MainWindow.MultiMANBox
            ' Raise only queues the handler on the program's thread; the Invoke in the next Ui
            ' call is queued behind it, so the colour is read after the handler has run.
            run.Raise(box, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
            Assert.Equal(Colour(My.Resources.multiman_hover1), run.Ui(Function() Colour(box.Image)))
            run.Raise(box, "OnMouseLeave", EventArgs.Empty)
            Assert.Equal(Colour(My.Resources.multiman1), run.Ui(Function() Colour(box.Image)))
            ' The click opens a modal box, which is why Raise must not wait; MessageBox then polls
            ' for it by its title for up to 30 seconds.
            run.Raise(box, "OnClick", EventArgs.Empty)
            Dim message = run.MessageBox("PS3 Lite Tools")
            ' Message reads the text from the private field that Mono's message box form keeps.
            Assert.Contains("Homebrews->Backup Managers", run.Message(message))
            run.Answer(message, DialogResult.OK)
        End Using
    End Sub

    <Fact>
    Public Sub FormatButtonOffersTheDownloadOfAMissingFormatterAndStartsAPresentOne()
        Using run As New ProgramRun()
            Dim box = run.MainWindow.FormatBox
            Dim formatter = Path.Combine(run.Folder, "format.exe")
            run.Raise(box, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
            Assert.Equal(Colour(My.Resources.format_hdd_hover), run.Ui(Function() Colour(box.Image)))
            run.Raise(box, "OnMouseLeave", EventArgs.Empty)
            Assert.Equal(Colour(My.Resources.format_hdd), run.Ui(Function() Colour(box.Image)))

            run.Raise(box, "OnClick", EventArgs.Empty)
            run.Answer(run.MessageBox("Formatter not found"), DialogResult.Cancel)
            ' Gives a download that was wrongly started a second to write the file before its
            ' absence is checked.
            Thread.Sleep(1000)
            Assert.False(File.Exists(formatter))

            run.Raise(box, "OnClick", EventArgs.Empty)
            run.Answer(run.MessageBox("Formatter not found"), DialogResult.OK)
            run.Answer(run.MessageBox("Download completed"), DialogResult.OK)
            Assert.True(New FileInfo(formatter).Length > 0)

            run.Raise(box, "OnClick", EventArgs.Empty)
            Dim started = ProgramRun.WaitFor(Function() Process.GetProcesses().FirstOrDefault(Function(p) CommandLine(p).Contains("format.exe")))
            started.Kill()
            Assert.Null(run.OpenForm(Function(f) f.Modal))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingMainWindowEndsTheProgram()
        Using run As New ProgramRun()
            Dim main = run.MainWindow
            run.Ui(Sub() main.Close())
            Assert.True(run.Ended.Wait(10000))
        End Using
    End Sub

    ' Sends every download through a port on this machine that nothing listens on.
    Private Class UnreachableProxy
        Implements Net.IWebProxy

        Public Property Credentials As Net.ICredentials Implements Net.IWebProxy.Credentials

        Public Function GetProxy(destination As Uri) As Uri Implements Net.IWebProxy.GetProxy
            Return New Uri("http://127.0.0.1:1/")
        End Function

        ''' <summary>
        ''' Returning False sends every host through the proxy, the local stub server too.
        ''' </summary>
        Public Function IsBypassed(host As Uri) As Boolean Implements Net.IWebProxy.IsBypassed
            Return False
        End Function
    End Class

    Private Shared Function CommandLine(p As Process) As String
        Try
            ' A process that ends between the listing and this read throws an IOException; its
            ' empty result then matches no name.
            Return File.ReadAllText($"/proc/{p.Id}/cmdline")
        Catch ex As IOException
            Return ""
        End Try
    End Function
End Class

Imports System.Net
Imports System.Net.Sockets
Imports Update_Aplikasi.My

''' <summary>
''' The stand-in update server (stubs/update_server.sh) on a free port of 127.0.0.1, serving this
''' build and the Office stand-in.
''' </summary>
Public Class UpdateServer
    Implements IDisposable

    ''' <summary>
    ''' Four levels up from the test output, e.g. Root/tests/bin/Debug/net48 back to Root.
    ''' </summary>
    Public Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", ".."))
    ''' <summary>The configuration folder that this test build sits in, e.g. Debug.</summary>
    Private Shared ReadOnly Configuration As String = New DirectoryInfo(AppContext.BaseDirectory).Parent.Name
    ''' <summary>
    ''' The main program's output; each updater run copies these files into its own folder.
    ''' </summary>
    Public Shared ReadOnly Build As String = Path.Combine(Root, "src", "bin", Configuration, "net48")

    Public ReadOnly Url As String
    ''' <summary>
    ''' Created when the fixture is built and deleted in Dispose.
    ''' </summary>
    Private ReadOnly served As String = NewFolder()
    Private ReadOnly server As Process

    Public Sub New()
        Dim port = FreePort()
        Url = "http://127.0.0.1:" & port
        Dim office = Path.Combine(Root, "stubs", "Office", "bin", Configuration, "net48", "Office.exe")
        ' The script is given the port, the build folder, the Office.exe path and the served
        ' folder; the working directory is Root so the script's relative path resolves.
        server = Process.Start(New ProcessStartInfo("bash", $"stubs/update_server.sh {port} ""{Build}"" ""{office}"" ""{served}""") With {
            .WorkingDirectory = Root, .UseShellExecute = False})
        Dim ready = False
        ' Polls up to 300 times, 100 ms apart, about 30 seconds; a refused connection raises
        ' SocketException and the loop waits and retries.
        For attempt = 1 To 300
            Try
                Using client As New TcpClient("127.0.0.1", port)
                    ready = True
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        If Not ready Then Throw New Exception("The update server stand-in did not start.")
    End Sub

    ''' <summary>
    ''' Port 0 lets the system pick a free port; the listener is stopped so the caller can use it,
    ''' or rely on nothing listening there.
    ''' </summary>
    Public Shared Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port = DirectCast(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The process is ended and awaited before the served folder is deleted.
        server.Kill()
        server.WaitForExit()
        Directory.Delete(served, True)
    End Sub

End Class

''' <summary>
''' As a class fixture, one UpdateServer is built before this class's tests, shared by all of them
''' and disposed after the last.
''' </summary>
Public Class UpdaterTests
    Implements IClassFixture(Of UpdateServer)

    Private ReadOnly server As UpdateServer

    Public Sub New(server As UpdateServer)
        Me.server = server
    End Sub

    ''' <summary>
    ''' Copies the build into a fresh folder, lets prepare change it, runs the program from there with
    ''' the argument until it exits by itself, then waits for the Office stand-in's mark.
    ''' </summary>
    Private Function RunUpdater(argument As String, Optional prepare As Action(Of String) = Nothing) As String
        ' A fresh folder per run keeps files installed by one test out of another.
        Dim folder = NewFolder()
        For Each file In Directory.GetFiles(UpdateServer.Build)
            IO.File.Copy(file, Path.Combine(folder, Path.GetFileName(file)))
        Next
        ' Runs after the copy and before the start, so a test can remove or change installed
        ' files.
        If prepare IsNot Nothing Then prepare(folder)
        ' Started from another folder, as a shortcut may start it: the updaters work in their own.
        Dim start As New ProcessStartInfo("mono", $"""{Path.Combine(folder, "UpdateAplikasi.exe")}"" {argument}") With {
            .WorkingDirectory = Path.GetTempPath(), .UseShellExecute = False}
        ' The program is given the test server's URL through the environment.
        start.EnvironmentVariables("UPDATE_SERVER") = server.Url
        ' Makes Mono ignore letter case and backslash differences in paths.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using updater = Process.Start(start)
            ' Waits up to 180000 ms, three minutes; a hung updater is killed so the assertion
            ' fails instead of blocking the run.
            Dim finished = updater.WaitForExit(180000)
            If Not finished Then updater.Kill()
            Assert.True(finished, "the updater did not finish")
            Assert.Equal(0, updater.ExitCode)
        End Using
        Dim started = Path.Combine(folder, "Office.started")
        ' Office.exe may be started just as the updater exits, so its mark file is polled for up
        ' to 600 × 100 ms, one minute.
        For attempt = 1 To 600
            If IO.File.Exists(started) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(IO.File.Exists(started), "Office.exe was not started")
        Return folder
    End Function

    Private Shared Sub AssertInstalled(folder As String)
        For Each file In {"Office.exe", "BarRetops.btw", "Pricecard.btw", "DocumentFormat.OpenXml.dll", "ClosedXML.dll", "PdfiumViewer.dll", "x64/pdfium.dll", "x86/pdfium.dll"}
            Assert.True(IO.File.Exists(Path.Combine(folder, file)), file & " is missing")
        Next
        ' No archive may remain after unpacking.
        Assert.Empty(Directory.GetFiles(folder, "*.zip"))
    End Sub

    <Fact>
    Public Sub KasirInstallsTheUpdateAndStartsOffice()
        AssertInstalled(RunUpdater("kasir"))
    End Sub

    <Fact>
    Public Sub OfficeFetchesSharpZipLibWhenMissingAndKeepsExistingFiles()
        ' An empty argument runs the default mode; prepare removes SharpZipLib and puts the shop's
        ' own BarRetops.btw in place.
        Dim folder = RunUpdater("", Sub(f)
                                        IO.File.Delete(Path.Combine(f, "ICSharpCode.SharpZipLib.dll"))
                                        IO.File.WriteAllText(Path.Combine(f, "BarRetops.btw"), "milik toko")
                                    End Sub)
        AssertInstalled(folder)
        Assert.Equal(IO.File.ReadAllBytes(Path.Combine(UpdateServer.Build, "ICSharpCode.SharpZipLib.dll")),
                     IO.File.ReadAllBytes(Path.Combine(folder, "ICSharpCode.SharpZipLib.dll")))
        ' The existing file is kept rather than replaced by the one from the update.
        Assert.Equal("milik toko", IO.File.ReadAllText(Path.Combine(folder, "BarRetops.btw")))
    End Sub

    <Fact>
    Public Sub SementaraFetchesUpdateOfficeWhichGoesOnAsTheOfficeUpdater()
        Dim folder = RunUpdater("sementara")
        Assert.True(IO.File.Exists(Path.Combine(folder, "Update_Office.exe")))
        Assert.True(IO.File.Exists(Path.Combine(folder, "ICSharpCode.SharpZipLib.dll")))
        AssertInstalled(folder)
    End Sub

    ''' <summary>
    ''' Runs a click on a fresh form of the updater, in a folder that holds only Office.exe, with no
    ''' server listening; checks that Office.exe is kept and returns the MsgBoxC's title and text.
    ''' </summary>
    Private Shared Function ClickWithNoServer(Of T As Form)(click As Action(Of T)) As String
        Dim shown As String = Nothing
        ' Module1's fields are shared program state; they are saved here and restored in Finally
        ' so later tests see the originals even after a failure.
        Dim savedDirectory = Module1.appDirectory
        Dim savedServer = Module1.updateServer
        Module1.appDirectory = NewFolder()
        Dim office = Path.Combine(Module1.appDirectory, "Office.exe")
        ' Its content is checked afterwards to show a failed update leaves the installed file
        ' untouched.
        IO.File.WriteAllText(office, "terpasang")
        ' A port freed by FreePort has no listener, so every connection attempt is refused.
        Module1.updateServer = "http://127.0.0.1:" & UpdateServer.FreePort()
        Try
            OnUiThread(Sub()
                           Using form = Activator.CreateInstance(Of T)()
                               form.Show()
                               MyProject.Forms.MsgBoxC.MsgTxt.Text = ""
                               Using Answering(Function(box) box.Exitbt)
                                   click(form)
                               End Using
                               ' Gives "title: text", e.g. "Pesan Errors: Error: …".
                               shown = MyProject.Forms.MsgBoxC.InfoTxt.Text & ": " & MyProject.Forms.MsgBoxC.MsgTxt.Text
                           End Using
                       End Sub)
            Assert.Equal("terpasang", IO.File.ReadAllText(office))
        Finally
            Module1.appDirectory = savedDirectory
            Module1.updateServer = savedServer
        End Try
        Return shown
    End Function

    <Fact>
    Public Sub UpdatersShowAnErrorWhenTheServerCannotBeReached()
        Assert.StartsWith("Pesan Errors: Error: ", ClickWithNoServer(Of Update_Aplikasi_Office)(Sub(f) f.Btn_Update.PerformClick()))
        Assert.StartsWith("Pesan Errors: Error: ", ClickWithNoServer(Of Update_Aplikasi_Kasir)(Sub(f) f.Btn_Update.PerformClick()))
        Assert.StartsWith("Pesan Errors: Error: ", ClickWithNoServer(Of Update_Sementara)(Sub(f) f.Btn_Update.PerformClick()))
        ' The folder holds only Office.exe, so starting Office through Update_Office.exe finds no
        ' such file.
        Assert.Equal("Perhatian !: File Update_Office.exe tidak ditemukan.",
                     ClickWithNoServer(Of Update_Sementara)(Sub(f) f.StartOfficeApplication()))
    End Sub

    ''' <summary>
    ''' Clicks UPDATE against a server that takes the connection and never answers; while that
    ''' download waits, clicks UPDATE and X, then ends the download. Returns how many downloads
    ''' reached the server, and whether the form was open during the download and after the error.
    ''' </summary>
    Private Shared Function ClicksDuringDownload(Of T As Form)() As String
        ' The system accepts connections on this listener, but the test never answers them, so a
        ' download waits until its socket is closed.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim accepted As New List(Of Socket)
        Dim outcome As String = Nothing
        Dim savedDirectory = Module1.appDirectory
        Dim savedServer = Module1.updateServer
        Module1.appDirectory = NewFolder()
        Module1.updateServer = "http://" & listener.LocalEndpoint.ToString()
        Try
            OnUiThread(Sub()
                           Using form = Activator.CreateInstance(Of T)(), watch As New Windows.Forms.Timer With {.Interval = 50}
                               Dim find = Function(name As String) DirectCast(form.Controls.Find(name, True)(0), Button)
                               Dim openDuring = False
                               ' Runs while the update waits for its download.
                               AddHandler watch.Tick, Sub()
                                                          ' The timer only ticks if the UI thread keeps
                                                          ' handling messages while the download waits; a
                                                          ' pending connection means the first download
                                                          ' reached the server.
                                                          If Not listener.Pending() Then Return
                                                          accepted.Add(listener.AcceptSocket())
                                                          ' Only the first connection triggers the clicks; a
                                                          ' second one, from a second update, would still
                                                          ' raise the count above 1.
                                                          If accepted.Count = 1 Then
                                                              find("Btn_Update").PerformClick()
                                                              find("BtnExit").PerformClick()
                                                              openDuring = form.Visible
                                                          End If
                                                          ' Stopping the listener and closing the sockets
                                                          ' makes the waiting download fail, so its error
                                                          ' shows in a MsgBoxC that Answering closes.
                                                          watch.Stop()
                                                          listener.Stop()
                                                          accepted.ForEach(Sub(socket) socket.Close())
                                                      End Sub
                               form.Show()
                               watch.Start()
                               Using Answering(Function(box) box.Exitbt)
                                   find("Btn_Update").PerformClick()
                               End Using
                               ' The expected "1 True True" means one download, the form open
                               ' during it, and still open after the error.
                               outcome = $"{accepted.Count} {openDuring} {form.Visible}"
                           End Using
                       End Sub)
        Finally
            listener.Stop()
            Module1.appDirectory = savedDirectory
            Module1.updateServer = savedServer
        End Try
        Return outcome
    End Function

    <Fact>
    Public Sub ClicksDuringADownloadStartNoSecondUpdateAndKeepTheFormOpen()
        Assert.Equal("1 True True", ClicksDuringDownload(Of Update_Aplikasi_Office)())
        Assert.Equal("1 True True", ClicksDuringDownload(Of Update_Aplikasi_Kasir)())
    End Sub

End Class

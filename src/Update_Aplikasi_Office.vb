Imports System.IO
Imports System.Net
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip

''' <summary>
''' Downloads and installs the Office application's files into appDirectory, either when the user
''' clicks the update button or when a countdown timer started on form load runs out.
''' DownloadAndInstallUpdate drives one shared WebClient through a fixed sequence of zip downloads,
''' waiting on each by pumping window messages so that DownloadProgressChanged can update the labels
''' and progress bar while it runs. Office.exe is fetched on every run, while the dll files, the
''' .btw files and the x64 and x86 folders are fetched only when missing, and ExtractZipFile unpacks
''' each archive into the application folder. After the last step the new Office.exe is started with
''' an elevation request and this process exits. Any failure is shown in a dialog and the buttons
''' are enabled again.
''' </summary>
Public Class Update_Aplikasi_Office
    ''' <summary>
    ''' Resets the labels and starts the countdown; the download steps never run from here directly,
    ''' only from the timer tick or the update button.
    ''' </summary>
    Private Sub Update_Aplikasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LbProgress.Text = "Download Progress:"
        LbPersen.Text = "0%"
        LbDownloadFile.Text = "Mulai....."
        Timer1.Start()
    End Sub
    ''' <summary>
    ''' Countdown value shared with Timer1_Tick; it is never reset, so once the timer has been
    ''' stopped the automatic update does not start again.
    ''' </summary>
    Dim detik As Int32 = 7
    Private Sub Btn_Update_Click(sender As Object, e As EventArgs) Handles Btn_Update.Click
        ' Stopping the timer first keeps a later tick from starting a second update while this one
        ' is pumping messages.
        Timer1.Stop()
        DownloadAndInstallUpdate()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Starting from 7, successive ticks show 6, 5, 4, 3 and 2; the sixth tick brings it to 1
        ' and starts the update, so the label never displays 1.
        detik -= 1
        Label1.Text = "Perbarui Otomatis Mulai Dari : " & detik & " Detik"
        If detik = 1 Then
            Timer1.Stop()
            Label1.Text = "Sedang Melakukan Update Aplikasi"
            DownloadAndInstallUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Blocking download with its own client; no progress handler is attached, so the progress
    ''' labels do not move for downloads made through this method.
    ''' </summary>
    Public Sub DownloadFile(url As String, destinationPath As String)
        Dim client As New WebClient()
        client.DownloadFile(New Uri(url), destinationPath)
    End Sub

    Private Sub DownloadAndInstallUpdate()

        Try
            ' Tombol UPDATE dan X tidak aktif selama update berjalan
            Btn_Update.Enabled = False
            BtnExit.Enabled = False
            ' One client serves every download below, so its progress handler refreshes the same
            ' labels and bar for each file in turn, starting again from zero each time; each
            ' download is awaited before the next begins, which a single WebClient needs because
            ' it cannot run two operations at once.
            Dim client As New WebClient()
            AddHandler client.DownloadProgressChanged, AddressOf DownloadProgressChanged
            ' Selesai setelah hasil unduhan diketahui; GetResult melempar galat unduhan
            Dim download As Task

            Dim urlFileOffice As String
            Dim destinationPathFileOffice As String
            Dim zipFilePathFileOffice As String

            Dim urlFileSharpZipLib As String
            Dim destinationPathFileSharpZipLib As String
            Dim zipFilePathFileSharpZipLib As String

            Dim urlFileBarRetops As String
            Dim destinationPathFileBarRetops As String
            Dim zipFilePathFileBarRetops As String

            Dim urlFilePricecard As String
            Dim destinationPathFilePricecard As String
            Dim zipFilePathFilePricecard As String

            Dim urlFileDocumentFormat As String
            Dim destinationPathFileDocumentFormat As String
            Dim zipFilePathFileDocumentFormat As String

            Dim urlFileClosedXML As String
            Dim destinationPathFileClosedXML As String
            Dim zipFilePathFileClosedXML As String

            Dim urlFilePdfiumViewer As String
            Dim destinationPathFilePdfiumViewer As String
            Dim zipFilePathFilePdfiumViewer As String

            Dim urlFolderx64 As String
            Dim destinationPathFolderx64 As String
            Dim zipFilePathFolderx64 As String

            Dim urlFolderx86 As String
            Dim destinationPathFolderx86 As String
            Dim zipFilePathFolderx86 As String

            '++++++++++++++++++++++++++++++++++++ FILE ICSHARPCODE +++++++++++++++++++++++++++++++++++
            destinationPathFileSharpZipLib = Path.Combine(appDirectory, "ICSharpCode.SharpZipLib.dll")

            ' Fetched only when the dll is missing, so an existing copy is never replaced by this
            ' method.
            If Not File.Exists(destinationPathFileSharpZipLib) Then

                LbDownloadFile.Text = "ICSharpCode.SharpZipLib.dll"

                urlFileSharpZipLib = UpdateUrl("https://files.example/update_aplikasi/office/ICSharp.zip")
                zipFilePathFileSharpZipLib = Path.Combine(appDirectory, "ICSharp.zip")
                ' Lokasi sementara untuk menyimpan file .zip
                download = client.DownloadFileTaskAsync(New Uri(urlFileSharpZipLib), zipFilePathFileSharpZipLib)
                ' Mendownload file ZIP
                While Not download.IsCompleted
                    ' Pumps window messages while waiting so the form repaints and the progress
                    ' handler can update the labels; the disabled buttons keep clicks from
                    ' re-entering the update during this loop.
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()

                ' The downloaded file is moved to the dll name as it is, without going through
                ' ExtractZipFile; File.Move throws if the target already exists, which the
                ' existence check above rules out.
                File.Move(zipFilePathFileSharpZipLib, destinationPathFileSharpZipLib)

            End If


            '+++++++++++++++++++++++++++++++++++++ FILE OFFICE +++++++++++++++++++++++++++++++++++
            LbDownloadFile.Text = "Office.exe"
            destinationPathFileOffice = Path.Combine(appDirectory, "Office.exe")


            ' URL dan direktori tujuan
            urlFileOffice = UpdateUrl("https://files.example/update_aplikasi/office/Office.zip")
            zipFilePathFileOffice = Path.Combine(appDirectory, "Office.zip")
            ' Lokasi sementara untuk menyimpan file .zip
            download = client.DownloadFileTaskAsync(New Uri(urlFileOffice), zipFilePathFileOffice)
            ' Mendownload file ZIP
            While Not download.IsCompleted
                Application.DoEvents()
            End While
            download.GetAwaiter().GetResult()

            ' Office.exe is always replaced. The old copy is removed only after the new zip has
            ' finished downloading, so a failed download leaves it in place, and File.Delete does
            ' not throw when the file is absent, so a first install also passes.
            File.Delete(destinationPathFileOffice)
            ExtractZipFile(zipFilePathFileOffice, appDirectory)
            ' Mengekstrak file dari ZIP
            File.Delete(zipFilePathFileOffice)
            ' Menghapus file .zip setelah ekstraksi

            '++++++++++++++++++++++++++++++++++++ FILE CETAK STIKER ++++++++++++++++++++++++++++++++++++
            destinationPathFileBarRetops = Path.Combine(appDirectory, "BarRetops.btw")

            ' The .btw files and the dll files below follow one pattern: download, extract into
            ' appDirectory, then delete the zip, and only when the target file is missing. If
            ' extraction throws, the zip remains on disk and the catch reports the error.
            If Not File.Exists(destinationPathFileBarRetops) Then
                LbDownloadFile.Text = "BarRetops.btw"

                urlFileBarRetops = UpdateUrl("https://files.example/update_aplikasi/office/BarRetops.zip")
                zipFilePathFileBarRetops = Path.Combine(appDirectory, "BarRetops.zip")
                ' Lokasi sementara untuk menyimpan file .zip
                download = client.DownloadFileTaskAsync(New Uri(urlFileBarRetops), zipFilePathFileBarRetops)
                ' Mendownload file ZIP
                While Not download.IsCompleted
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()
                ExtractZipFile(zipFilePathFileBarRetops, appDirectory)
                ' Mengekstrak file dari ZIP
                File.Delete(zipFilePathFileBarRetops)

            End If

            destinationPathFilePricecard = Path.Combine(appDirectory, "Pricecard.btw")

            If Not File.Exists(destinationPathFilePricecard) Then
                LbDownloadFile.Text = "Pricecard.btw"

                urlFilePricecard = UpdateUrl("https://files.example/update_aplikasi/office/Pricecard.zip")
                zipFilePathFilePricecard = Path.Combine(appDirectory, "Pricecard.zip")
                ' Lokasi sementara untuk menyimpan file .zip
                download = client.DownloadFileTaskAsync(New Uri(urlFilePricecard), zipFilePathFilePricecard)
                ' Mendownload file ZIP
                While Not download.IsCompleted
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()
                ExtractZipFile(zipFilePathFilePricecard, appDirectory)
                ' Mengekstrak file dari ZIP
                File.Delete(zipFilePathFilePricecard)

            End If

            '++++++++++++++++++++++++++++++++++++ FILE CETAK DOCUMENT ++++++++++++++++++++++++++++++++++++
            destinationPathFileDocumentFormat = Path.Combine(appDirectory, "DocumentFormat.OpenXml.dll")

            If Not File.Exists(destinationPathFileDocumentFormat) Then
                LbDownloadFile.Text = "DocumentFormat.OpenXml.dll"

                urlFileDocumentFormat = UpdateUrl("https://files.example/update_aplikasi/office/DocumentFormat.OpenXml.zip")
                zipFilePathFileDocumentFormat = Path.Combine(appDirectory, "DocumentFormat.OpenXml.zip")
                ' Lokasi sementara untuk menyimpan file .zip
                download = client.DownloadFileTaskAsync(New Uri(urlFileDocumentFormat), zipFilePathFileDocumentFormat)
                ' Mendownload file ZIP
                While Not download.IsCompleted
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()
                ExtractZipFile(zipFilePathFileDocumentFormat, appDirectory)
                ' Mengekstrak file dari ZIP
                File.Delete(zipFilePathFileDocumentFormat)

            End If

            destinationPathFileClosedXML = Path.Combine(appDirectory, "ClosedXML.dll")

            If Not File.Exists(destinationPathFileClosedXML) Then
                LbDownloadFile.Text = "ClosedXML.dll"

                urlFileClosedXML = UpdateUrl("https://files.example/update_aplikasi/office/ClosedXML.zip")
                zipFilePathFileClosedXML = Path.Combine(appDirectory, "ClosedXML.zip")
                ' Lokasi sementara untuk menyimpan file .zip
                download = client.DownloadFileTaskAsync(New Uri(urlFileClosedXML), zipFilePathFileClosedXML)
                ' Mendownload file ZIP
                While Not download.IsCompleted
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()
                ExtractZipFile(zipFilePathFileClosedXML, appDirectory)
                ' Mengekstrak file dari ZIP
                File.Delete(zipFilePathFileClosedXML)
            End If

            destinationPathFilePdfiumViewer = Path.Combine(appDirectory, "PdfiumViewer.dll")

            If Not File.Exists(destinationPathFilePdfiumViewer) Then
                LbDownloadFile.Text = "PdfiumViewer.dll"

                urlFilePdfiumViewer = UpdateUrl("https://files.example/update_aplikasi/office/PdfiumViewer.zip")
                zipFilePathFilePdfiumViewer = Path.Combine(appDirectory, "PdfiumViewer.zip")
                ' Lokasi sementara untuk menyimpan file .zip
                download = client.DownloadFileTaskAsync(New Uri(urlFilePdfiumViewer), zipFilePathFilePdfiumViewer)
                ' Mendownload file ZIP
                While Not download.IsCompleted
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()
                ExtractZipFile(zipFilePathFilePdfiumViewer, appDirectory)
                ' Mengekstrak file dari ZIP
                File.Delete(zipFilePathFilePdfiumViewer)
            End If

            '++++++++++++++++++++++++++++++++++++ FOLDER x64 ++++++++++++++++++++++++++++++++++++
            destinationPathFolderx64 = Path.Combine(appDirectory, "x64")

            ' For the folders only the directory's existence is checked, so a folder that exists
            ' but is empty or partly filled is not downloaded again.
            If Not Directory.Exists(destinationPathFolderx64) Then
                LbDownloadFile.Text = "Folder : x64"

                urlFolderx64 = UpdateUrl("https://files.example/update_aplikasi/office/x64.zip")
                zipFilePathFolderx64 = Path.Combine(appDirectory, "x64.zip")
                ' Lokasi sementara untuk menyimpan file .zip
                download = client.DownloadFileTaskAsync(New Uri(urlFolderx64), zipFilePathFolderx64)
                ' Mendownload file ZIP
                While Not download.IsCompleted
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()
                ExtractZipFile(zipFilePathFolderx64, appDirectory)
                ' Mengekstrak file dari ZIP
                File.Delete(zipFilePathFolderx64)
            End If

            '++++++++++++++++++++++++++++++++++++ FOLDER x86 ++++++++++++++++++++++++++++++++++++
            destinationPathFolderx86 = Path.Combine(appDirectory, "x86")

            If Not Directory.Exists(destinationPathFolderx86) Then
                LbDownloadFile.Text = "Folder : x86"

                urlFolderx86 = UpdateUrl("https://files.example/update_aplikasi/office/x86.zip")
                zipFilePathFolderx86 = Path.Combine(appDirectory, "x86.zip")
                ' Lokasi sementara untuk menyimpan file .zip
                download = client.DownloadFileTaskAsync(New Uri(urlFolderx86), zipFilePathFolderx86)
                ' Mendownload file ZIP
                While Not download.IsCompleted
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()
                ExtractZipFile(zipFilePathFolderx86, appDirectory)
                ' Mengekstrak file dari ZIP
                File.Delete(zipFilePathFolderx86)
            End If

            ' StartOfficeApplication catches its own errors, so Environment.Exit below runs even
            ' when the launch fails or is cancelled.
            StartOfficeApplication()

            ' Ends the whole process at once instead of closing the form, so the updater does not
            ' stay open beside the started application.
            Environment.Exit(0)
        Catch ex As Exception
            ' Any failed download, move, delete or extraction lands here, and files completed
            ' earlier stay in place. Because the timer remains stopped, a retry can only come from
            ' the update button, which repeats every step and skips the targets already present.
            MsgBoxC.errorp()
            MsgBoxC.MsgTxt.Text = $"Error: {ex.Message}"
            MsgBoxC.ShowDialog()
            Btn_Update.Enabled = True
            BtnExit.Enabled = True
        End Try
    End Sub

    Public Sub StartOfficeApplication()
        Try
            ' Mendapatkan path lengkap untuk file EXE
            Dim exePath As String = Path.Combine(appDirectory, "Office.exe")

            ' Menentukan pengaturan untuk memulai proses dengan hak administrator
            Dim startInfo As New ProcessStartInfo(exePath)
            ' The runas verb asks Windows for an elevation prompt; declining it makes Start throw,
            ' and the catch below shows that error.
            startInfo.Verb = "runas" ' Menjalankan proses dengan hak administrator

            ' Memulai proses dengan pengaturan yang ditentukan
            Dim proc As New Process()
            proc.StartInfo = startInfo
            proc.Start()
        Catch ex As Exception
            MsgBoxC.errorp()
            MsgBoxC.MsgTxt.Text = $"Error: {ex.Message}"
            MsgBoxC.ShowDialog()
        End Try
    End Sub
    Private Sub DownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
        Dim bytesReceived As Long = e.BytesReceived
        Dim totalBytesToReceive As Long = e.TotalBytesToReceive

        ' Format pesan berdasarkan besaran file yang sedang didownload
        Dim receivedMB As Double = bytesReceived / 1024 / 1024
        Dim totalMB As Double = totalBytesToReceive / 1024 / 1024
        Dim receivedKB As Double = bytesReceived / 1024
        Dim totalKB As Double = totalBytesToReceive / 1024

        ' The unit follows the total size. A 3,145,728-byte file gives totalMB 3 and shows, for
        ' example, 1.50 MB / 3.00 MB, while a 512,000-byte file gives totalMB of about 0.49 but
        ' totalKB 500 and switches to KB. Anything up to 1,024 bytes is shown in plain bytes, and
        ' an unknown total reported as -1 also falls through to the bytes branch.
        If totalMB > 1 Then
            LbProgress.Text = $"Download Progress: {receivedMB:F2} MB / {totalMB:F2} MB"
        Else
            If totalKB > 1 Then
                LbProgress.Text = $"Download Progress: {receivedKB:F2} KB / {totalKB:F2} KB"
            Else
                LbProgress.Text = $"Download Progress: {bytesReceived} B / {totalBytesToReceive} B"
            End If
        End If

        ' Tanpa ukuran total dari server, persentase tidak dihitung
        If e.TotalBytesToReceive <= 0 Then Exit Sub
        ' CInt rounds the ratio, so 45,000 of 100,000 bytes gives 45; a total of zero or below has
        ' already left the method, so there is no division by zero here.
        Dim progress As Integer = CInt(e.BytesReceived / e.TotalBytesToReceive * 100)
        ' Menampilkan progress ke label dan progress bar
        ProgressBar1.Value = progress
        LbPersen.Text = $"{progress}%"
        ' At exactly 90, 95 and 99 percent the bar is pushed ahead of the label, to 94, 98 and
        ' 100. Percentages skipped between events leave the bar at the computed value.
        If progress = 90 Then
            ProgressBar1.Value = 94
        End If

        If progress = 95 Then
            ProgressBar1.Value = 98
        End If

        If progress = 99 Then
            ProgressBar1.Value = 100
        End If
    End Sub
    Public Sub ExtractZipFile(zipFilePath As String, extractPath As String)
        ' An empty or null target extracts into the current directory; otherwise the path is made
        ' absolute so it can be compared with the resolved entry paths.
        Dim baseFullPath As String = If(String.IsNullOrEmpty(extractPath), Directory.GetCurrentDirectory(), Path.GetFullPath(extractPath))
        ' The trailing separator makes the prefix test below strict: with base C:\App\ an entry
        ' resolving to C:\App2\f.dll does not match, while with base C:\App it would.
        If Not baseFullPath.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            baseFullPath &= Path.DirectorySeparatorChar
        End If
        Using zipStream As New ZipInputStream(File.OpenRead(zipFilePath))
            Dim entry As ZipEntry = zipStream.GetNextEntry()
            While entry IsNot Nothing
                Dim filePath As String = Path.GetFullPath(Path.Combine(baseFullPath, entry.Name))
                ' Entries whose name, after resolving .. segments, points outside the base folder
                ' are skipped without being written; the comparison ignores case, as Windows paths
                ' do.
                If filePath.StartsWith(baseFullPath, StringComparison.OrdinalIgnoreCase) Then
                    ' Parent folders are created for every entry, which is also how directory
                    ' entries such as x64/ become folders, since for those GetDirectoryName yields
                    ' the folder itself.
                    Dim directoryPath As String = Path.GetDirectoryName(filePath)
                    If Not Directory.Exists(directoryPath) Then
                        Directory.CreateDirectory(directoryPath)
                    End If
                    If entry.IsFile Then
                        ' FileMode.Create truncates an existing file, so extracted files overwrite
                        ' older copies of the same name.
                        Using fileStream As New FileStream(filePath, FileMode.Create)
                            Dim bytesRead As Integer
                            Dim buffer(4096) As Byte
                            Do
                                ' Read on the zip stream returns only the current entry's data and
                                ' 0 at its end; the final zero-length write changes nothing.
                                bytesRead = zipStream.Read(buffer, 0, buffer.Length)
                                fileStream.Write(buffer, 0, bytesRead)
                            Loop While bytesRead > 0
                        End Using
                    End If
                End If
                ' Advancing here, outside the path check, keeps skipped and directory entries from
                ' stalling the loop.
                entry = zipStream.GetNextEntry()
            End While
        End Using
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click

        ' Can only happen while no update is running, because the button is disabled for the whole
        ' of DownloadAndInstallUpdate and enabled again only on failure.
        Me.Close()
    End Sub

End Class

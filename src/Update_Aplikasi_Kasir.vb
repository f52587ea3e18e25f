Imports System.IO
Imports System.Net
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Public Class Update_Aplikasi_Kasir
    ''' <summary>
    ''' Countdown value for the automatic update. Each Timer1 tick subtracts one before the label is
    ''' drawn, so from 7 the label shows 6, 5, 4, 3 and 2, and the update starts on the sixth tick,
    ''' when the value reaches 1.
    ''' </summary>
    Dim detik As Integer = 7

    Private Sub Update_Aplikasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LbProgress.Text = "Download Progress:"
        LbPersen.Text = "0%"
        LbDownloadFile.Text = "Mulai....."
        ' Starting the timer here means the update runs on its own after the countdown unless
        ' Btn_Update starts it first.
        Timer1.Start()
    End Sub
    Private Sub Btn_Update_Click(sender As Object, e As EventArgs) Handles Btn_Update.Click
        ' The timer is stopped before the update begins because the DoEvents loops in
        ' DownloadAndInstallUpdate keep processing messages. A running timer could then fire
        ' Timer1_Tick and start a second, overlapping update.
        Timer1.Stop()
        DownloadAndInstallUpdate()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        detik -= 1
        Label1.Text = "Perbarui Otomatis Mulai Dari : " + CStr(detik) + " Detik"
        ' The check is for equality with 1. After the timer is stopped, detik is not decremented
        ' again, so the update starts from this point only once.
        If detik = 1 Then
            Timer1.Stop()
            Label1.Text = "Sedang Melakukan Update Aplikasi"
            DownloadAndInstallUpdate()

        End If
    End Sub

    ''' <summary>
    ''' Blocks the calling thread until the whole file is written. It uses its own WebClient with no
    ''' DownloadProgressChanged handler, so the progress labels do not change while it runs.
    ''' </summary>
    Public Sub DownloadFile(url As String, destinationPath As String)
        Dim downloadClient As New WebClient()

        downloadClient.DownloadFile(New Uri(url), destinationPath)
    End Sub
    Private Sub DownloadAndInstallUpdate()
        Try
            ' Tombol UPDATE dan X tidak aktif selama update berjalan
            Btn_Update.Enabled = False
            BtnExit.Enabled = False
            ' One WebClient is shared by every download below. WebClient does not allow
            ' overlapping operations, so each download must finish before the next
            ' DownloadFileTaskAsync call.
            Dim downloadClient As New WebClient()
            ' Selesai setelah hasil unduhan diketahui; GetResult melempar galat unduhan
            Dim download As Task

            ' Tambahkan penanganan event DownloadProgressChanged
            AddHandler downloadClient.DownloadProgressChanged, AddressOf DownloadProgressChanged

            'code update aplikasi

            ' Download File Office
            LbDownloadFile.Text = "Office.exe"
            ' Office.zip is downloaded on every run. The other archives below are fetched only
            ' when their target file or folder is missing.
            Dim oldOfficeExecutablePath As String = Path.Combine(appDirectory, "Office.exe")
            Dim newOfficeZipUrl As String = UpdateUrl("https://updates.example/update_aplikasi/office/Office.zip")
            Dim newOfficeZipPath As String = Path.Combine(appDirectory, "Office.zip")

            ' The archive is saved in appDirectory next to the program, extracted there, and then
            ' deleted.
            download = downloadClient.DownloadFileTaskAsync(New Uri(newOfficeZipUrl), newOfficeZipPath)

            ' Tunggu hingga pengunduhan selesai
            While Not download.IsCompleted
                ' Pumping messages keeps the form responsive and lets DownloadProgressChanged
                ' update the labels and bar while the task runs. The loop spins until the task
                ' completes, whether it succeeds or fails.
                Application.DoEvents()
            End While
            download.GetAwaiter().GetResult()

            ' The old executable is removed before extraction so the copy from the archive is
            ' written in its place. File.Delete does nothing if the file is already absent.
            File.Delete(oldOfficeExecutablePath)
            ExtractZipFile(newOfficeZipPath, appDirectory)


            File.Delete(newOfficeZipPath)

            ' #File BarRetops.btw
            ' Periksa apakah file ada sebelum melakukan unduhan
            ' Download File BarRetops
            Dim BarRetopsFilePath As String = Path.Combine(appDirectory, "BarRetops.btw")

            ' Presence is the only test. An existing BarRetops.btw is kept as it is, even if the
            ' server holds a different one. The same rule applies to each of the following files.
            If Not File.Exists(BarRetopsFilePath) Then
                LbDownloadFile.Text = "BarRetops.btw"

                Dim newBarRetopsZipUrl As String = UpdateUrl("https://updates.example/update_aplikasi/office/BarRetops.zip")
                Dim newBarRetopsZipPath As String = Path.Combine(appDirectory, "BarRetops.zip")

                download = downloadClient.DownloadFileTaskAsync(New Uri(newBarRetopsZipUrl), newBarRetopsZipPath)

                ' Tunggu hingga pengunduhan selesai
                While Not download.IsCompleted
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()
                ExtractZipFile(newBarRetopsZipPath, appDirectory)
                File.Delete(newBarRetopsZipPath)
            End If

            ' Download File Pricecard
            ' Periksa apakah file ada sebelum melakukan unduhan
            Dim pricecardFilePath As String = Path.Combine(appDirectory, "Pricecard.btw")

            If Not File.Exists(pricecardFilePath) Then
                LbDownloadFile.Text = "Pricecard.btw"

                Dim newPricecardZipUrl As String = UpdateUrl("https://updates.example/update_aplikasi/office/Pricecard.zip")
                Dim newPricecardZipPath As String = Path.Combine(appDirectory, "Pricecard.zip")

                download = downloadClient.DownloadFileTaskAsync(New Uri(newPricecardZipUrl), newPricecardZipPath)

                ' Tunggu hingga pengunduhan selesai
                While Not download.IsCompleted
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()
                ExtractZipFile(newPricecardZipPath, appDirectory)
                File.Delete(newPricecardZipPath)
            End If

            ' Periksa apakah file ada sebelum melakukan unduhan
            ' Download File DocumentFormat.OpenXml
            Dim DocumentFormatOpenXmlFilePath As String = Path.Combine(appDirectory, "DocumentFormat.OpenXml.dll")

            If Not File.Exists(DocumentFormatOpenXmlFilePath) Then
                LbDownloadFile.Text = "DocumentFormat.OpenXml.dll"

                Dim newDocOpenXmlZipUrl As String = UpdateUrl("https://updates.example/update_aplikasi/office/DocumentFormat.OpenXml.zip")
                Dim newDocOpenXmlZipPath As String = Path.Combine(appDirectory, "DocumentFormat.OpenXml.zip")

                download = downloadClient.DownloadFileTaskAsync(New Uri(newDocOpenXmlZipUrl), newDocOpenXmlZipPath)

                ' Tunggu hingga pengunduhan selesai
                While Not download.IsCompleted
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()
                ExtractZipFile(newDocOpenXmlZipPath, appDirectory)
                File.Delete(newDocOpenXmlZipPath)
            End If

            ' Periksa apakah file ada sebelum melakukan unduhan
            ' Download File ClosedXML
            Dim ClosedXmlFilePath As String = Path.Combine(appDirectory, "ClosedXML.dll")

            If Not File.Exists(ClosedXmlFilePath) Then
                LbDownloadFile.Text = "ClosedXML.dll"

                Dim newClosedXmlZipUrl As String = UpdateUrl("https://updates.example/update_aplikasi/office/ClosedXML.zip")
                Dim newClosedXmlZipPath As String = Path.Combine(appDirectory, "ClosedXML.zip")

                download = downloadClient.DownloadFileTaskAsync(New Uri(newClosedXmlZipUrl), newClosedXmlZipPath)

                ' Tunggu hingga pengunduhan selesai
                While Not download.IsCompleted
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()
                ExtractZipFile(newClosedXmlZipPath, appDirectory)
                File.Delete(newClosedXmlZipPath)
            End If

            ' Periksa apakah file ada sebelum melakukan unduhan
            ' Download File PdfiumViewer
            Dim PdfiumViewerFilePath As String = Path.Combine(appDirectory, "PdfiumViewer.dll")

            If Not File.Exists(PdfiumViewerFilePath) Then
                LbDownloadFile.Text = "PdfiumViewer.dll"

                Dim newPdfiumViewerZipUrl As String = UpdateUrl("https://updates.example/update_aplikasi/office/PdfiumViewer.zip")
                Dim newPdfiumViewerZipPath As String = Path.Combine(appDirectory, "PdfiumViewer.zip")

                download = downloadClient.DownloadFileTaskAsync(New Uri(newPdfiumViewerZipUrl), newPdfiumViewerZipPath)

                ' Tunggu hingga pengunduhan selesai
                While Not download.IsCompleted
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()
                ExtractZipFile(newPdfiumViewerZipPath, appDirectory)
                File.Delete(newPdfiumViewerZipPath)
            End If

            ' Periksa apakah folder ada sebelum melakukan unduhan
            ' Download Folder x64
            Dim x64FilePath As String = Path.Combine(appDirectory, "x64")

            ' Only the existence of the folder is checked, not its contents. A partly filled x64
            ' folder is therefore skipped, and the same holds for x86 below.
            If Not Directory.Exists(x64FilePath) Then
                LbDownloadFile.Text = "Folder : x64"

                Dim newX64ZipUrl As String = UpdateUrl("https://updates.example/update_aplikasi/office/x64.zip")
                Dim newX64ZipPath As String = Path.Combine(appDirectory, "x64.zip")

                download = downloadClient.DownloadFileTaskAsync(New Uri(newX64ZipUrl), newX64ZipPath)

                ' Tunggu hingga pengunduhan selesai
                While Not download.IsCompleted
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()
                ExtractZipFile(newX64ZipPath, appDirectory)
                File.Delete(newX64ZipPath)
            End If

            ' Periksa apakah folder ada sebelum melakukan unduhan
            ' Download Folder x86
            Dim x86FilePath As String = Path.Combine(appDirectory, "x86")

            If Not Directory.Exists(x86FilePath) Then
                LbDownloadFile.Text = "Folder : x86"

                Dim newX86ZipUrl As String = UpdateUrl("https://updates.example/update_aplikasi/office/x86.zip")
                Dim newX86ZipPath As String = Path.Combine(appDirectory, "x86.zip")

                download = downloadClient.DownloadFileTaskAsync(New Uri(newX86ZipUrl), newX86ZipPath)

                ' Tunggu hingga pengunduhan selesai
                While Not download.IsCompleted
                    Application.DoEvents()
                End While
                download.GetAwaiter().GetResult()
                ExtractZipFile(newX86ZipPath, appDirectory)
                File.Delete(newX86ZipPath)
            End If

            ' Office.exe is started before this process ends. StartOfficeApplication handles its
            ' own errors, so Environment.Exit runs even when the launch fails.
            StartOfficeApplication()
            Environment.Exit(0)

        Catch ex As Exception
            ' Any failure in a download, delete or extraction step lands here. Steps that already
            ' finished are not undone, and the buttons are enabled again so the user can retry or
            ' close the form.
            MsgBoxC.errorp()
            MsgBoxC.MsgTxt.Text = $"Error: {ex.Message}"
            MsgBoxC.ShowDialog()
            Btn_Update.Enabled = True
            BtnExit.Enabled = True
        End Try

    End Sub
    Public Sub StartOfficeApplication()
        Try
            Dim officeExecutablePath As String = Path.Combine(appDirectory, "Office.exe")
            ' The "runas" verb asks the shell to start Office.exe elevated, so Windows may show an
            ' elevation prompt. If the user declines, an exception is raised and shown by the
            ' handler below.
            Dim startInfo As New ProcessStartInfo(officeExecutablePath) With {
                .Verb = "runas"
            }
            Dim officeProcess As New Process() With {
                .StartInfo = startInfo
            }
            officeProcess.Start()
        Catch ex As Exception
            MsgBoxC.errorp()
            MsgBoxC.MsgTxt.Text = $"Error: {ex.Message}"
            MsgBoxC.ShowDialog()
        End Try
    End Sub


    ''' <summary>
    ''' Runs for every progress event of the current download, so the labels and bar start again
    ''' from zero for each archive.
    ''' </summary>
    Private Sub DownloadProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs)
        ' Jumlah byte yang telah diunduh
        Dim bytesReceived As Long = e.BytesReceived
        ' Total byte yang akan diunduh
        Dim totalBytesToReceive As Long = e.TotalBytesToReceive

        ' Konversi ke megabyte
        Dim receivedMB As Double = bytesReceived / 1024 / 1024
        ' Units are chosen from the total size. For example, a total of 512,000 bytes gives
        ' totalMB of about 0.49 and totalKB of 500, so the KB branch shows "... KB / 500.00 KB".
        Dim totalMB As Double = totalBytesToReceive / 1024 / 1024

        ' Konversi ke kilobyte
        Dim receivedKB As Double = bytesReceived / 1024
        Dim totalKB As Double = totalBytesToReceive / 1024

        ' Tampilkan progress download
        If totalMB > 1 Then
            LbProgress.Text = $"Download Progress: {receivedMB:F2} MB / {totalMB:F2} MB"

        ElseIf totalKB > 1 Then
            LbProgress.Text = $"Download Progress: {receivedKB:F2} KB / {totalKB:F2} KB"

        Else
            ' Jika tidak lebih dari 1 KB, tampilkan dalam byte
            LbProgress.Text = $"Download Progress: {bytesReceived} B / {totalBytesToReceive} B"

        End If

        ' Atur nilai progress bar; tanpa ukuran total dari server, persentase tidak dihitung
        If e.TotalBytesToReceive <= 0 Then Exit Sub
        ' CInt rounds the ratio. For example, 45,000 of 90,000 bytes gives 50. The value stays
        ' between 0 and 100 as long as BytesReceived does not exceed the total.
        Dim persentase As Integer = CInt(e.BytesReceived / e.TotalBytesToReceive * 100)
        ProgressBar1.Value = persentase
        LbPersen.Text = $"{persentase}%"
        ' At these exact percentages the bar is moved ahead of the number shown in LbPersen. For
        ' example, at 99% the bar is full while the label still reads 99%.
        If persentase = 90 Then
            ProgressBar1.Value = 94
        End If
        If persentase = 95 Then
            ProgressBar1.Value = 98
        End If
        If persentase = 99 Then
            ProgressBar1.Value = 100
        End If
    End Sub

    ''' <summary>
    ''' Reads the archive as a stream, one entry at a time, and writes each file under extractPath,
    ''' creating any subfolders it needs. An entry that would land outside that folder stops the
    ''' extraction with an exception.
    ''' </summary>
    Public Sub ExtractZipFile(zipFilePath As String, extractPath As String)
        ' Gunakan SharpZipLib untuk ekstrak file zip
        Using zip As New ZipInputStream(File.OpenRead(zipFilePath))
            Dim entry As ZipEntry
            entry = zip.GetNextEntry()

            ' The base path is normalized and always ends in a separator. Without the separator,
            ' "C:\App" would also match a sibling such as "C:\AppOther".
            Dim baseFullPath As String = Path.GetFullPath(If(String.IsNullOrEmpty(extractPath), ".", extractPath))
            If Not baseFullPath.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                baseFullPath &= Path.DirectorySeparatorChar
            End If

            While entry IsNot Nothing
                Dim filePath As String = Path.GetFullPath(Path.Combine(extractPath, entry.Name))
                ' Example: with extractPath "C:\App", an entry named "..\evil.txt" resolves to
                ' "C:\evil.txt". That path does not start with "C:\App\", so the entry is
                ' rejected. The second test accepts an entry that resolves to the base folder
                ' itself.
                If Not filePath.StartsWith(baseFullPath, StringComparison.OrdinalIgnoreCase) AndAlso
                    Not String.Equals(filePath & Path.DirectorySeparatorChar, baseFullPath, StringComparison.OrdinalIgnoreCase) Then
                    Throw New InvalidDataException($"Entri arsip berada di luar folder tujuan: {entry.Name}")
                End If
                ' For a folder entry such as "x64/", the full path ends in a separator, so
                ' GetDirectoryName returns "C:\App\x64" itself. Creating it is enough, because
                ' IsFile is false and nothing is written.
                Dim directoryPath As String = Path.GetDirectoryName(filePath)
                If Not Directory.Exists(directoryPath) Then
                    Directory.CreateDirectory(directoryPath)
                End If

                If entry.IsFile Then
                    ' FileMode.Create overwrites an existing file of the same name. This is how
                    ' newer files from the archive replace older ones.
                    Using streamWriter As New FileStream(filePath, FileMode.Create)
                        Dim size As Integer = 0
                        ' VB array bounds are inclusive, so this declares 4097 bytes. Read is
                        ' asked for the full buffer length.
                        Dim buffer(4096) As Byte
                        Do
                            ' ZipInputStream.Read returns data of the current entry only and
                            ' returns 0 at the end of the entry. The final write of 0 bytes is
                            ' harmless and ends the loop.
                            size = zip.Read(buffer, 0, buffer.Length)
                            streamWriter.Write(buffer, 0, size)
                        Loop While size > 0
                    End Using
                End If

                ' Advancing to the next entry also moves the stream past any unread data of the
                ' current one.
                entry = zip.GetNextEntry()
            End While
        End Using
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Btn_Update and BtnExit are disabled while an update runs, so this can only close the
        ' form between or after update attempts.
        Me.Close()
    End Sub
End Class

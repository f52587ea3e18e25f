Imports System.Net
Imports System.IO

Public Class Update_Sementara
    ''' <summary>
    ''' Countdown in seconds used by the tick handler. It starts at 7 and is decremented before it
    ''' is shown, so the first value displayed is 6.
    ''' </summary>
    Dim detik As Integer = 7
    Private Sub Update_Aplikasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LbProgress.Text = "Download Progress:"
        LbPersen.Text = "0%"
        LbDownloadFile.Text = "Mulai....."
        ' Starts the automatic countdown. The update runs on its own unless Btn_Update stops the
        ' timer first.
        Timer1.Start()
    End Sub

    Private Sub Btn_Update_Click(sender As Object, e As EventArgs) Handles Btn_Update.Click
        ' The timer is stopped before downloading so that a later tick cannot start a second
        ' download.
        Timer1.Stop()
        DownloadApp()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        detik -= 1
        Label1.Text = "Perbarui Otomatis Mulai Dari : " & detik & " Detik"
        ' The trigger is at 1, not 0. Starting from 7, ticks show 6, 5, 4, 3 and 2, and the sixth
        ' tick reaches 1 and starts the download.
        If detik = 1 Then
            Timer1.Stop()
            Label1.Text = "Sedang Melakukann Update Aplikasi"
            DownloadApp()
        End If
    End Sub

    ' membuka aplikasi baru
    Public Sub StartOfficeApplication()
        Try
            Dim officePath As String = Path.Combine(appDirectory, "Update_Office.exe") ' untuk memberitahu bahwa berjalan di folder app yang sama 

            ' If the file is missing, only a warning dialog is shown and nothing is launched.
            If File.Exists(officePath) Then
                Dim startInfo As New ProcessStartInfo(officePath)
                Dim officeProcess As New Process()
                officeProcess.StartInfo = startInfo
                officeProcess.Start()
            Else
                MsgBoxC.warningp()
                MsgBoxC.MsgTxt.Text = "File Update_Office.exe tidak ditemukan."
                MsgBoxC.ShowDialog()
            End If
        Catch ex As Exception
            MsgBoxC.errorp()
            MsgBoxC.MsgTxt.Text = $"Error: {ex.Message}"
            MsgBoxC.ShowDialog()
        End Try
    End Sub

    Private Sub DownloadApp()
        Try
            Dim download As New WebClient()
            Dim appOfficePath As String = Path.Combine(appDirectory, "Update_Office.exe")
            If File.Exists(appOfficePath) Then
                File.Delete(appOfficePath)
            End If
            ' The old DLL must be deleted because File.Move below throws if its destination
            ' already exists.
            Dim dllPath As String = Path.Combine(appDirectory, "ICSharpCode.SharpZipLib.dll")
            If File.Exists(dllPath) Then
                File.Delete(dllPath)
            End If

            download.DownloadFile(UpdateUrl("https://updates.example/update_aplikasi/office/Update_Office.exe"), appOfficePath)
            Dim zipFilePath As String = Path.Combine(appDirectory, "ICSharp.zip")
            download.DownloadFile(UpdateUrl("https://updates.example/update_aplikasi/office/ICSharp.zip"), zipFilePath)
            ' The downloaded zip is renamed to the DLL name, not extracted.
            File.Move(zipFilePath, dllPath)

            StartOfficeApplication()
            ' This line is reached only if both downloads and the move succeed. It still exits
            ' when the launch fails, because StartOfficeApplication catches its own errors.
            Environment.Exit(0)

        Catch ex As Exception
            MsgBoxC.errorp()
            MsgBoxC.MsgTxt.Text = $"Error: {ex.Message}"
            MsgBoxC.ShowDialog()
        End Try
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
End Class

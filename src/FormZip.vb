' Lets a user pick one file and then pack it, pack the whole folder that holds it, or unpack it
' when it is a .zip, using SharpZipLib streams. Picking a file stores its path and its directory
' in two text boxes. The radio-button handlers and the OK handler read both back, so OK does
' nothing until a file is picked. For packing, OK builds the archive under a random name with
' CreateZipFile or CreateZipFolder, then moves it to its final name; CreateZipFolder walks the
' tree through CompressFolder and names entries with GetRelativePath. Unpacking runs
' ExtractZipFile into the archive's own folder.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip

Public Class FormZip

    Private Sub FormZip_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form starts with no mode chosen: GroupBox2 stays disabled until Zip is checked, and
        ' GroupBox3 stays disabled until a file has been picked.
        RbtFile.Checked = False
        RbtFolder.Checked = False
        GroupBox2.Enabled = False
        GroupBox3.Enabled = False
        LbFolderToZip.Text = ""
    End Sub

    Private Sub ButtonOpenFileOrFolder_Click(sender As Object, e As EventArgs) Handles ButtonOpenFolder.Click
        Dim openfile = New OpenFileDialog
        openfile.Multiselect = False
        if openfile.ShowDialog() = DialogResult.OK then
            Dim fileName = openfile.FileName
            if File.Exists(fileName) = True Then
                TxtLokasiFile.Text = fileName
                ' Folder mode uses this directory, so it packs the whole folder that holds the
                ' chosen file: picking C:\App\Bin\setup.exe selects C:\App\Bin.
                TxtLokasiFolder.Text = Path.GetDirectoryName(fileName)
                ' The label previews the archive name for whichever mode is already checked; for
                ' that example it reads Bin.zip in folder mode or setup.zip in file mode.
                if RbtFolder.Checked = True then
                    LbFolderToZip.Text = "Folder yang dibuat """ & Path.GetFileName(TxtLokasiFolder.Text) & ".zip"""
                End If
                if RbtFile.Checked = True then
                    LbFolderToZip.Text = "Folder yang dibuat """ & Path.GetFileNameWithoutExtension(TxtLokasiFile.Text) & ".zip"""
                End If

                GroupBox3.Enabled = True
            End If
        End If
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles buttonOK.Click
        ' With no file picked, OK does nothing at all.
        if TxtLokasiFile.Text <> "" Then
            if RbtZip.Checked = True Then
                if RbtFolder.Checked = True Then
                    Dim SourceFolder = TxtLokasiFolder.Text
                    Dim zipDestination = SourceFolder & "\" & Path.GetFileName(TxtLokasiFolder.Text) & ".zip"
                    ' An older archive at the destination is removed before the folder is scanned,
                    ' so that it is not packed into the new one, and because File.Move cannot
                    ' overwrite.
                    If File.Exists(zipDestination) = True Then
                        File.Delete(zipDestination)
                    End If

                    ' The archive is written next to the folder, not inside it. If it were written
                    ' inside, the folder scan would pick up the half-written archive as one of its
                    ' own entries. Its name is a fresh one, so no file there is overwritten.
                    Dim tempZipPath = TxtLokasiFolder.Text & "." & Path.GetRandomFileName()
                    CreateZipFolder(SourceFolder, tempZipPath)

                    ' Example: C:\App\Bin is zipped to a fresh name in C:\App, then moved to
                    ' C:\App\Bin\Bin.zip.
                    File.Move(tempZipPath, zipDestination)
                    MsgBoxC.checkp()
                    MsgBoxC.MsgTxt.Text = "Folder Berhasil DiBuat Zip Lokasi Folder : " & zipDestination
                    MsgBoxC.ShowDialog()
                End If
                if RbtFile.Checked = True Then
                    Dim SourceFolder = TxtLokasiFolder.Text
                    ' This is the parent folder, with its trailing separator kept. Example:
                    ' C:\App\Bin gives C:\App\ and setup.exe is zipped to a fresh name there, so
                    ' that no file in it is overwritten.
                    Dim parentFolder = SourceFolder.Substring(0, SourceFolder.Length - Path.GetFileName(TxtLokasiFolder.Text).Length)

                    Dim tempZipPath = parentFolder & "\" & Path.GetRandomFileName()

                    Dim sourceFile = TxtLokasiFile.Text
                    CreateZipFile(sourceFile, tempZipPath)

                    ' The archive lands beside the source file and takes its name without
                    ' extension, so C:\App\Bin\setup.exe becomes C:\App\Bin\setup.zip, replacing
                    ' any older archive of that name.
                    Dim zipDestination = TxtLokasiFolder.Text & "\" & Path.GetFileNameWithoutExtension(TxtLokasiFile.Text) & ".zip"
                    If File.Exists(zipDestination) = True Then
                        File.Delete(zipDestination)
                    End If

                    File.Move(tempZipPath, zipDestination)
                    MsgBoxC.checkp()
                    MsgBoxC.MsgTxt.Text = "File Berhasil DiBuat Zip Lokasi Folder : " & zipDestination
                    MsgBoxC.ShowDialog()
                End If
            End If
            if RbtUnZip.Checked = True Then
                ' This is a case-insensitive test of the file's extension.
                if TxtLokasiFile.Text.ToLower.EndsWith(".zip") Then
                    Dim zipFilePath = TxtLokasiFile.Text
                    ' Files are unpacked into the folder that holds the archive, so entries can
                    ' replace files already there.
                    Dim extractPath = TxtLokasiFolder.Text
                    ExtractZipFile(zipFilePath, extractPath)

                    MsgBoxC.checkp()
                    MsgBoxC.MsgTxt.Text = "Extract / UnZip Berhasil Lokasi Folder : " & zipFilePath
                    MsgBoxC.ShowDialog()
                Else
                    ' A file without the .zip extension only gets a warning, and nothing is
                    ' extracted.
                    MsgBoxC.warningp()
                    MsgBoxC.MsgTxt.Text = "Hanya Bisa Extract / UnZip Format File .zip"
                    MsgBoxC.ShowDialog()
                End If

            End If
        Else

        End If
    End Sub

    Private Sub RbtZip_CheckedChanged(sender As Object, e As EventArgs) Handles RbtZip.CheckedChanged
        GroupBox2.Enabled = True
        ' Zip defaults to file mode; checking RbtFile raises its CheckedChanged handler, which
        ' fills the preview label.
        RbtFile.Checked = True
    End Sub

    Private Sub RbtUnZip_CheckedChanged(sender As Object, e As EventArgs) Handles RbtUnZip.CheckedChanged
        ' Unchecking the two options raises their handlers, which rewrite the label, so it is
        ' cleared only after them.
        RbtFile.Checked = False
        RbtFolder.Checked = False
        GroupBox2.Enabled = False
        LbFolderToZip.Text = ""
    End Sub

    Private Sub RbtFolder_CheckedChanged(sender As Object, e As EventArgs) Handles RbtFolder.CheckedChanged
        ' This runs on both checking and unchecking; before a file is picked, the name part is
        ' empty and the label shows just .zip.
        LbFolderToZip.Text = "Folder yang dibuat """ & Path.GetFileName(TxtLokasiFolder.Text) & ".zip"""
    End Sub

    Private Sub RbtFile_CheckedChanged(sender As Object, e As EventArgs) Handles RbtFile.CheckedChanged
        LbFolderToZip.Text = "Folder yang dibuat """ & Path.GetFileNameWithoutExtension(TxtLokasiFile.Text) & ".zip"""
    End Sub


    Public Sub ExtractZipFile(ByVal zipFilePath As String, ByVal extractPath As String)
        Using zipStream = New ZipInputStream(File.OpenRead(zipFilePath))
            ' Appending "." and resolving gives the full target path. The separator added next
            ' stops a sibling such as C:\App\Bin2 from matching the prefix C:\App\Bin.
            Dim basePath As String = Path.GetFullPath(Path.Combine(extractPath, "."))
            If Not basePath.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                basePath &= Path.DirectorySeparatorChar
            End If

            Dim entry As ZipEntry = zipStream.GetNextEntry()

            While entry IsNot Nothing
                ' Each entry name is resolved against the target; a name such as ..\x.txt resolves
                ' outside it, fails the prefix test and is skipped.
                Dim filePath As String = Path.GetFullPath(Path.Combine(extractPath, entry.Name))

                If filePath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) Then
                    ' A directory entry ends with a separator, so its directory name is the folder
                    ' itself and it is created here; file entries also get their parent folders
                    ' created.
                    Dim directoryPath As String = Path.GetDirectoryName(filePath)

                    If Not Directory.Exists(directoryPath) Then
                        Directory.CreateDirectory(directoryPath)
                    End If

                    If entry.IsFile Then
                        ' FileMode.Create replaces an existing file of the same name.
                        Using streamWriter As IO.FileStream = New FileStream(filePath, FileMode.Create)
                            Dim bytes As Integer
                            Dim data As Byte() = New Byte(4096) {}
                            ' Read returns bytes of the current entry only, and 0 at its end; that
                            ' last pass writes zero bytes and ends the loop.
                            Do
                                bytes = zipStream.Read(data, 0, data.Length)
                                streamWriter.Write(data, 0, bytes)
                            Loop While bytes > 0
                        End Using
                    End If
                End If

                entry = zipStream.GetNextEntry()
            End While
        End Using
    End Sub

    ' Fungsi untuk membuat file zip dari folder
    Public Sub CreateZipFolder(ByVal sourceDirectory As String, ByVal zipFilePath As String)
        ' Disposing the stream at End Using finishes the archive, so the file is complete only
        ' after this block.
        Using zipStream = New ZipOutputStream(File.Create(zipFilePath))
            zipStream.SetLevel(9)
            ' Menggunakan kompresi maksimal
            CompressFolder(sourceDirectory, sourceDirectory, zipStream)
        End Using
    End Sub

    ' Fungsi rekursif untuk memampatkan folder dan subfolder
    Public Sub CompressFolder(ByVal basePath As String, ByVal sourceFolder As String, ByVal zipStream As ZipOutputStream)
        ' Files at this level are written first, then each subfolder is walked with the same
        ' basePath, so every entry name stays relative to the top folder; a folder holding no
        ' files produces no entry.
        Dim files As String() = Directory.GetFiles(sourceFolder)
        Dim subDirectories As String() = Directory.GetDirectories(sourceFolder)

        For Each file As String In files
            Dim entryPath As String = GetRelativePath(basePath, file)
            Dim entry = New ZipEntry(entryPath)
            zipStream.PutNextEntry(entry)

            Using fileStream As New FileStream(file, FileMode.Open, FileAccess.Read)
                Dim bytes As Integer
                Dim data As Byte() = New Byte(4096) {}
                Do
                    bytes = fileStream.Read(data, 0, data.Length)
                    zipStream.Write(data, 0, bytes)
                Loop While bytes > 0
            End Using

            ' Each entry is closed before the next PutNextEntry, so its data ends where the
            ' following file's begins.
            zipStream.CloseEntry()
        Next

        For Each subDirectory As String In subDirectories
            CompressFolder(basePath, subDirectory, zipStream)
        Next
    End Sub

    ' Fungsi untuk mendapatkan path relatif dari file dalam file zip
    Public Function GetRelativePath(ByVal basePath As String, ByVal targetPath As String) As String
        ' When the base has no trailing separator, as a folder taken from the text box normally
        ' has none, Uri treats its last segment as a file name and keeps it in the result. For
        ' example, base C:\App\Bin and target C:\App\Bin\sub\a.txt give Bin/sub/a.txt, so archive
        ' entries start with the folder's name.
        Dim baseUri As Uri = New Uri(basePath)
        Dim targetUri As Uri = New Uri(targetPath)
        Dim relativeUri As Uri = baseUri.MakeRelativeUri(targetUri)
        ' MakeRelativeUri escapes characters such as spaces as %20; unescaping restores the real
        ' names before the separators are converted.
        Dim relativePath As String = Uri.UnescapeDataString(relativeUri.ToString())
        Return relativePath.Replace("/", IO.Path.DirectorySeparatorChar)
    End Function


    Public Sub CreateZipFile(ByVal sourceFile As String, ByVal zipFilePath As String)
        Using zipStream = New ZipOutputStream(File.Create(zipFilePath))
            zipStream.SetLevel(9)
            ' Menggunakan kompresi maksimal

            Dim entryPath As String = Path.GetFileName(sourceFile)
            ' The entry gets only the file name, so unpacking setup.zip puts setup.exe directly in
            ' the target folder.
            Dim entry = New ZipEntry(entryPath)
            zipStream.PutNextEntry(entry)

            Using fileStream As New FileStream(sourceFile, FileMode.Open, FileAccess.Read)
                Dim buffer As Byte() = New Byte(4096) {}
                Dim bytesRead As Integer
                Do
                    bytesRead = fileStream.Read(buffer, 0, buffer.Length)
                    zipStream.Write(buffer, 0, bytesRead)
                Loop While bytesRead > 0
            End Using

            zipStream.CloseEntry()
        End Using
    End Sub


End Class

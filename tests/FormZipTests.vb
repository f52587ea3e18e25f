Imports ICSharpCode.SharpZipLib.Zip
Imports Update_Aplikasi.My

Public Class FormZipTests

    ''' <summary>
    ''' Picks a file as the Select dialog does, checks the given radio buttons, clicks Start and
    ''' returns the text of the MsgBoxC that it shows (empty when none shows).
    ''' </summary>
    Private Shared Function StartZipTool(picked As String, ParamArray choices As String()) As String
        Dim message As String = Nothing
        ' The form and the MsgBoxC must be created and clicked on the shared STA UI thread;
        ' OnUiThread blocks until the body ends and rethrows its failure, so message is always set
        ' on return.
        OnUiThread(Sub()
                       Using form As New FormZip()
                           form.Show()
                           ' Searches nested controls too and takes the first match; a name with
                           ' no match makes the index throw, so a renamed control fails the test.
                           Dim find = Function(name As String) form.Controls.Find(name, True)(0)
                           find("TxtLokasiFile").Text = picked
                           ' The empty case is handled here, so StartWithNoFileDoesNothing gets an
                           ' empty folder as well as an empty file.
                           find("TxtLokasiFolder").Text = If(picked = "", "", Path.GetDirectoryName(picked))
                           ' Enabled directly because the file is not picked through the dialog
                           ' here.
                           form.GroupBox3.Enabled = True
                           For Each choice In choices
                               DirectCast(find(choice), RadioButton).Checked = True
                           Next
                           ' The MsgBoxC default instance is shared across tests, so its text is
                           ' cleared first; still empty afterwards means the click showed no
                           ' message.
                           MyProject.Forms.MsgBoxC.MsgTxt.Text = ""
                           ' Answering clicks Exitbt on each visible MsgBoxC every 50 ms, so a
                           ' modal box opened by the click closes and PerformClick can return;
                           ' disposal stops that timer.
                           Using Answering(Function(box) box.Exitbt)
                               DirectCast(find("buttonOK"), Button).PerformClick()
                           End Using
                           message = MyProject.Forms.MsgBoxC.MsgTxt.Text
                       End Using
                   End Sub)
        Return message
    End Function

    ''' <summary>
    ''' Maps each entry's stored name to its text, so a test compares a whole archive, paths
    ''' included, such as "data/sub/b.txt"; a repeated name keeps its last content.
    ''' </summary>
    Private Shared Function Entries(zipPath As String) As Dictionary(Of String, String)
        Dim found As New Dictionary(Of String, String)
        Using zip As New ZipFile(zipPath)
            For Each entry As ZipEntry In zip
                Using reader As New StreamReader(zip.GetInputStream(entry))
                    found(entry.Name) = reader.ReadToEnd()
                End Using
            Next
        End Using
        Return found
    End Function

    <Fact>
    Public Sub ZipFileLandsBesideTheFile()
        Dim parent = NewFolder()
        Dim folder = Path.Combine(parent, "toko")
        Directory.CreateDirectory(folder)
        Dim file = Path.Combine(folder, "nota.txt")
        IO.File.WriteAllText(file, "isi nota")
        ' An unrelated file in the parent folder under the archive's name stays as it is.
        IO.File.WriteAllText(Path.Combine(parent, "nota.zip"), "arsip lain")

        ' Example: parent/toko/nota.txt should give parent/toko/nota.zip holding the single entry
        ' "nota.txt".
        Dim message = StartZipTool(file, "RbtZip", "RbtFile")

        Assert.StartsWith("File Berhasil DiBuat Zip", message)
        Dim zipPath = Path.Combine(folder, "nota.zip")
        Assert.Equal(New Dictionary(Of String, String) From {{"nota.txt", "isi nota"}}, Entries(zipPath))
        Assert.Equal("arsip lain", IO.File.ReadAllText(Path.Combine(parent, "nota.zip")))
        ' Two entries are toko and the unrelated nota.zip, so nothing else was written into the
        ' parent.
        Assert.Equal(2, Directory.GetFileSystemEntries(parent).Length)
    End Sub

    <Fact>
    Public Sub ZipFolderLandsInsideTheFolderWithItsNameFirst()
        Dim parent = NewFolder()
        Dim folder = Path.Combine(parent, "data")
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        IO.File.WriteAllText(Path.Combine(folder, "a.txt"), "A")
        IO.File.WriteAllText(Path.Combine(folder, "sub", "b.txt"), "B")
        ' This is parent/data.zip, beside the folder; the real archive is expected at
        ' parent/data/data.zip instead.
        IO.File.WriteAllText(folder & ".zip", "arsip lain")

        ' Zipped twice: the second archive replaces the first and does not hold it.
        StartZipTool(Path.Combine(folder, "a.txt"), "RbtZip", "RbtFolder")
        ' On this run data.zip already sits inside the folder; the exact two-entry check below
        ' shows it was neither zipped into itself nor kept alongside.
        Dim message = StartZipTool(Path.Combine(folder, "a.txt"), "RbtZip", "RbtFolder")

        Assert.StartsWith("Folder Berhasil DiBuat Zip", message)
        Assert.Equal(New Dictionary(Of String, String) From {{"data/a.txt", "A"}, {"data/sub/b.txt", "B"}},
                     Entries(Path.Combine(folder, "data.zip")))
        Assert.Equal("arsip lain", IO.File.ReadAllText(folder & ".zip"))
        ' The parent holds only data and the untouched data.zip.
        Assert.Equal(2, Directory.GetFileSystemEntries(parent).Length)
    End Sub

    <Fact>
    Public Sub UnZipExtractsIntoTheArchivesFolderAndOnlyTakesZipFiles()
        Dim folder = NewFolder()
        Dim zipPath = Path.Combine(folder, "paket.zip")
        Using zip As New ZipOutputStream(IO.File.Create(zipPath))
            ' "../luar.txt" points one level above the extraction folder.
            For Each name In {"a.txt", "sub/b.txt", "../luar.txt"}
                zip.PutNextEntry(New ZipEntry(name))
                Dim bytes = Text.Encoding.UTF8.GetBytes("isi " & name)
                zip.Write(bytes, 0, bytes.Length)
            Next
        End Using

        Assert.StartsWith("Extract / UnZip Berhasil", StartZipTool(zipPath, "RbtUnZip"))
        Assert.Equal("isi a.txt", IO.File.ReadAllText(Path.Combine(folder, "a.txt")))
        Assert.Equal("isi sub/b.txt", IO.File.ReadAllText(Path.Combine(folder, "sub", "b.txt")))
        ' An entry that would land outside the archive's folder is skipped.
        Assert.False(IO.File.Exists(Path.Combine(Path.GetDirectoryName(folder), "luar.txt")))

        Dim other = Path.Combine(NewFolder(), "nota.txt")
        IO.File.WriteAllText(other, "isi nota")
        Assert.Equal("Hanya Bisa Extract / UnZip Format File .zip", StartZipTool(other, "RbtUnZip"))
        ' Only nota.txt remains, so nothing was extracted next to a non-zip file.
        Assert.Single(Directory.GetFileSystemEntries(Path.GetDirectoryName(other)))
    End Sub

    <Fact>
    Public Sub StartWithNoFileDoesNothing()
        ' With no file picked, no MsgBoxC shows and the cleared text stays empty.
        Assert.Equal("", StartZipTool("", "RbtZip", "RbtFile"))
    End Sub

End Class

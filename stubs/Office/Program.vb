' Stand-in for the shop's Office program (Office.exe), which the updaters unpack from Office.zip
' and start: it only records that it was started, in Office.started beside itself, and ends.
Imports System.IO

Module Program

    Sub Main()
        Dim folder As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        File.WriteAllText(Path.Combine(folder, "Office.started"), "started")
    End Sub

End Module

Imports System.IO

Module Module1

    ''' <summary>
    ''' This is the folder of the running assembly, read once when the module initialises.
    ''' </summary>
    Public appDirectory As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

    ''' <summary>
    ''' The update server's base (scheme, host, port) from the UPDATE_SERVER environment variable,
    ''' read once; when it is unset every update URL stays as written.
    ''' </summary>
    Public updateServer As String = Environment.GetEnvironmentVariable("UPDATE_SERVER")

    ''' <summary>
    ''' Puts the update server's base in place of the URL's own, keeping its path.
    ''' </summary>
    Public Function UpdateUrl(url As String) As String
        If String.IsNullOrEmpty(updateServer) Then Return url
        Return New Uri(New Uri(updateServer), New Uri(url).PathAndQuery).ToString()
    End Function

    ''' <summary>
    ''' No argument starts the Office updater; kasir, sementara and zip start the other screens.
    ''' </summary>
    <STAThread>
    Public Sub Main(args As String())
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Select Case If(args.Length > 0, args(0).ToLower(), "")
            Case "kasir"
                Application.Run(New Update_Aplikasi_Kasir())
            Case "sementara"
                Application.Run(New Update_Sementara())
            Case "zip"
                Application.Run(New FormZip())
            Case Else
                Application.Run(New Update_Aplikasi_Office())
        End Select
    End Sub

End Module

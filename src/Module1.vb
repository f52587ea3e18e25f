Imports System.IO

Module Module1

    ''' <summary>
    ''' This is the folder of the running assembly, read once when the module initialises.
    ''' </summary>
    Public appDirectory As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

End Module

Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the screens as the program does: on one UI thread, with every MsgBoxC that
''' they open answered so that no modal dialog is left open.
''' </summary>
Module Ui

    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private uiThread As Thread

    ''' <summary>
    ''' Runs body on the one UI thread that every test shares, as the program has one, and
    ''' rethrows its failure.
    ''' </summary>
    Sub OnUiThread(body As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each item In work.GetConsumingEnumerable()
                                          item()
                                      Next
                                  End Sub) With {.IsBackground = True}
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Clicks the chosen button of each MsgBoxC as soon as it shows, until disposed.
    ''' </summary>
    Function Answering(choice As Func(Of MsgBoxC, Button)) As IDisposable
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each box In Application.OpenForms.OfType(Of MsgBoxC)().Where(Function(b) b.Visible).ToList()
                                       choice(box).PerformClick()
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

End Module

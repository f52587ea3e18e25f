''' <summary>
''' Checks that a MsgBoxC set up by askmp as a question writes the pressed answer into IyaOrTidak
''' after the asking form's name held in NamaForm, by showing it modally on the shared UI thread and
''' pressing the chosen button through Answering.
''' </summary>
Public Class MsgBoxCTests

    Private Shared Function Ask(choice As Func(Of MsgBoxC, Button)) As String
        Dim answer As String = Nothing
        OnUiThread(Sub()
                       Using box As New MsgBoxC()
                           box.NamaForm.Text = "FormA"
                           box.askmp()
                           Using Answering(choice)
                               box.ShowDialog()
                           End Using
                           ' Read after ShowDialog returns and before the box is disposed, so the
                           ' recorded answer is still there.
                           answer = box.IyaOrTidak.Text
                       End Using
                   End Sub)
        Return answer
    End Function

    <Fact>
    Public Sub QuestionRecordsTheAnswerUnderTheAskingFormsName()
        Assert.Equal("FormA Iya", Ask(Function(box) box.Iya))
        Assert.Equal("FormA Tidak", Ask(Function(box) box.Tidak))
    End Sub

End Class

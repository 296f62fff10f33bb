''' <summary>
''' Opens FormAddNumbers as a modal dialog on a shared table in FormMain1.DS: Button1 gives it
''' BlackListPatterns and Button2 gives it BlackListNumbers. The dialog edits the table it is given,
''' so nothing is copied back here.
''' </summary>
Public Class FormBlackListOptions
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim FormA As FormAddNumbers = New FormAddNumbers(FormMain1.DS.Tables("BlackListPatterns"), "Black List Patterns")
        FormA.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim FormA As FormAddNumbers = New FormAddNumbers(FormMain1.DS.Tables("BlackListNumbers"), "Black List Numbers")
        FormA.ShowDialog()
    End Sub
End Class

''' <summary>
''' On load, fills LV with one item per row of Main.DumpMsgTable, in the table's order. Each item
''' shows the sender as its text, then the message and the date as sub items.
''' </summary>
Public Class FormMsgLog
    Private Sub FormMsgLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each DR As DataRow In Main.DumpMsgTable.Rows
            Dim LVI As New ListViewItem(CType(DR("From"), String))
            Me.LV.Items.Add(LVI)
            LVI.SubItems.Add(CType(DR("Message"), String))
            LVI.SubItems.Add(DR("Date").ToString())
        Next
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub
End Class

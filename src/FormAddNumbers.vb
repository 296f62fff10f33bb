Public Class FormAddNumbers
    ' The list is edited in place: Save & Minimize of FormMain1 writes it.
    Private Numbers As DataTable

    Public Sub New(ByVal Table As DataTable, ByVal Title As String)
        InitializeComponent()
        Numbers = Table
        Me.Text = Title
    End Sub

    Private Sub FormAddNumbers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowNumbers()
    End Sub

    Private Sub ShowNumbers()
        LB.Items.Clear()
        For Each DR As DataRow In Numbers.Rows
            LB.Items.Add(DR("ANumber"))
        Next
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        If TB1.Text.Trim.Length = 0 Then Exit Sub
        Numbers.Rows.Add(TB1.Text.Trim)
        TB1.Text = ""
        ShowNumbers()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        If LB.SelectedIndex < 0 Then Exit Sub
        ' The list shows the rows in their order, so the selected index is the row's index.
        Numbers.Rows.RemoveAt(LB.SelectedIndex)
        ShowNumbers()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim FormC As FormContacts = New FormContacts()
        If Not FormC.GetContacts() Then Exit Sub
        For Each LVI As ListViewItem In FormC.LV.CheckedItems
            ' Sub item 2 is the number.
            Numbers.Rows.Add(LVI.SubItems(2).Text)
        Next
        ShowNumbers()
    End Sub
End Class

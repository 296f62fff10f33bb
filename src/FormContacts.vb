' Lists each device contact once per non-empty mobile, work or home number, and reports which menu
' item closed the modal form. GetContacts opens the Outlook session before showing the form, Load
' reads contacts from it, and Closing disposes it, so the form relies on being shown through
' GetContacts.
Imports Microsoft.WindowsMobile.PocketOutlook
Public Class FormContacts
    Private OS As OutlookSession
    ''' <summary>
    ''' Starts False and is set only by the two menu handlers; closing any other way returns
    ''' whatever value it last held.
    ''' </summary>
    Private IsSaved As Boolean
    Public Function GetContacts() As Boolean
        OS = New OutlookSession
        Me.ShowDialog()
        Return Me.IsSaved
    End Function
    Private Sub FormContacts_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        OS.Dispose()
    End Sub
    Private Sub FormContacts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A contact with all three numbers gives three rows with the same name, tagged M, W and H,
        ' each followed by its number.
        For Each C As Contact In OS.Contacts.Items
            If C.MobileTelephoneNumber.Length > 0 Then
                Dim LVI As New ListViewItem(C.FirstName & " " & C.LastName)
                Me.LV.Items.Add(LVI)
                LVI.SubItems.Add("M")
                LVI.SubItems.Add(C.MobileTelephoneNumber)
            End If
            If C.BusinessTelephoneNumber.Length > 0 Then
                Dim LVI As New ListViewItem(C.FirstName & " " & C.LastName)
                Me.LV.Items.Add(LVI)
                LVI.SubItems.Add("W")
                LVI.SubItems.Add(C.BusinessTelephoneNumber)
            End If
            If C.HomeTelephoneNumber.Length > 0 Then
                Dim LVI As New ListViewItem(C.FirstName & " " & C.LastName)
                Me.LV.Items.Add(LVI)
                LVI.SubItems.Add("H")
                LVI.SubItems.Add(C.HomeTelephoneNumber)
            End If
        Next
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        IsSaved = False
        Me.Close()
    End Sub
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Only this menu item makes GetContacts return True.
        IsSaved = True
        Me.Close()
    End Sub
End Class

' Screens incoming calls and rejects the ones that fail the selected mode, then may answer the
' caller by SMS or log the rejection as an appointment. Load builds the shared OutlookSession, a
' watcher on one system property, and a DataSet of three single-column number tables that is then
' filled from an XML file. Each change of the watched property runs PhoneIncoming, which checks
' the caller's number against the checked radio button's rule. Calls are rejected through
' RejectCall and a simulated key press, and replies go out through SendSMS and then Send.
Imports Microsoft.WindowsMobile.PocketOutlook
Imports Microsoft.WindowsMobile.Status
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Public Class FormMain
    Inherits System.Windows.Forms.Form

    Public Const KEYEVENTF_UP As Integer = &H2
    Public Const KEYEVENTF_EXTENDKEY As Integer = &H1
    Public Const KEYEVENTF_SILENT As Integer = &H4

    Public Declare Sub keybd_event Lib "coredll.dll" _
    (ByVal bVk As Byte, ByVal bScan As Byte, _
    ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)

    ' Simple function to send keystrokes.
    Sub PressKey(ByVal key As System.Windows.Forms.Keys)
        ' The conversion runs outside the Try, so the key code must fit in a byte; F4 does.
        Dim kbdKey As Byte = CType(key, Byte)
        Try
            ' Sends a key-down with flags 0 and then a matching key-up, so the key is not left
            ' held down.
            keybd_event(kbdKey, 0, 0, 0)
            keybd_event(kbdKey, 0, KEYEVENTF_UP, 0)
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub FormMain_Closing(ByVal sender As Object, _
                 ByVal e As System.ComponentModel.CancelEventArgs) _
                 Handles MyBase.Closing
        ' Releases the session that Load created, so AddAppointment can't be used after the form
        ' closes.
        OS.Dispose()
    End Sub


    Private Declare Function ShowWindow Lib "coredll.dll" (ByVal hWnd As IntPtr,
            ByVal nCmdShow As Integer) As Boolean

    Public Const SW_MINIMIZE As Integer = 6
    Public Shared DS As DataSet
    Public Shared OS As OutlookSession
    Private WithEvents Ringing As SystemState

    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OS = New OutlookSession
        ' As a WithEvents field, assigning it here hooks PhoneIncoming to its Changed event.
        Ringing = New Microsoft.WindowsMobile.Status.SystemState(CType(73, SystemProperty))
        ' The tables must exist before ReadDataSet, so the XML loads into this known schema.
        CreateNewDataSet()
        ReadDataSet()
        Me.Text = ""
    End Sub

    Private Sub ReadDataSet()
        'ReadDataSet
        Try
            ' If the file is missing or unreadable, the error is swallowed and the three tables
            ' stay empty.
            DS.ReadXml("\CallFirewall.xml")
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub CreateNewDataSet()
        Dim BPT As New DataTable("BlackListPatterns")
        ' Me.Text is a String, so each table's column is typed String.
        BPT.Columns.Add("ANumber", Me.Text.GetType)
        Dim BLN As New DataTable("BlackListNumbers")
        BLN.Columns.Add("ANumber", Me.Text.GetType)
        Dim WLN As New DataTable("WhiteListNumbers")
        WLN.Columns.Add("ANumber", Me.Text.GetType)
        DS = New DataSet
        DS.Tables.Add(BPT)
        DS.Tables.Add(BLN)
        DS.Tables.Add(WLN)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Application.Exit()
    End Sub

    Private Sub PhoneIncoming(ByVal sender As Object, ByVal args As ChangeEventArgs) Handles Ringing.Changed
        ' Changed fires when ringing stops as well as when it starts, so only a True value goes on
        ' to screening.
        Dim IsRinging As Boolean = CType(SystemState.GetValue(CType(73, SystemProperty)), Boolean)
        If IsRinging = False Then Exit Sub
        ' Accept All Calls takes every call, one with no number too.
        If RB1.Checked Then Exit Sub
        ' In the other modes a missing or empty caller number rejects the call before the mode is checked.
        If String.IsNullOrEmpty(CType(SystemState.GetValue(SystemProperty.PhoneIncomingCallerNumber), String)) Then
            RejectCall()
            Exit Sub
        End If
        Dim Value As String = CType(SystemState.GetValue(SystemProperty.PhoneIncomingCallerNumber), String)
        ' Trimming means a number of only spaces is rejected below, like an empty one.
        Value = Value.Trim
        If Value.Length = 0 Then
            RejectCall()
            Exit Sub
        End If
        ' This mode rejects every numbered call and adds a calendar entry for each one.
        If RB5.Checked Then
            RejectCall()
            SendSMS(Value)
            AddAppointment("Call Firewall Rejected:" + Value)
        ElseIf RB3.Checked Then
            ' Only callers without a matching contact name are rejected; known contacts get
            ' through.
            If IsNothing(SystemState.GetValue(SystemProperty.PhoneIncomingCallerContactName)) Then
                RejectCall()
                SendSMS(Value)
            End If
        ElseIf RB2.Checked Then
            For Each row As DataRow In DS.Tables("BlackListPatterns").Rows
                Dim ANumber As String = CType(row(0), String)
                ' Patterns match as prefixes: a pattern of "0900" rejects "09001234".
                If Value.StartsWith(ANumber) Then
                    RejectCall()
                    SendSMS(Value)
                    Exit Sub
                End If
            Next
            For Each row As DataRow In DS.Tables("BlackListNumbers").Rows
                Dim ANumber As String = CType(row(0), String)
                ' Blacklisted numbers must match exactly and case-sensitively, so "+441234"
                ' doesn't match "01234".
                If ANumber = Value Then
                    RejectCall()
                    SendSMS(Value)
                    Exit Sub
                End If
            Next
        ElseIf RB4.Checked Then
            Dim Matched As Boolean = False
            For Each row As DataRow In DS.Tables("WhiteListNumbers").Rows
                Dim ANumber As String = CType(row(0), String)
                If ANumber = Value Then
                    Matched = True
                    Exit For
                End If
            Next
            ' A number missing from the white list, including every number when the list is empty,
            ' is rejected.
            If Matched = False Then
                RejectCall()
                SendSMS(Value)
                Exit Sub
            End If
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Hands the dialog the same DataTable instance held in DS, not a copy.
        Dim F As New FormAddNumbers(DS.Tables("WhiteListNumbers"), "White List")
        F.ShowDialog()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim F As New FormBlackListOptions
        F.ShowDialog()
    End Sub

    Private Sub RejectCall()
        PressKey(Keys.F4)
    End Sub

    Public Sub SendSMS(ByVal SendTo As String)
        ' Replies go out only when enabled and the trimmed message is non-empty.
        If CheckBox1.Checked And TB1.Text.Trim.Length > 0 Then
            If CheckBox2.Checked Then
                Dim SentName As String = SendTo
                Try
                    ' If building the display name throws, SentName keeps the raw number.
                    SentName = CType(SystemState.GetValue(CType(102, SystemProperty)) + "(" + SystemState.GetValue(CType(106, SystemProperty)) + ")", String)
                Catch ex As Exception

                End Try
                If MsgBox("Do you want to send a SMS to " + SentName + " " + SendTo + " ?", MsgBoxStyle.YesNo, "Call Firewall") = MsgBoxResult.Yes Then
                    Send(SendTo, TB1.Text.Trim)
                End If
            Else
                Send(SendTo, TB1.Text.Trim)
            End If
        End If
    End Sub

    Public Sub Send(ByVal SendTo As String, ByVal txt As String)
        Try
            Dim Message As New SmsMessage
            Message.To.Add(New Recipient(SendTo))
            ' A fixed suffix is added to every message, and any send failure is swallowed without
            ' notice.
            Message.Body = txt + " - Fabrikam Call Firewall Generated SMS."
            Message.Send()
        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim F As New FormAbout
        F.ShowDialog()
    End Sub

    Private Sub AddAppointment(ByVal text As String)
        Dim item As New Appointment()
        item.Subject = text
        item.Start = DateTime.Now
        ' Adding the item through the shared session needs OS created in Load and not yet
        ' disposed.
        OS.Appointments.Items.Add(item)
    End Sub

End Class

' Screens phone calls and text messages on a Windows Mobile device using settings kept in a
' DataSet that is saved as XML. On load the form builds an empty schema with default settings,
' merges the saved file into it, copies the settings row into its controls and starts watching
' three system state properties. A Ringing change runs the incoming-call rules for the selected
' mode, which may reject the call with a simulated key press, reply by SMS and log a calendar
' appointment. A Dialing change applies the call barring list and marks the call as outgoing, and
' a Talking change logs that outgoing call. SMS filtering keeps one message interceptor per SMS
' black list entry, and the save menu writes the controls back to the settings row and the file.
Option Explicit On

Imports System.Data
Imports Microsoft.WindowsMobile.Status
Imports Microsoft.WindowsMobile.PocketOutlook
Imports Microsoft.WindowsMobile.PocketOutlook.MessageInterception
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic

Partial Public Class FormMain1
    ''' <summary>
    ''' Flag values for the dwFlags argument of keybd_event; PressKey passes KEYEVENTF_UP on its
    ''' second call so the key is released.
    ''' </summary>
    Public Const KEYEVENTF_UP As Int32 = 2
    Public Const KEYEVENTF_EXTENDKEY As Int32 = 1
    Public Const KEYEVENTF_SILENT As Int32 = 4

    ''' <summary>
    ''' Injects a key event into the system input stream; bVk is a virtual-key code, and the scan
    ''' code and extra info are passed as zero here.
    ''' </summary>
    Public Declare Sub keybd_event Lib "coredll.dll" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)

    ' Shortcut function to add generic keyboard events
    Public Sub PressKey(ByVal key As Keys)
        ' Cast keycode to a byte because keybd_event does not support passing
        ' enum values as parameters
        Dim bVk As Byte = CType(key, Byte)
        ' A down event followed by an up event makes one full press. The Byte conversion above
        ' runs outside this Try, so a Keys value over 255, such as one carrying modifier bits,
        ' throws to the caller; Keys.F4 (115) fits.
        Try
            ' Send keydown for the requested key
            keybd_event(bVk, 0, 0, 0)
            ' Send key up for the same key and pass the following flags:
            keybd_event(bVk, 0, KEYEVENTF_UP, 0)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shared, so the settings, the lists and the Outlook session belong to the class rather than
    ''' to one form instance. DS holds six tables in the order CreateNewDataSet adds them: Settings,
    ''' BlackListPatterns, BlackListNumbers, WhiteListNumbers, SMSBlackList, CallBarringList.
    ''' </summary>
    Public Shared DS As DataSet
    ''' <summary>
    ''' Opened in Load and used by both appointment writers to add entries to the device calendar.
    ''' </summary>
    Public Shared OS As OutlookSession

    ''' <summary>
    ''' Shared by AddAppointment and PhoneOutgoing; each call replaces it with a fresh Appointment
    ''' before filling it in.
    ''' </summary>
    Dim aAppointment As Appointment
    Dim TS As TimeSpan
    ''' <summary>
    ''' Minutes added to the current time to give each logged appointment its start; negative values
    ''' move it earlier. It is loaded from settings, changed from MenuItem12 and saved with the
    ''' other settings.
    ''' </summary>
    Dim MinutesToAddToAppointment As Integer

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to each object's Changed event; each object
    ''' watches the numbered property passed to it in Load.
    ''' </summary>
    Dim WithEvents Ringing As SystemState
    Dim WithEvents Talking As SystemState
    Dim WithEvents Dialing As SystemState


    Private Sub FormMain1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception here silently aborts the rest of the load, so later settings, the log
        ' table and the SMS interceptors are left unset.
        Try
            ' Set before anything can fail, so the mode box has a valid selection even if loading
            ' stops early.
            ComboBox1.SelectedIndex = 0
            OS = New OutlookSession()
            ' The Ringing and Talking handlers re-read these same property numbers (73 and 80) to
            ' see which way the value changed.
            Ringing = New SystemState(CType(73, SystemProperty))
            Talking = New SystemState(CType(80, SystemProperty))
            Dialing = New SystemState(CType(74, SystemProperty))

            ' CreateNewDataSet must run first: it creates DS and the table schema that ReadXml
            ' fills, and the saved file carries no schema of its own.
            Call CreateNewDataSet()
            Call ReadDataSet()
            ' CreateNewDataSet adds one default row and a successful read appends the saved row,
            ' so two rows mean a saved file was found; removing index 0 keeps the saved values.
            ' With no file the single default row stays.
            If DS.Tables("Settings").Rows.Count = 2 Then
                DS.Tables("Settings").Rows.RemoveAt(0)
            End If
            ' From here on row 0 is the single settings row; MenuItem5 writes back into this same
            ' row.
            Dim t As DataRow = DS.Tables("Settings").Rows(0)
            Me.ComboBox1.SelectedIndex = CType(t("Mode"), Integer)
            Me.CheckBox4.Checked = CType(t("Unknown"), Boolean)
            Me.CheckBox1.Checked = CType(t("ReplySMS"), Boolean)
            Me.TB1.Text = CType(t("SMS"), String)
            Me.CheckBox2.Checked = CType(t("AskMe"), Boolean)
            Me.CheckBox5.Checked = CType(t("Calendar1"), Boolean)
            Me.CheckBox6.Checked = CType(t("Calendar2"), Boolean)
            Me.CheckBox8.Checked = CType(t("Calendar3"), Boolean)
            Me.CheckBox3.Checked = CType(t("RunningProgram"), Boolean)
            Me.CheckBox7.Checked = CType(t("SMSFilter"), Boolean)
            Me.CheckBox9.Checked = CType(t("CallBarring"), Boolean)
            MinutesToAddToAppointment = CType(t("MinutesToAddToAppointment"), Integer)
            Me.CheckBox10.Checked = CType(t("AskMe2"), Boolean)
            Call CreateLogTable()
            ' Setting CheckBox7 above can already raise its CheckStateChanged handler and build
            ' interceptors; building again here does no harm, because BuildMessageInterception
            ' disposes any earlier set first.
            If CheckBox7.Checked Then BuildMessageInterception()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Holds every live interceptor so each can be disposed before a rebuild or when filtering is
    ''' turned off.
    ''' </summary>
    Dim MsgInterceptionArraylist As New Collections.ArrayList
    Private Sub BuildMessageInterception()
        ' Clears existing interceptor
        ' =====================================================
        Dim m1 As MessageInterception.MessageInterceptor
        ' Disposing first keeps a rebuild from leaving earlier interceptors running alongside the
        ' new set.
        For Each m1 In MsgInterceptionArraylist
            m1.Dispose()
        Next
        MsgInterceptionArraylist.Clear()
        Dim SupressSMSPhones As DataRow
        ' Index 4 is SMSBlackList, given the order in which CreateNewDataSet adds the tables. One
        ' interceptor is made per row, and an empty list leaves none.
        For Each SupressSMSPhones In DS.Tables(4).Rows
            ' NotifyAndDelete raises MessageReceived and removes the message from the inbox.
            m1 = New MessageInterception.MessageInterceptor(InterceptionAction.NotifyAndDelete, True)
            ' Matches when the sender contains the stored text, so an entry "555" also catches any
            ' sender whose address includes 555.
            m1.MessageCondition = New MessageCondition(MessageProperty.Sender, MessagePropertyComparisonType.Contains, CType(SupressSMSPhones(0), String), False)
            MsgInterceptionArraylist.Add(m1)
            AddHandler m1.MessageReceived, AddressOf Me.MessageRecd
        Next
    End Sub

    ''' <summary>
    ''' Logs each intercepted SMS into Main.DumpMsgTable. From is stored as the name and the address
    ''' joined by a colon.
    ''' </summary>
    Private Sub MessageRecd(ByVal sender As Object, ByVal e As MessageInterceptorEventArgs)
        Dim sms As SmsMessage = CType(e.Message, SmsMessage)
        Dim MyRow As DataRow = Main.DumpMsgTable.NewRow()
        MyRow("From") = sms.From.Name & ":" & sms.From.Address
        MyRow("Message") = sms.Body()
        MyRow("Date") = sms.Received()
        Main.DumpMsgTable.Rows.Add(MyRow)
    End Sub

    Private Sub ReadDataSet()
        Try
            ' ReadXml merges the saved rows into the tables CreateNewDataSet built. MenuItem5
            ' writes to this same root path, and a missing or unreadable file shows the message
            ' and leaves the defaults in place.
            DS.ReadXml("\CallFirewall.xml")
        Catch ex As Exception
            MsgBox("First time user or error reading settings XML.", vbInformation, "Call Firewall")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the empty schema and one default settings row. Adding a setting needs a column and
    ''' default here, a read in Load and a write in MenuItem5.
    ''' </summary>
    Private Sub CreateNewDataSet()
        Dim SettingsTable As DataTable = New DataTable("Settings")
        ' TabIndex, TabStop and Text are the form's own Integer, Boolean and String properties, so
        ' their GetType supplies those column types.
        SettingsTable.Columns.Add("Mode", TabIndex.GetType)
        SettingsTable.Columns.Add("Unknown", TabStop.GetType)
        SettingsTable.Columns.Add("ReplySMS", TabStop.GetType)
        SettingsTable.Columns.Add("SMS", Text.GetType)
        SettingsTable.Columns.Add("AskMe", TabStop.GetType)
        SettingsTable.Columns.Add("Calendar1", TabStop.GetType)
        SettingsTable.Columns.Add("Calendar2", TabStop.GetType)
        SettingsTable.Columns.Add("Calendar3", TabStop.GetType)
        SettingsTable.Columns.Add("RunningProgram", TabStop.GetType)
        SettingsTable.Columns.Add("SMSFilter", TabStop.GetType)
        SettingsTable.Columns.Add("MinutesToAddToAppointment", TabIndex.GetType)
        SettingsTable.Columns.Add("CallBarring", TabStop.GetType)
        SettingsTable.Columns.Add("AskMe2", TabStop.GetType)
        ' Defaults: mode 0 (accept all), every option off, empty reply text and a zero minute
        ' offset.
        Dim NewRow As DataRow = SettingsTable.NewRow
        NewRow("Mode") = 0
        NewRow("Unknown") = False
        NewRow("ReplySMS") = False
        NewRow("SMS") = ""
        NewRow("AskMe") = False
        NewRow("Calendar1") = False
        NewRow("Calendar2") = False
        NewRow("Calendar3") = False
        NewRow("RunningProgram") = False
        NewRow("SMSFilter") = False
        NewRow("MinutesToAddToAppointment") = 0
        NewRow("CallBarring") = False
        NewRow("AskMe2") = False
        SettingsTable.Rows.Add(NewRow)

        ' Each list table has a single string column, read as DR(0) by the call and SMS handlers.
        Dim BPT As DataTable = New DataTable("BlackListPatterns")
        BPT.Columns.Add("ANumber", Text.GetType)
        Dim BLN As DataTable = New DataTable("BlackListNumbers")
        BLN.Columns.Add("ANumber", Text.GetType)
        Dim WLN As DataTable = New DataTable("WhiteListNumbers")
        WLN.Columns.Add("ANumber", Text.GetType)
        Dim SMSBL As DataTable = New DataTable("SMSBlackList")
        SMSBL.Columns.Add("ANumber", Text.GetType)
        Dim CL As DataTable = New DataTable("CallBarringList")
        CL.Columns.Add("ANumber", Text.GetType)
        ' DS is replaced here, so calling this again would drop all loaded lists and settings.
        DS = New DataSet
        DS.Tables.Add(SettingsTable)
        DS.Tables.Add(BPT)
        DS.Tables.Add(BLN)
        DS.Tables.Add(WLN)
        DS.Tables.Add(SMSBL)
        DS.Tables.Add(CL)
    End Sub

    ''' <summary>
    ''' Set by the Dialing handler and cleared by the Ringing handler. PhoneOutgoing logs only when the
    ''' latest of these two events was Dialing.
    ''' </summary>
    Dim IsLastCallOutGoing As Boolean

    Private Sub PhoneOutgoingDialing(ByVal sender As System.Object, ByVal args As Microsoft.WindowsMobile.Status.ChangeEventArgs) Handles Dialing.Changed
        ' Set before the barring check, so outgoing calls are still marked for logging when
        ' barring is off.
        IsLastCallOutGoing = True
        If Not Me.CheckBox9.Checked Then Exit Sub
        Try
            Dim ANumber As String
            ' Property 111 is trimmed, but list entries are compared as stored, so an entry "123 "
            ' never matches a dialed "123".
            Dim PhoneNumber As String = CType(SystemState.GetValue(CType(111, SystemProperty)), String)
            PhoneNumber = PhoneNumber.Trim
            For Each DR As DataRow In DS.Tables("CallBarringList").Rows
                ANumber = CType(DR(0), String)
                ' Exact match; the first matching entry rejects the call and ends the loop. An
                ' exception, such as a null property value, ends the check with the call allowed.
                If ANumber = PhoneNumber Then
                    Call RejectCall()
                    Exit Sub
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PhoneOutgoing(ByVal sender As System.Object, ByVal args As Microsoft.WindowsMobile.Status.ChangeEventArgs) Handles Talking.Changed
        If Not CheckBox8.Checked Then Exit Sub
        ' Logged once, when talking starts, not again when it ends.
        If Not CType(SystemState.GetValue(CType(80, SystemProperty)), Boolean) Then Exit Sub
        ' Only a call that Dialing marked as outgoing is logged.
        If Not IsLastCallOutGoing Then Exit Sub
        Try
            Dim SentTo As String = ""
            Try
                ' A failed read leaves SentTo empty, and the length check below then skips
                ' logging.
                SentTo = CType(SystemState.GetValue(CType(111, SystemProperty)), String)
            Catch ex As Exception
            End Try
            SentTo = SentTo.Trim
            If SentTo.Length = 0 Then Exit Sub
            Dim SentName As String = ""
            Try
                ' Property 41 supplies the name in the subject; if it can't be read, the subject
                ' becomes "OutGoing Call :" followed by the number.
                SentName = CType(SystemState.GetValue(CType(41, SystemProperty)), String)
            Catch ex As Exception
            End Try
            aAppointment = New Microsoft.WindowsMobile.PocketOutlook.Appointment()
            aAppointment.Subject = "OutGoing Call " & SentName & ":" & SentTo
            aAppointment.Start = Date.Now().AddMinutes(MinutesToAddToAppointment)
            aAppointment.Duration = TS
            aAppointment.Categories = "Call Firewall"
            aAppointment.ReminderSet = False
            ' With CheckBox10 on, the user confirms each appointment, and answering No drops it.
            If Me.CheckBox10.Checked Then If MsgBox(aAppointment.Subject & ": Add as Appointment ?", vbYesNo, "Call Firewall") = vbNo Then Exit Sub
            Try
                OS.Appointments.Items.Add(aAppointment)
            Catch ex As Exception
                MsgBox("Could not add appointment.", vbInformation, "Error")
            End Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Modes by ComboBox1 index: 0 accept, 1 black list, 2 contacts only, 3 white list, 4 reject
    ''' all. Any other index leaves the call alone and logs nothing. Rejections in these modes also
    ''' try an SMS reply.
    ''' </summary>
    Private Sub PhoneIncoming(ByVal sender As System.Object, ByVal args As ChangeEventArgs) Handles Ringing.Changed
        ' Cleared on every ringing change, so a Talking change that follows isn't logged as an
        ' outgoing call.
        IsLastCallOutGoing = False
        ' Reads the same property Ringing watches. The handler runs on every change of it, so nothing
        ' is done when it turns false.
        Dim IsRinging As Boolean = CType(SystemState.GetValue(CType(73, SystemProperty)), Boolean)
        If Not IsRinging Then Exit Sub
        ' A null or empty caller number counts as unknown, and CheckBox4 decides whether it is
        ' rejected. No SMS is sent, since there is no number to reply to.
        If String.IsNullOrEmpty(CType(SystemState.GetValue(SystemProperty.PhoneIncomingCallerNumber), String)) Then
            If CheckBox4.Checked Then
                Call RejectCall()
                Call AddAppointment("Unknown", False)
            Else
                Call AddAppointment("Unknown", True)
            End If
            Exit Sub
        End If
        ' A number made only of spaces trims to empty and is rejected below with no SMS and no
        ' appointment.
        Dim PhoneNumber As String = CType(SystemState.GetValue(SystemProperty.PhoneIncomingCallerNumber), String)
        PhoneNumber = PhoneNumber.Trim()
        If PhoneNumber.Length = 0 Then
            Call RejectCall()
            Exit Sub
        End If

        ' Accept All Calls
        ' =============================================
        If ComboBox1.SelectedIndex = 0 Then
            Call AddAppointment(PhoneNumber, True)
            Exit Sub
        End If

        ' Reject All Calls
        ' =============================================
        If ComboBox1.SelectedIndex = 4 Then
            Call RejectCall()
            Call SendSMS(PhoneNumber)
            Call AddAppointment(PhoneNumber, False)
            Exit Sub
        End If

        ' My Contacts Only List
        ' =============================================
        If ComboBox1.SelectedIndex = 2 Then
            ' The call is rejected when this gives Nothing; any returned value counts as a known
            ' contact.
            Dim ContactName As Object = SystemState.GetValue(SystemProperty.PhoneIncomingCallerContactName)
            If IsNothing(ContactName) Then
                Call RejectCall()
                Call SendSMS(PhoneNumber)
                Call AddAppointment(PhoneNumber, False)
            Else
                Call AddAppointment(PhoneNumber, True)
            End If
            Exit Sub
        End If

        ' Black List Options
        ' =============================================
        If ComboBox1.SelectedIndex = 1 Then
            Dim ANumber As String
            ' Patterns match by prefix, so "0900" catches "09001234". Patterns are checked before
            ' exact numbers, and the first hit rejects the call.
            For Each DR As DataRow In DS.Tables("BlackListPatterns").Rows
                ANumber = CType(DR(0), String)
                If PhoneNumber.StartsWith(ANumber) Then
                    Call RejectCall()
                    Call SendSMS(PhoneNumber)
                    Call AddAppointment(PhoneNumber, False)
                    Exit Sub
                End If
            Next
            ' Exact match against the trimmed caller number; a caller on neither list is accepted.
            For Each DR As DataRow In DS.Tables("BlackListNumbers").Rows
                ANumber = CType(DR(0), String)
                If ANumber = PhoneNumber Then
                    Call RejectCall()
                    Call SendSMS(PhoneNumber)
                    Call AddAppointment(PhoneNumber, False)
                    Exit Sub
                End If
            Next
            Call AddAppointment(PhoneNumber, True)
            Exit Sub
        End If

        ' White List Options
        ' =============================================
        If ComboBox1.SelectedIndex = 3 Then
            ' Only an exact match allows the call, so an empty white list rejects every caller.
            Dim Matched As Boolean = False
            Dim ANumber As String
            For Each DR As DataRow In DS.Tables("WhiteListNumbers").Rows
                ANumber = CType(DR(0), String)
                If ANumber = PhoneNumber Then
                    Matched = True
                    Exit For
                End If
            Next
            If Not Matched Then
                Call RejectCall()
                Call SendSMS(PhoneNumber)
                Call AddAppointment(PhoneNumber, False)
                Exit Sub
            Else
                Call AddAppointment(PhoneNumber, True)
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Rejects the call by simulating a press of F4 through PressKey.
    ''' </summary>
    Private Sub RejectCall()
        PressKey(Keys.F4)
    End Sub

    Sub SendSMS(ByVal SendTo As String)
        ' Replies only when CheckBox1 is on and the reply text isn't blank; CheckBox2 adds a
        ' confirmation prompt.
        If CheckBox1.Checked And TB1.Text.Trim.Length > 0 Then
            If CheckBox2.Checked Then
                Dim SentName As String = SendTo
                Try
                    ' The prompt name joins properties 102 and 106 as first(second); if that
                    ' fails, the prompt shows the number twice.
                    SentName = CType(SystemState.GetValue(CType(102, SystemProperty)) + "(" + SystemState.GetValue(CType(106, SystemProperty)) + ")", String)
                Catch ex As Exception
                End Try
                If MsgBox("Do you want to send a SMS to " & SentName & " " & SendTo & " ?", vbYesNo, "Call Firewall") = vbYes Then
                    Call Send(SendTo, TB1.Text.Trim)
                End If
            Else
                Call Send(SendTo, TB1.Text.Trim)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends txt with a fixed suffix appended. Any failure is swallowed, so the caller is never
    ''' told.
    ''' </summary>
    Sub Send(ByVal SendTo As String, ByVal txt As String)
        Try
            Dim sms As SmsMessage = New SmsMessage()
            sms.To.Add(New Recipient(SendTo))
            sms.Body = txt & " - SELTETIA Call Firewall Generated SMS."
            sms.Send()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AddAppointment(ByVal no As String, ByVal IsAccepted As Boolean)
        ' CheckBox5 governs accepted calls and CheckBox6 rejected ones; with both off the method
        ' returns before reading any properties.
        If (Not Me.CheckBox5.Checked) And (Not Me.CheckBox6.Checked) Then Exit Sub
        Dim Subject As String = "Call from :"
        Dim SentName As String = ""
        Try
            SentName = CType(SystemState.GetValue(CType(102, SystemProperty)) + "(" + SystemState.GetValue(CType(106, SystemProperty)) + ")", String)
        Catch ex As Exception
        End Try
        If IsAccepted Then
            If Not Me.CheckBox5.Checked Then Exit Sub
            ' Number 12345, accepted with an unreadable name, gives "Call from :12345  Accepted"
            ' with two spaces, because SentName is empty.
            Subject = Subject & no & " " & SentName & " Accepted"
        Else
            If Not Me.CheckBox6.Checked Then Exit Sub
            Subject = Subject & no & " " & SentName & " Rejected"
        End If
        aAppointment = New Microsoft.WindowsMobile.PocketOutlook.Appointment()
        aAppointment.Subject = Subject
        ' With MinutesToAddToAppointment at -5, a call at 10:00 is logged at 9:55.
        aAppointment.Start = Date.Now().AddMinutes(MinutesToAddToAppointment)
        aAppointment.Duration = TS
        aAppointment.Categories = "Call Firewall"
        aAppointment.ReminderSet = False
        If Me.CheckBox10.Checked Then If MsgBox(aAppointment.Subject & ": Add as Appointment ?", vbYesNo, "Call Firewall") = vbNo Then Exit Sub
        Try
            OS.Appointments.Items.Add(aAppointment)
        Catch ex As Exception
            MsgBox("Could not add appointment.", vbInformation, "Error")
        End Try
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim FormA As FormAbout = New FormAbout()
        FormA.ShowDialog()
    End Sub

#Region " API's "
    ' Minimise mine.
    Private Declare Function ShowWindow Lib "coredll.dll" Alias "ShowWindow" ( _
                                ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    Public Const SW_MINIMIZE As Integer = 6

#End Region
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' Copies the controls into the single settings row, then writes the whole DataSet, lists
        ' included, without schema. Changes made in the list dialogs reach disk only here.
        Dim MyRow As DataRow = DS.Tables("Settings").Rows(0)
        MyRow("Mode") = Me.ComboBox1.SelectedIndex
        MyRow("Unknown") = Me.CheckBox4.Checked
        MyRow("ReplySMS") = Me.CheckBox1.Checked
        MyRow("SMS") = Me.TB1.Text
        MyRow("AskMe") = Me.CheckBox2.Checked
        MyRow("Calendar1") = Me.CheckBox5.Checked
        MyRow("Calendar2") = Me.CheckBox6.Checked
        MyRow("Calendar3") = Me.CheckBox8.Checked
        MyRow("RunningProgram") = Me.CheckBox3.Checked
        MyRow("SMSFilter") = Me.CheckBox7.Checked
        MyRow("MinutesToAddToAppointment") = MinutesToAddToAppointment
        MyRow("CallBarring") = Me.CheckBox9.Checked
        MyRow("AskMe2") = Me.CheckBox10.Checked
        Try
            DS.WriteXml("\CallFirewall.xml", XmlWriteMode.IgnoreSchema)
        Catch ex As Exception
            MsgBox("Could not save.", MsgBoxStyle.Information, Me.Text)
        End Try
        ' Here I minimise mine.
        ShowWindow(Me.Handle(), SW_MINIMIZE)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' The dialog gets the live WhiteListNumbers table from DS, so its changes persist only
        ' when saved.
        Dim FormA As FormAddNumbers = New FormAddNumbers(DS.Tables("WhiteListNumbers"), "White List")
        FormA.ShowDialog()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim FormA As FormBlackListOptions = New FormBlackListOptions()
        FormA.ShowDialog()
    End Sub

    Private Sub CheckBox3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckStateChanged
        If CheckBox3.Checked Then
            ' Load setting this box also runs this handler, so the saved choice restores the
            ' caption.
            Me.Text = ""
        Else
            Me.Text = "Call Firewall"
        End If
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Application.Exit()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' Same live-table pattern, applied to the list BuildMessageInterception reads by index 4.
        Dim FormA As FormAddNumbers = New FormAddNumbers(DS.Tables("SMSBlackList"), "SMS Black List Options")
        FormA.ShowDialog()
        ' Rebuilt so the interceptors reflect the edited list, while the SMS filter is on.
        If CheckBox7.Checked Then Call BuildMessageInterception()
    End Sub

    Private Sub CheckBox7_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckStateChanged
        ' Turning the filter on builds interceptors from the current list; turning it off disposes
        ' them all, so messages are no longer intercepted.
        If CheckBox7.Checked Then
            Call BuildMessageInterception()
        Else
            Dim m1 As MessageInterception.MessageInterceptor
            For Each m1 In MsgInterceptionArraylist
                m1.Dispose()
            Next
            MsgInterceptionArraylist.Clear()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Here I minimise mine.
        ShowWindow(Me.Handle(), SW_MINIMIZE)
        ' Disabling the timer makes the minimise happen once rather than on every tick.
        Timer1.Enabled = False
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim FormA As FormMsgLog = New FormMsgLog()
        FormA.ShowDialog()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' The current value is offered as the default. A change applies to later appointments at
        ' once but is saved only by the save menu.
        Dim value As String = InputBox("Enter no. of minutes to add / subtract to Appointment Time.", _
        "Appointment Time Setting", MinutesToAddToAppointment.ToString())
        value = value.Trim
        Try
            ' " -10 " parses to -10. Text that doesn't parse, including the empty result of a
            ' cancelled box, keeps the old value.
            MinutesToAddToAppointment = Int32.Parse(value)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        ' The dialog gets the live CallBarringList table that PhoneOutgoingDialing checks on each
        ' dial.
        Dim FormA As FormAddNumbers = New FormAddNumbers(DS.Tables("CallBarringList"), "Call Barring List")
        FormA.ShowDialog()
    End Sub
End Class

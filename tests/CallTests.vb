Imports System.Xml.Linq

Public Class CallTests
    ''' <summary>
    ''' Each case gives Mode as the ComboBox1 index, the caller's number, the contact name, and
    ''' whether the call should be ended. 07112223 is one digit longer than the listed 0711222 and
    ''' still gets through, so a listed number must match whole.
    ''' </summary>
    <Theory>
    <InlineData(0, "0900123", "", False)>
    <InlineData(1, "0900123", "", True)>
    <InlineData(1, "0711222", "", True)>
    <InlineData(1, "07112223", "", False)>
    <InlineData(2, "0700111", "Ann Lee", False)>
    <InlineData(2, "0700222", "", True)>
    <InlineData(3, "0700111", "", False)>
    <InlineData(3, "0700112", "", True)>
    <InlineData(4, "0700111", "Ann Lee", True)>
    Public Sub EachModeEndsRepliesToAndLogsTheCallsItRejects(ByVal Mode As Integer, ByVal Number As String, ByVal Name As String, ByVal Rejected As Boolean)
        Using F As FormMain1 = Firewall.Start()
            F.ComboBox1.SelectedIndex = Mode
            ' CheckBox1 with the text Busy turns the reply on, and CheckBox5 with CheckBox6 make
            ' both accepted and rejected calls logged, as the assertions below expect.
            F.CheckBox1.Checked = True
            F.TB1.Text = "Busy"
            F.CheckBox5.Checked = True
            F.CheckBox6.Checked = True
            ' Black List: 0900 as a pattern, 0711222 as a number; White List: 0700111.
            FormMain1.DS.Tables("BlackListPatterns").Rows.Add("0900")
            FormMain1.DS.Tables("BlackListNumbers").Rows.Add("0711222")
            FormMain1.DS.Tables("WhiteListNumbers").Rows.Add("0700111")

            Assert.Equal(Rejected, Rejects(Number, Name))
            If Rejected Then
                ' The reply is TB1's text, then one word and a fixed closing sentence, and only
                ' rejected callers get it.
                Assert.Matches("SMS to " & Number & ": Busy - \S+ Call Firewall Generated SMS\.", Printed())
            Else
                Assert.DoesNotContain("SMS to", Printed())
            End If
            ' One appointment per call, and its parentheses stay empty even in the Ann Lee case.
            Assert.Equal({"Call from :" & Number & " () " & If(Rejected, "Rejected", "Accepted")}, Subjects())
        End Using
    End Sub

    <Fact>
    Public Sub APrivateNumberIsRejectedOnlyWhenAskedAndGetsNoReply()
        Using F As FormMain1 = Firewall.Start()
            F.ComboBox1.SelectedIndex = 3
            F.CheckBox1.Checked = True
            F.TB1.Text = "Busy"
            F.CheckBox5.Checked = True
            F.CheckBox6.Checked = True
            ' Mode 3 admits only white-listed numbers, yet a call without a number passes until
            ' CheckBox4 is checked.
            Assert.False(Rejects(""))
            F.CheckBox4.Checked = True
            Assert.True(Rejects(""))
            Assert.DoesNotContain("SMS to", Printed())
            Assert.Equal({"Call from :Unknown () Accepted", "Call from :Unknown () Rejected"}, Subjects())
        End Using
        ' The older main window's Accept All Calls takes a private number too.
        Phone.Reset()
        Using Old As New FormMain()
            Old.Show()
            Assert.False(Rejects(""))
        End Using
    End Sub

    <Fact>
    Public Sub RepliesAndAppointmentsFollowTheirSwitchesAndAnswers()
        Using F As FormMain1 = Firewall.Start()
            F.ComboBox1.SelectedIndex = 4
            F.CheckBox1.Checked = True
            F.TB1.Text = "  "
            ' With a blank TB1, mode 4 still ends the call but sends no reply, and with no logging
            ' switch on, nothing is logged.
            Assert.True(Rejects("0700111"))
            Assert.DoesNotContain("SMS to", Printed())
            Assert.Empty(Subjects())

            F.TB1.Text = "Busy"
            F.CheckBox2.Checked = True
            ' Answer is queued before the ring because the question box blocks inside the ring's
            ' handling until the timer presses a button.
            Answer("No")
            Rejects("0700111")
            Assert.DoesNotContain("SMS to", Printed())
            Answer("Yes")
            Rejects("0700222")
            Assert.Contains("SMS to 0700222: Busy", Printed())

            F.CheckBox2.Checked = False
            ' CheckBox10 asks before logging a rejected call: No leaves the calendar empty, and
            ' Yes logs only 0700444.
            F.CheckBox6.Checked = True
            F.CheckBox10.Checked = True
            Answer("No")
            Rejects("0700333")
            Assert.Empty(Subjects())
            Answer("Yes")
            Rejects("0700444")
            Assert.Equal({"Call from :0700444 () Rejected"}, Subjects())
        End Using
    End Sub

    <Fact>
    Public Sub CallBarringEndsOnlyTheListedNumbersWhileEnabled()
        Using F As FormMain1 = Firewall.Start()
            FormMain1.DS.Tables("CallBarringList").Rows.Add("0900555")
            ' The number is listed, but CheckBox9 is off, so the dial goes through.
            Assert.False(Bars("0900555"))
            F.CheckBox9.Checked = True
            Assert.True(Bars("0900555"))
            Assert.False(Bars("0700111"))
        End Using
    End Sub

    <Fact>
    Public Sub AnOutgoingCallIsLoggedAtTheSetMinuteOffset()
        Using F As FormMain1 = Firewall.Start()
            F.CheckBox8.Checked = True
            ' MenuItem12 opens an input box for the minutes offset, and -15 should put the
            ' appointment's start about a quarter hour before now.
            Answer("OK", "-15")
            F.MenuItem12.PerformClick()
            ' Input that is not a number keeps the offset.
            Answer("OK", "soon")
            F.MenuItem12.PerformClick()

            Bars("0700111")
            ' Setting property 80 after the dial makes the outgoing-call appointment appear at
            ' once.
            Phone.Input("80 True")
            Dim Logged As XElement = Assert.Single(Appointments())
            Assert.Equal("OutGoing Call :0700111", Logged.Attribute("Subject").Value)
            Dim Offset As Double = (CDate(Logged.Attribute("Start").Value) - Date.Now).TotalMinutes
            Assert.InRange(Offset, -16, -14)

            ' The end of an incoming call is not an outgoing one.
            Rejects("0700222")
            Phone.Input("80 False")
            Assert.Single(Appointments())
        End Using
    End Sub
End Class

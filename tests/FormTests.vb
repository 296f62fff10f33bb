Imports System.IO

Public Class FormTests
    <Fact>
    Public Sub StartsOnDefaultsThenSaveKeepsModeReplyAndLists()
        ' Start resets the phone and captures output, and the settings file is then deleted so the
        ' next FormMain1 loads without one.
        Firewall.Start().Dispose()
        File.Delete("\CallFirewall.xml")
        Dim Told As String = Nothing
        ' This is registered before Show because the message about the missing file blocks Show,
        ' and the handler keeps its caption and closes it.
        WhenDialog(Of Form)(Sub(Message)
                                Told = Message.Text
                                Message.Close()
                            End Sub)
        Using F As New FormMain1()
            F.Show()
            Assert.Equal("Call Firewall", Told)
            ' With no file, the form falls back to mode 0 and still builds the message log table.
            Assert.Equal(0, F.ComboBox1.SelectedIndex)
            Assert.NotNull(Main.DumpMsgTable)

            F.ComboBox1.SelectedIndex = 3
            F.TB1.Text = "Busy"
            FormMain1.DS.Tables("WhiteListNumbers").Rows.Add("0700111")
            ' MenuItem5 writes the mode, the reply text and the lists to the settings file.
            F.MenuItem5.PerformClick()
        End Using
        Using F As New FormMain1()
            F.Show()
            Assert.Equal(3, F.ComboBox1.SelectedIndex)
            Assert.Equal("Busy", F.TB1.Text)
            ' Reloading the saved file gives a single Settings row, not a second one appended.
            Assert.Equal(1, FormMain1.DS.Tables("Settings").Rows.Count)
            Assert.Equal({"0700111"}, FormMain1.DS.Tables("WhiteListNumbers").Rows.Cast(Of DataRow).Select(Function(R) R(0)))
        End Using
    End Sub

    <Fact>
    Public Sub BlackListNumbersAddedDeletedAndPickedFromContactsAreScreened()
        Using F As FormMain1 = Firewall.Start("<Contact FirstName=""Ann"" LastName=""Lee"" MobileTelephoneNumber=""0711333"" />")
            F.ComboBox1.SelectedIndex = 1
            ' Each WhenDialog is queued before the click that opens its dialog, since that click
            ' waits in ShowDialog until the dialog closes. The nesting follows the order in which
            ' the dialogs open: options, then numbers, then contacts.
            WhenDialog(Of FormBlackListOptions)(
                Sub(Options)
                    WhenDialog(Of FormAddNumbers)(
                        Sub(Numbers)
                            Numbers.TB1.Text = "0711111"
                            Numbers.MenuItem3.PerformClick()
                            Numbers.TB1.Text = "0711222"
                            Numbers.MenuItem3.PerformClick()
                            ' The rows are 0711111 and then 0711222, so index 1 deletes 0711222.
                            Numbers.LB.SelectedIndex = 1
                            Numbers.MenuItem4.PerformClick()
                            WhenDialog(Of FormContacts)(
                                Sub(Contacts)
                                    Contacts.LV.Items(0).Checked = True
                                    ' FormAddNumbers takes sub item 2 of the checked contact,
                                    ' which here is Ann Lee's mobile number, 0711333.
                                    Contacts.MenuItem2.PerformClick()
                                End Sub)
                            Numbers.MenuItem5.PerformClick()
                            Numbers.MenuItem1.PerformClick()
                        End Sub)
                    Options.Button2.PerformClick()
                    Options.MenuItem1.PerformClick()
                End Sub)
            F.MenuItem3.PerformClick()

            ' Mode 1 now ends the typed number and the picked number, but not the deleted one.
            Assert.True(Rejects("0711111"))
            Assert.False(Rejects("0711222"))
            Assert.True(Rejects("0711333"))
        End Using
    End Sub

    <Fact>
    Public Sub SmsFromTheSmsBlackListIsKeptInTheLogInsteadOfDelivered()
        Using F As FormMain1 = Firewall.Start()
            ' CheckBox7 turns on the SMS filter, and MenuItem9 then opens the SMS black list,
            ' where 0800 is added.
            F.CheckBox7.CheckState = CheckState.Checked
            WhenDialog(Of FormAddNumbers)(Sub(Numbers)
                                              Numbers.TB1.Text = "0800"
                                              Numbers.MenuItem3.PerformClick()
                                              Numbers.Close()
                                          End Sub)
            F.MenuItem9.PerformClick()

            Phone.Input("sms 0800555 win a prize")
            Phone.Input("sms 0700111 see you")
            ' The sender 0800555 contains the listed 0800, so that SMS is kept from the inbox and
            ' never printed, while the other SMS arrives.
            Assert.DoesNotContain("0800555", Printed())
            Assert.Contains("SMS from 0700111: see you", Printed())
            Dim Shown As String() = Nothing
            WhenDialog(Of FormMsgLog)(Sub(Log)
                                          Shown = Log.LV.Items.Cast(Of ListViewItem).Select(Function(I) I.Text & " " & I.SubItems(1).Text).ToArray()
                                          Log.Close()
                                      End Sub)
            F.MenuItem11.PerformClick()
            ' The log item's text is the sender behind a colon, followed here by the message.
            Assert.Equal({":0800555 win a prize"}, Shown)

            F.CheckBox7.CheckState = CheckState.Unchecked
            ' Editing the list while the filter is off leaves it off.
            WhenDialog(Of FormAddNumbers)(Sub(Numbers) Numbers.Close())
            F.MenuItem9.PerformClick()
            Phone.Input("sms 0800555 last chance")
            Assert.Contains("SMS from 0800555: last chance", Printed())
            ' The later SMS is delivered and not logged, so the log still has one row.
            Assert.Equal(1, Main.DumpMsgTable.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub HidingFromRunningProgramsEmptiesTheCaption()
        Using F As FormMain1 = Firewall.Start()
            F.CheckBox3.CheckState = CheckState.Checked
            ' Checking CheckBox3 empties the caption, and unchecking it restores the title.
            Assert.Equal("", F.Text)
            F.CheckBox3.CheckState = CheckState.Unchecked
            Assert.Equal("Call Firewall", F.Text)
        End Using
    End Sub
End Class

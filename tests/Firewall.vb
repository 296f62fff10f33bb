Imports System.IO
Imports System.Xml.Linq
Imports Microsoft.WindowsMobile.Status

''' <summary>Starts the firewall as Sub Main does, and drives the phone stand-in as a user would.</summary>
Friend Module Firewall
    Private Output As StringWriter

    ''' <summary>FormMain1, shown, on a phone just switched on, with default settings, empty lists, no
    ''' calendar, and Contacts as the contacts (Outlook.xml elements).</summary>
    Function Start(Optional ByVal Contacts As String = "") As FormMain1
        Phone.Reset()
        File.WriteAllText("\CallFirewall.xml", "<NewDataSet><Settings><Mode>0</Mode><Unknown>false</Unknown>" &
            "<ReplySMS>false</ReplySMS><SMS></SMS><AskMe>false</AskMe><Calendar1>false</Calendar1>" &
            "<Calendar2>false</Calendar2><Calendar3>false</Calendar3><RunningProgram>false</RunningProgram>" &
            "<SMSFilter>false</SMSFilter><MinutesToAddToAppointment>0</MinutesToAddToAppointment>" &
            "<CallBarring>false</CallBarring><AskMe2>false</AskMe2></Settings></NewDataSet>")
        File.WriteAllText("Outlook.xml", "<Outlook>" & Contacts & "</Outlook>")
        Output = New StringWriter()
        Console.SetOut(Output)
        Dim F As New FormMain1()
        F.Show()
        Return F
    End Function

    ''' <summary>What the phone printed since Start.</summary>
    Function Printed() As String
        Return Output.ToString()
    End Function

    ''' <summary>The calendar's appointments, as Outlook.xml holds them.</summary>
    Function Appointments() As List(Of XElement)
        Return XElement.Load("Outlook.xml").Elements("Appointment").ToList()
    End Function

    Function Subjects() As String()
        Return Appointments().Select(Function(A) A.Attribute("Subject").Value).ToArray()
    End Function

    ''' <summary>Rings from Number ("" for a private number), the caller's contact name being Name
    ''' ("" for none); True when the firewall ended the call.</summary>
    Function Rejects(ByVal Number As String, Optional ByVal Name As String = "") As Boolean
        Phone.Input("73 False")
        Phone.Input("101 " & Name)
        Phone.Input("103 " & Number)
        Phone.Input("73 True")
        Return Not CBool(SystemState.GetValue(CType(73, SystemProperty)))
    End Function

    ''' <summary>Dials Number; True when the firewall ended the call.</summary>
    Function Bars(ByVal Number As String) As Boolean
        Phone.Input("74 False")
        Phone.Input("111 " & Number)
        Phone.Input("74 True")
        Return Not CBool(SystemState.GetValue(CType(74, SystemProperty)))
    End Function

    ''' <summary>Hands the next dialog of type T that the program shows to Work, once it is up.</summary>
    Sub WhenDialog(Of T As Form)(ByVal Work As Action(Of T))
        Dim Clock As New Timer With {.Interval = 100}
        AddHandler Clock.Tick, Sub()
                                   Dim Dialog As T = Application.OpenForms.OfType(Of T).LastOrDefault(Function(F) F.Modal AndAlso F.Visible)
                                   If Dialog Is Nothing Then Exit Sub
                                   Clock.Dispose()
                                   Work(Dialog)
                               End Sub
        Clock.Start()
    End Sub

    ''' <summary>Answers the next message or input box: types Text, if any, and presses Button.</summary>
    Sub Answer(ByVal Button As String, Optional ByVal Text As String = Nothing)
        WhenDialog(Of Form)(Sub(Dialog)
                                Dim Controls As Control() = Dialog.Controls.Cast(Of Control).ToArray()
                                If Text IsNot Nothing Then Controls.OfType(Of TextBox).First().Text = Text
                                Controls.OfType(Of Button).First(Function(B) B.Text = Button).PerformClick()
                            End Sub)
    End Sub
End Module

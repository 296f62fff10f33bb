Module Main
    ''' <summary>
    ''' The SMS that the SMS filter intercepted since the program started: From, Message, Date.
    ''' FormMain1.MessageRecd fills it and FormMsgLog shows it.
    ''' </summary>
    Public DumpMsgTable As DataTable

    Public Sub CreateLogTable()
        DumpMsgTable = New DataTable("MsgLog")
        DumpMsgTable.Columns.Add("From", GetType(String))
        DumpMsgTable.Columns.Add("Message", GetType(String))
        DumpMsgTable.Columns.Add("Date", GetType(Date))
    End Sub

    Public Sub Main()
        Application.Run(New FormMain1())
    End Sub
End Module

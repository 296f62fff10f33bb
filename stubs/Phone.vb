' Stand-in for the phone itself: not a real device. It keeps the phone's system properties, reads
' the phone's events from standard input, delivers SMS to the message interceptors, and answers
' the End key and ShowWindow calls that coredll.dll (coredll.c) hands over.
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.WindowsMobile.Status
Imports Microsoft.WindowsMobile.PocketOutlook
Imports Microsoft.WindowsMobile.PocketOutlook.MessageInterception

Public Module Phone
    Private ReadOnly Values As New Dictionary(Of Integer, String)
    Private ReadOnly States As New List(Of SystemState)
    Private ReadOnly Interceptors As New List(Of MessageInterceptor)
    Private Reader As Thread

    Private Delegate Sub PhoneCall(ByVal Kind As Integer, ByVal Handle As IntPtr, ByVal Value As Integer)
    ' Kept here so that the collector never frees what coredll.dll calls back.
    Private ReadOnly Callback As PhoneCall = AddressOf Answer
    Private Declare Sub RegisterPhone Lib "coredll.dll" (ByVal Callback As PhoneCall)

    ''' <summary>One event of the phone: "&lt;property number&gt; &lt;value&gt;" sets that property (an empty
    ''' value clears it); "sms &lt;sender&gt; &lt;text&gt;" delivers an SMS.</summary>
    Public Sub Input(ByVal Line As String)
        Dim Parts() As String = Line.Trim.Split(New Char() {" "c}, 2)
        Dim Rest As String = If(Parts.Length > 1, Parts(1).Trim, "")
        If Parts(0) = "sms" Then
            Dim Sms() As String = Rest.Split(New Char() {" "c}, 2)
            Deliver(New SmsMessage(Sms(0), If(Sms.Length > 1, Sms(1), "")))
        Else
            SetValue(CInt(Parts(0)), If(Rest.Length > 0, Rest, Nothing))
        End If
    End Sub

    ''' <summary>Forgets every property, SystemState and interceptor, as a phone that was just switched on.</summary>
    Public Sub Reset()
        SyncLock Values
            Values.Clear()
            States.Clear()
            Interceptors.Clear()
        End SyncLock
    End Sub

    Friend Function GetValue(ByVal Number As Integer) As String
        SyncLock Values
            Dim Value As String = Nothing
            Values.TryGetValue(Number, Value)
            Return Value
        End SyncLock
    End Function

    Private Sub SetValue(ByVal Number As Integer, ByVal Value As String)
        Dim Watching As New List(Of SystemState)
        SyncLock Values
            If String.Equals(GetValue(Number), Value) Then Exit Sub
            Values.Remove(Number)
            If Value IsNot Nothing Then Values.Add(Number, Value)
            Watching.AddRange(States.FindAll(Function(S) S.Number = Number))
        End SyncLock
        For Each State As SystemState In Watching
            State.Raise()
        Next
    End Sub

    Friend Sub Watch(ByVal State As SystemState)
        SyncLock Values
            States.Add(State)
            If Reader IsNot Nothing Then Exit Sub
            RegisterPhone(Callback)
            Reader = New Thread(AddressOf ReadInput)
            Reader.IsBackground = True
            Reader.Start()
        End SyncLock
    End Sub

    Friend Sub Intercept(ByVal Interceptor As MessageInterceptor, ByVal Live As Boolean)
        SyncLock Values
            Interceptors.Remove(Interceptor)
            If Live Then Interceptors.Add(Interceptor)
        End SyncLock
    End Sub

    ''' <summary>Runs Work on the thread that owns Context, or here when there is none or this is it.</summary>
    Friend Sub OnOwnerThread(ByVal Context As SynchronizationContext, ByVal Owner As Thread, ByVal Work As SendOrPostCallback)
        If Context Is Nothing OrElse Thread.CurrentThread Is Owner Then
            Work(Nothing)
        Else
            Context.Send(Work, Nothing)
        End If
    End Sub

    Private Sub ReadInput()
        Dim Line As String = Console.ReadLine()
        Do Until Line Is Nothing
            Try
                Input(Line)
            Catch ex As Exception
                Console.WriteLine("Phone: cannot read """ & Line & """: " & ex.Message)
            End Try
            Line = Console.ReadLine()
        Loop
    End Sub

    Private Sub Deliver(ByVal Sms As SmsMessage)
        Dim Live As MessageInterceptor()
        SyncLock Values
            Live = Interceptors.ToArray()
        End SyncLock
        Dim Taken As Boolean = False
        For Each Interceptor As MessageInterceptor In Live
            If Interceptor.Takes(Sms) Then Taken = True
        Next
        If Not Taken Then Console.WriteLine("SMS from " & Sms.From.Address & ": " & Sms.Body)
    End Sub

    Private Function IsOn(ByVal Number As Integer) As Boolean
        Dim Value As String = GetValue(Number)
        Return Value IsNot Nothing AndAlso CBool(Value)
    End Function

    ' Kind 1 is keybd_event (Handle holds the key), kind 2 ShowWindow.
    Private Sub Answer(ByVal Kind As Integer, ByVal Handle As IntPtr, ByVal Value As Integer)
        If Kind = 1 AndAlso Handle.ToInt32() = Keys.F4 AndAlso (Value And 2) = 0 Then
            ' The End key ends a ringing or dialing call.
            If Not IsOn(73) AndAlso Not IsOn(74) Then Exit Sub
            Console.WriteLine("Phone: End key pressed, the call was ended")
            SetValue(73, "False")
            SetValue(74, "False")
        ElseIf Kind = 2 AndAlso Value = 6 Then
            Dim Window As Form = TryCast(Control.FromHandle(Handle), Form)
            If Window IsNot Nothing Then Window.WindowState = FormWindowState.Minimized
        End If
    End Sub
End Module

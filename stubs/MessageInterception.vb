' Stand-in for the phone's Microsoft.WindowsMobile.PocketOutlook.MessageInterception: not the real
' library. The phone stand-in (Phone.vb) hands each arriving SMS to the live interceptors. Only the
' values that the program passes exist: a condition always compares the sender, as "contains".
Imports System.Threading

Namespace Microsoft.WindowsMobile.PocketOutlook.MessageInterception
    Public Enum InterceptionAction
        NotifyAndDelete = 1
    End Enum

    Public Enum MessageProperty
        Sender = 2
    End Enum

    Public Enum MessagePropertyComparisonType
        Contains = 6
    End Enum

    Public Class MessageCondition
        Private ReadOnly Value As String
        Private ReadOnly CaseSensitive As Boolean

        Public Sub New(ByVal [Property] As MessageProperty, ByVal Comparison As MessagePropertyComparisonType, ByVal Value As String, ByVal CaseSensitive As Boolean)
            Me.Value = Value
            Me.CaseSensitive = CaseSensitive
        End Sub

        Friend Function Holds(ByVal Sms As SmsMessage) As Boolean
            Return Sms.From.Address.IndexOf(Value, If(CaseSensitive, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)) >= 0
        End Function
    End Class

    Public Class MessageInterceptorEventArgs
        Inherits EventArgs
        Public ReadOnly Property Message As SmsMessage

        Friend Sub New(ByVal Message As SmsMessage)
            Me.Message = Message
        End Sub
    End Class

    Public Delegate Sub MessageInterceptorEventHandler(ByVal sender As Object, ByVal e As MessageInterceptorEventArgs)

    Public Class MessageInterceptor
        Implements IDisposable
        Private ReadOnly Action As InterceptionAction
        Private ReadOnly Context As SynchronizationContext
        Private ReadOnly Owner As Thread

        Public Property MessageCondition As MessageCondition
        Public Event MessageReceived As MessageInterceptorEventHandler

        Public Sub New(ByVal Action As InterceptionAction, ByVal UseFormThread As Boolean)
            Me.Action = Action
            If UseFormThread Then
                Context = SynchronizationContext.Current
                Owner = Thread.CurrentThread
            End If
            Phone.Intercept(Me, True)
        End Sub

        ''' <summary>Raises MessageReceived when the condition holds; True when the SMS is then kept from the inbox.</summary>
        Friend Function Takes(ByVal Sms As SmsMessage) As Boolean
            If Not MessageCondition.Holds(Sms) Then Return False
            Phone.OnOwnerThread(Context, Owner, Sub() RaiseEvent MessageReceived(Me, New MessageInterceptorEventArgs(Sms)))
            Return Action = InterceptionAction.NotifyAndDelete
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Phone.Intercept(Me, False)
        End Sub
    End Class
End Namespace

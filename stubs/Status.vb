' Stand-in for the phone's Microsoft.WindowsMobile.Status: not the real library. The values live in
' the phone stand-in (Phone.vb), which raises Changed when one of them changes.
Imports System.Threading

Namespace Microsoft.WindowsMobile.Status
    Public Enum SystemProperty
        PhoneIncomingCallerContactName = 101
        PhoneIncomingCallerNumber = 103
    End Enum

    Public Class ChangeEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub ChangeEventHandler(ByVal sender As Object, ByVal args As ChangeEventArgs)

    Public Class SystemState
        Friend ReadOnly Number As Integer
        ' Changed is raised on the thread that made this SystemState.
        Private ReadOnly Context As SynchronizationContext = SynchronizationContext.Current
        Private ReadOnly Owner As Thread = Thread.CurrentThread

        Public Event Changed As ChangeEventHandler

        Public Sub New(ByVal [Property] As SystemProperty)
            Number = [Property]
            Phone.Watch(Me)
        End Sub

        ''' <summary>The property's value, or Nothing when it is not set.</summary>
        Public Shared Function GetValue(ByVal [Property] As SystemProperty) As Object
            Return Phone.GetValue([Property])
        End Function

        Friend Sub Raise()
            Phone.OnOwnerThread(Context, Owner, Sub() RaiseEvent Changed(Me, New ChangeEventArgs()))
        End Sub
    End Class
End Namespace

' Stand-in for the phone's Microsoft.WindowsMobile.PocketOutlook: not the real library. Contacts and
' appointments live in one file, Outlook.xml in the working folder, read anew at each use:
' <Outlook><Contact FirstName="" LastName="" MobileTelephoneNumber="" BusinessTelephoneNumber=""
' HomeTelephoneNumber="" /><Appointment ... /></Outlook>. An SMS that is sent is printed.
Imports System.IO
Imports System.Xml.Linq

Namespace Microsoft.WindowsMobile.PocketOutlook
    Public Class OutlookSession
        Implements IDisposable
        Friend Const FileName As String = "Outlook.xml"

        Public ReadOnly Property Contacts As New ContactFolder
        Public ReadOnly Property Appointments As New AppointmentFolder

        Friend Shared Function Load() As XElement
            If File.Exists(FileName) Then Return XElement.Load(FileName)
            Return New XElement("Outlook")
        End Function

        ' Nothing is held open between calls.
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ContactFolder
        ''' <summary>
        ''' This stub reads Outlook.xml anew on each access and returns a new List of Contact, so
        ''' changes to that list are never stored. The real ContactFolder.Items is a
        ''' ContactCollection tied to the device's contact store.
        ''' </summary>
        Public ReadOnly Property Items As List(Of Contact)
            Get
                Dim Found As New List(Of Contact)
                For Each Element As XElement In OutlookSession.Load().Elements("Contact")
                    Found.Add(New Contact(Element))
                Next
                Return Found
            End Get
        End Property
    End Class

    Public Class Contact
        Public ReadOnly Property FirstName As String
        Public ReadOnly Property LastName As String
        Public ReadOnly Property MobileTelephoneNumber As String
        Public ReadOnly Property BusinessTelephoneNumber As String
        Public ReadOnly Property HomeTelephoneNumber As String

        Friend Sub New(ByVal Element As XElement)
            FirstName = Text(Element, "FirstName")
            LastName = Text(Element, "LastName")
            MobileTelephoneNumber = Text(Element, "MobileTelephoneNumber")
            BusinessTelephoneNumber = Text(Element, "BusinessTelephoneNumber")
            HomeTelephoneNumber = Text(Element, "HomeTelephoneNumber")
        End Sub

        Private Shared Function Text(ByVal Element As XElement, ByVal Name As String) As String
            Dim Found As XAttribute = Element.Attribute(Name)
            Return If(Found Is Nothing, "", Found.Value)
        End Function
    End Class

    Public Class AppointmentFolder
        Public ReadOnly Property Items As New AppointmentCollection
    End Class

    Public Class AppointmentCollection
        Public Sub Add(ByVal Item As Appointment)
            Dim Root As XElement = OutlookSession.Load()
            Root.Add(New XElement("Appointment", New XAttribute("Subject", Item.Subject), New XAttribute("Start", Item.Start),
                New XAttribute("Duration", Item.Duration), New XAttribute("Categories", Item.Categories),
                New XAttribute("ReminderSet", Item.ReminderSet)))
            Root.Save(OutlookSession.FileName)
        End Sub
    End Class

    Public Class Appointment
        Public Property Subject As String = ""
        Public Property Start As Date
        Public Property Duration As TimeSpan
        Public Property Categories As String = ""
        Public Property ReminderSet As Boolean
    End Class

    Public Class Recipient
        Public ReadOnly Property Name As String = ""
        Public ReadOnly Property Address As String

        Public Sub New(ByVal Address As String)
            Me.Address = Address
        End Sub
    End Class

    Public Class SmsMessage
        Public ReadOnly Property [To] As New List(Of Recipient)
        Public Property Body As String = ""
        Public ReadOnly Property From As Recipient
        Public ReadOnly Property Received As Date

        Public Sub New()
        End Sub

        ' An SMS that arrives at the phone.
        Friend Sub New(ByVal Sender As String, ByVal Text As String)
            From = New Recipient(Sender)
            Body = Text
            Received = Date.Now
        End Sub

        Public Sub Send()
            For Each Address As Recipient In [To]
                Console.WriteLine("SMS to " & Address.Address & ": " & Body)
            Next
        End Sub
    End Class
End Namespace

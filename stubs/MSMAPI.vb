' Stand-in for the MSMAPI COM controls (MAPISession, MAPIMessages), which can't be had here.
' It offers only the members that frmMail calls. Send hands the composed message to the mail
' system as a standard message: System.Net.Mail writes it as an .eml file into the pickup folder
' MailPickupFolder (the folder "Mail" beside the program).
Imports System.Net.Mail

Namespace MSMAPI
    Public Class MAPISession
        Private Shared _lastSession As Integer
        Public Property SessionID As Integer

        ''' <summary>
        ''' SignOn here only hands out the next number from a shared counter, unlike the MSMAPI
        ''' control, which logs on to the mail system.
        ''' </summary>
        Public Sub SignOn()
            _lastSession += 1
            SessionID = _lastSession
        End Sub

        Public Sub SignOff()
            SessionID = 0
        End Sub
    End Class

    Public Class MAPISessionClass
        Inherits MAPISession
    End Class

    Public Class MAPIMessages
        Public Shared MailPickupFolder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Mail")

        Private ReadOnly _recipients As New List(Of String())
        Private ReadOnly _attachments As New List(Of String())

        Public Property SessionID As Integer
        Public Property MsgSubject As String = ""
        Public Property MsgNoteText As String = ""
        Public Property RecipIndex As Integer
        Public Property AttachmentIndex As Integer

        Public Property RecipAddress As String
            Get
                Return Slot(_recipients, RecipIndex)(0)
            End Get
            Set(value As String)
                Slot(_recipients, RecipIndex)(0) = value
            End Set
        End Property

        Public Property RecipType As Integer
            Get
                Return CInt(Slot(_recipients, RecipIndex)(1))
            End Get
            Set(value As Integer)
                Slot(_recipients, RecipIndex)(1) = CStr(value)
            End Set
        End Property

        Public Property AttachmentPathName As String
            Get
                Return Slot(_attachments, AttachmentIndex)(0)
            End Get
            Set(value As String)
                Slot(_attachments, AttachmentIndex)(0) = value
            End Set
        End Property

        Public Property AttachmentName As String
            Get
                Return Slot(_attachments, AttachmentIndex)(1)
            End Get
            Set(value As String)
                Slot(_attachments, AttachmentIndex)(1) = value
            End Set
        End Property

        Private Shared Function Slot(list As List(Of String()), index As Integer) As String()
            While list.Count <= index
                list.Add(New String() {"", "1"})
            End While
            Return list(index)
        End Function

        Public Sub Compose()
            _recipients.Clear()
            _attachments.Clear()
            MsgSubject = ""
            MsgNoteText = ""
            RecipIndex = 0
            AttachmentIndex = 0
        End Sub

        ''' <summary>
        ''' The dialog argument is ignored, whereas the MSMAPI control shows its compose dialog when
        ''' it is True; here the message goes straight to the pickup folder.
        ''' </summary>
        Public Sub Send(Optional dialog As Boolean = False)
            If SessionID = 0 Then Throw New InvalidOperationException("MAPI: not signed on")
            Using message As New MailMessage()
                message.From = New MailAddress(Environment.UserName & "@localhost")
                message.Subject = MsgSubject
                message.Body = MsgNoteText
                For Each recip In _recipients
                    Select Case recip(1)
                        Case "2" : message.CC.Add(recip(0))
                        Case "3"
                            message.Bcc.Add(recip(0))
                            ' The pickup file leaves Bcc out of the headers; the mail system
                            ' that takes the file still needs it.
                            message.Headers.Add("X-Receiver", recip(0))
                        Case Else : message.To.Add(recip(0))
                    End Select
                Next
                For Each att In _attachments
                    Dim attachment As New Attachment(att(0))
                    If att(1) <> "" Then attachment.Name = att(1)
                    message.Attachments.Add(attachment)
                Next
                IO.Directory.CreateDirectory(MailPickupFolder)
                Dim client As New SmtpClient()
                client.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory
                client.PickupDirectoryLocation = IO.Path.GetFullPath(MailPickupFolder)
                client.Send(message)
            End Using
        End Sub
    End Class

    Public Class MAPIMessagesClass
        Inherits MAPIMessages
    End Class
End Namespace

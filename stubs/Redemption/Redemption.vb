' Stand-in for the Outlook Redemption library: there is no Outlook or MAPI here. A profile is a
' folder of that name under the user's local application data; Send writes the mail as an .eml
' file into the profile's Outbox folder, and MAPIUtils.DeliverNow moves the Outbox into Sent Items.
Imports System.Net.Mail
Imports System.Runtime.InteropServices

Public Enum rdoDefaultFolders
  olFolderOutbox = 4
End Enum

Public Enum rdoMailRecipientType
  olTo = 1
  olCC = 2
  olBCC = 3
End Enum

Public Class RDOSession

  ''' <summary>The profile folder of the last logon, which MAPIUtils delivers.</summary>
  Friend Shared LastProfile As String

  Private _profile As String

  Public ReadOnly Property Version As String
    Get
      Return GetType(RDOSession).Assembly.GetName.Version.ToString
    End Get
  End Property

  Public Sub Logon(Optional ProfileName As String = "")
    Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), ProfileName)
    If ProfileName.Length = 0 OrElse Not Directory.Exists(folder) Then
      Throw New COMException($"MAPI_E_LOGON_FAILED: no profile named ""{ProfileName}""", &H80040111)
    End If
    _profile = folder
    LastProfile = folder
  End Sub

  Public ReadOnly Property LoggedOn As Boolean
    Get
      Return _profile IsNot Nothing
    End Get
  End Property

  Public Sub Logoff()
    _profile = Nothing
  End Sub

  Public Function GetDefaultFolder(FolderType As rdoDefaultFolders) As RDOFolder
    Return New RDOFolder(Path.Combine(_profile, "Outbox"))
  End Function

End Class

Public Class RDOFolder

  Friend Sub New(folder As String)
    Items = New RDOItems(folder)
  End Sub

  Public ReadOnly Property Items As RDOItems

End Class

Public Class RDOItems

  Private ReadOnly _folder As String

  Friend Sub New(folder As String)
    _folder = folder
  End Sub

  Public Function Add() As RDOMail
    Return New RDOMail(_folder)
  End Function

End Class

Public Class RDOMail

  Private ReadOnly _folder As String
  Private ReadOnly _message As New MailMessage

  Friend Sub New(folder As String)
    _folder = folder
    Recipients = New RDORecipients(_message)
    Attachments = New RDOAttachments(_message)
  End Sub

  Public Property Subject As String

  ''' <summary>2 HTML, 3 rich text.</summary>
  Public Property BodyFormat As Integer

  Public Property RTFBody As String

  Public Property HTMLBody As String

  ''' <summary>0 low, 1 normal, 2 high.</summary>
  Public Property Importance As Integer = 1

  Public ReadOnly Property Recipients As RDORecipients

  Public ReadOnly Property Attachments As RDOAttachments

  ''' <summary>The mail is kept until Send writes it.</summary>
  Public Sub Save()
  End Sub

  Public Sub Send()
    Directory.CreateDirectory(_folder)
    _message.From = New MailAddress(Environment.UserName & "@localhost")
    _message.Subject = Subject
    If BodyFormat = 3 Then
      _message.Body = ""
      _message.AlternateViews.Add(AlternateView.CreateAlternateViewFromString(If(RTFBody, ""), Nothing, "text/rtf"))
    Else
      _message.Body = HTMLBody
      _message.IsBodyHtml = True
    End If
    _message.Priority = If(Importance = 0, MailPriority.Low, If(Importance = 2, MailPriority.High, MailPriority.Normal))
    If _message.Bcc.Count > 0 Then _message.Headers("Bcc") = String.Join(", ", _message.Bcc.Select(Function(a) a.Address))
    Using client As New SmtpClient With {.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, .PickupDirectoryLocation = _folder}
      client.Send(_message)
    End Using
    _message.Dispose()
  End Sub

End Class

Public Class RDORecipients

  Private ReadOnly _message As MailMessage

  Friend Sub New(message As MailMessage)
    _message = message
  End Sub

  Public Sub AddEx(Name As String, Address As String, AddressType As String, Type As rdoMailRecipientType)
    Dim recipient As New MailAddress(Address, Name)
    Select Case Type
      Case rdoMailRecipientType.olCC : _message.CC.Add(recipient)
      Case rdoMailRecipientType.olBCC : _message.Bcc.Add(recipient)
      Case Else : _message.To.Add(recipient)
    End Select
  End Sub

End Class

Public Class RDOAttachments

  Private ReadOnly _message As MailMessage

  Friend Sub New(message As MailMessage)
    _message = message
  End Sub

  Public Function Add(Source As String) As RDOAttachment
    Dim attachment As New Attachment(Source)
    _message.Attachments.Add(attachment)
    Return New RDOAttachment(attachment)
  End Function

End Class

Public Class RDOAttachment

  Private ReadOnly _attachment As Attachment

  Friend Sub New(attachment As Attachment)
    _attachment = attachment
  End Sub

  Public Property ContentID As String
    Get
      Return _attachment.ContentId
    End Get
    Set(value As String)
      _attachment.ContentId = value
    End Set
  End Property

End Class

Public Class MAPIUtils

  ''' <summary>Moves every mail of the last profile's Outbox into its Sent Items.</summary>
  Public Sub DeliverNow(Optional Flags As Integer = 0, Optional ParentWndHandle As Integer = 0)
    If RDOSession.LastProfile Is Nothing Then Return
    Dim outbox = Path.Combine(RDOSession.LastProfile, "Outbox")
    Dim sent = Path.Combine(RDOSession.LastProfile, "Sent Items")
    If Not Directory.Exists(outbox) Then Return
    Directory.CreateDirectory(sent)
    For Each file In Directory.GetFiles(outbox, "*.eml")
      IO.File.Move(file, Path.Combine(sent, Path.GetFileName(file)))
    Next
  End Sub

End Class

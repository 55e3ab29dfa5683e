Namespace Core.Diagnostics.Log

  ''' <summary>How much a log passes on: Error only, up to Debug for everything.</summary>
  Public Enum Levels
    [Error] = 1
    Information = 2
    Debug = 3
  End Enum

  Public Enum Types
    Debug
    Information
    Warning
    [Error]
    SubError
  End Enum

  ''' <summary>A log message: lines of text, separated by vbLf.</summary>
  Public Class Message

    Private ReadOnly _lines As New List(Of String)

    Public Sub New(text As String)
      Append(text)
    End Sub

    Public Sub New(key As String, value As String)
      Append(key, value)
    End Sub

    Public Function Append(key As String, value As String) As Message
      Return Append(key & ": " & value)
    End Function

    Public Function Append(text As String) As Message
      _lines.Add(text)
      Return Me
    End Function

    Public Overrides Function ToString() As String
      Return String.Join(vbLf, _lines)
    End Function

  End Class

  ''' <summary>The base of every log.</summary>
  Public MustInherit Class Log

    Public Sub Debug(message As Message)
      Write(message, Types.Debug, Levels.Debug)
    End Sub

    Public Sub Information(message As Message)
      Write(message, Types.Information, Levels.Information)
    End Sub

    Public Sub [Error](message As Message, Optional exception As Exception = Nothing)
      If exception IsNot Nothing Then message.Append("exception", exception.Message)
      Write(message, Types.Error, Levels.Error)
    End Sub

    Protected Friend MustOverride Sub Write(message As Message, type As Types, level As Levels)

  End Class

  Public Class ConsoleLog
    Inherits Log

    Protected Friend Overrides Sub Write(message As Message, type As Types, level As Levels)
      Console.WriteLine("{0:yyyy-MM-dd HH:mm:ss} [{1}] {2}", Date.Now, type, message.ToString.Replace(vbLf, System.Environment.NewLine & "    "))
    End Sub

  End Class

  ''' <summary>Hands each message on to every log it holds.</summary>
  Public Class Pool
    Inherits Log

    Private ReadOnly _logs As New List(Of Log)

    Public Sub New(logs As IEnumerable(Of Log))
      _logs.AddRange(logs)
    End Sub

    Public Sub Add(log As Log)
      _logs.Add(log)
    End Sub

    Protected Friend Overrides Sub Write(message As Message, type As Types, level As Levels)
      For Each log In _logs
        log.Write(message, type, level)
      Next
    End Sub

  End Class

  ''' <summary>Raises NewMessage for each message at or below its level.</summary>
  Public Class WithEventsLog
    Inherits Log

    Private ReadOnly _level As Levels

    Public Event NewMessage(message As String, type As Types, level As Levels)

    Public Sub New(level As Levels)
      _level = level
    End Sub

    Protected Friend Overrides Sub Write(message As Message, type As Types, level As Levels)
      If level <= _level Then RaiseEvent NewMessage(message.ToString, type, level)
    End Sub

  End Class

  ''' <summary>Posts each message to a Slack incoming webhook.</summary>
  Public Class SlackLog
    Inherits Log

    Private ReadOnly _webhookUrl As String

    Public Property Username As String
    Public Property Title As String

    Public Sub New(webhookUrl As String)
      _webhookUrl = webhookUrl
    End Sub

    Protected Friend Overrides Sub Write(message As Message, type As Types, level As Levels)
      Dim text = If(String.IsNullOrEmpty(Title), "", "*" & Title & "*" & vbLf) & message.ToString
      Dim body = New Web.Script.Serialization.JavaScriptSerializer().Serialize(New Dictionary(Of String, String) From {{"username", Username}, {"text", text}})
      Try
        Using client As New Net.WebClient
          client.Headers(Net.HttpRequestHeader.ContentType) = "application/json"
          client.UploadString(_webhookUrl, body)
        End Using
      Catch ex As Exception
        Console.Error.WriteLine("Slack: " & ex.Message)
      End Try
    End Sub

  End Class

End Namespace

<Collection("Servers")>
Public Class MailClientTests

  Private Const Folder = "003_LorvidorConceptToolsMailClient/src"
  Private Const Exe = "LorvidorConceptToolsMailClient.exe"
  Private ReadOnly _servers As Servers
  Private ReadOnly _home As String
  Private ReadOnly _database As String = "mail_" & Guid.NewGuid.ToString("N")

  Public Sub New(servers As Servers)
    _servers = servers
    _home = Path.Combine(servers.Work, Guid.NewGuid.ToString("N"))
    Directory.CreateDirectory(Path.Combine(_home, "Outlook"))
    _servers.Sql(_database, File.ReadAllText(Path.Combine(servers.Root, Folder, "Schema.sql")))
  End Sub

  ''' <summary>Queues an HTML mail, or a rich text one where rtf is given.</summary>
  Private Function Mail(state As Integer, Optional user As String = "mario", Optional rtf As String = Nothing) As Integer
    _servers.Sql(_database, "INSERT INTO SYS_MCL (MCSUB, MCBOD, MCRTF, MCDTO, MCDCC, MCDCN, MCIMP, MCSTA, USINS, DTINS) " &
                 "VALUES ('Hello', @body, @rtf, 'a@x.it|b@x.it', 'c@x.it', 'd@x.it', 2, @state, @user, @date)",
                 "@body", If(rtf, "<p>Hi <img src=""cid:logo""></p>"), "@rtf", rtf IsNot Nothing, "@state", state, "@user", user, "@date", Date.Now)
    Return DirectCast(_servers.Sql(_database, "SELECT MAX(RECORD_ID) AS ID FROM SYS_MCL").Rows(0)(0), Integer)
  End Function

  ''' <summary>Writes a file in a folder of the mail under the user's and queues it as the mail's attachment.</summary>
  Private Function Attach(id As Integer, name As String, Optional contentId As String = "") As String
    Dim attachment = Path.Combine(_home, "files", "MARIO", "m" & id, name)
    Directory.CreateDirectory(Path.GetDirectoryName(attachment))
    File.WriteAllText(attachment, "PNG")
    _servers.Sql(_database, "INSERT INTO SYS_MCA (IDMCL, MCFIL, MCCID) VALUES (@id, @file, @cid)", "@id", id, "@file", attachment, "@cid", contentId)
    Return attachment
  End Function

  Private Function States() As String
    Return String.Join(" ", _servers.Sql(_database, "SELECT MCSTA FROM SYS_MCL ORDER BY RECORD_ID").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
  End Function

  Private Function Start(arguments As String) As Process
    Return _servers.Program(Folder, Exe, $"-c ""{_servers.ConnectionString(_database)}"" {arguments}",
                            New Dictionary(Of String, String) From {{"XDG_DATA_HOME", _home}})
  End Function

  ''' <summary>Waits until the states read as expected, then checks that the window stays open.</summary>
  Private Sub StaysOpenWith(process As Process, expected As String)
    Dim until = Date.Now.AddSeconds(60)
    While States() <> expected AndAlso Date.Now < until
      Threading.Thread.Sleep(250)
    End While
    Assert.Equal(expected, States())
    Assert.False(process.WaitForExit(3000), "the window closed")
    process.Kill()
  End Sub

  Private Function Sent() As String()
    Dim folder = Path.Combine(_home, "Outlook", "Sent Items")
    Return If(Directory.Exists(folder), Directory.GetFiles(folder, "*.eml").Select(AddressOf File.ReadAllText).ToArray, {})
  End Function

  <Fact>
  Public Sub QueuedMailsAreSentWithTheirAttachmentsAndMarked()
    Dim attachment = Attach(Mail(1), "logo.png", "logo")

    Dim process = Start("-u mario")

    Assert.True(process.WaitForExit(60000), "the program did not end by itself")
    Assert.Equal(0, process.ExitCode)
    Assert.Equal("3", States())
    Dim eml = Assert.Single(Sent())
    For Each header In {"To: ""a@x.it"" <a@x.it>, ""b@x.it"" <b@x.it>", "Cc: ""c@x.it"" <c@x.it>", "Bcc: d@x.it", "Subject: Hello", "Importance: high", "Content-ID: <logo>", "<p>Hi <img src=""cid:logo""></p>"}
      Assert.Contains(header, eml, StringComparison.OrdinalIgnoreCase)
    Next
    Assert.False(Directory.Exists(Path.GetDirectoryName(attachment)))
    Assert.True(Directory.Exists(Path.Combine(_home, "files", "MARIO")))
  End Sub

  <Fact>
  Public Sub AFailedMailIsCountedDownAndTheWindowStaysOpen()
    Mail(1)

    StaysOpenWith(Start("-u mario --profile Missing"), "-1")
    Assert.Empty(Sent())
  End Sub

  <Fact>
  Public Sub FailuresCountDownToDiscardAndFailedMailsAreRetriedFirst()
    Mail(1)
    Mail(-3)
    Attach(Mail(-1, rtf:="{\rtf1\ansi Hello \b bold\b0}"), "notes.txt")
    Mail(3)
    Mail(1, "luigi")

    StaysOpenWith(Start("-u mario --profile Missing"), "-1 4 -2 3 1")

    Dim process = Start("-u mario")
    Assert.True(process.WaitForExit(60000), "the program did not end by itself")
    Assert.Equal("3 4 3 3 1", States())
    Assert.Equal(2, Sent.Length)
    ' The rich text body stands in its own text/rtf part, after a boundary line, beside the attachment.
    Assert.Matches("(?im)^--\S+\r?\ncontent-type: text/rtf[^\n]*\n([^\r\n]+\r?\n)*\r?\n\{\\rtf1\\ansi Hello \\b bold\\b0\}", Sent.Single(Function(eml) eml.Contains("notes.txt")))
  End Sub

  <Fact>
  Public Sub AMissingUsernameSendsNothing()
    Mail(1)

    StaysOpenWith(Start(""), "1")
    Assert.Empty(Sent())
  End Sub

End Class

Imports System.IO.Compression
Imports System.Net

<Collection("Servers")>
Public Class SqlBackupTests

  Private Const Folder = "002_LorvidorToolsSqlBackup/src"
  Private Const Exe = "LorvidorToolsSqlBackup.exe"
  Private ReadOnly _servers As Servers
  Private ReadOnly _folder As String

  Public Sub New(servers As Servers)
    _servers = servers
    _folder = Path.Combine(servers.Work, Guid.NewGuid.ToString("N"))
    Directory.CreateDirectory(_folder)
  End Sub

  ''' <summary>A database with a table of rows, so that its backup has content to compare.</summary>
  Private Function Database(name As String, Optional text As String = "first row") As String
    _servers.Sql(name, "CREATE TABLE NOTES (ID INT IDENTITY(1, 1) PRIMARY KEY, TEXT NVARCHAR(MAX))")
    _servers.Sql(name, "INSERT INTO NOTES (TEXT) VALUES (@text)", "@text", text)
    Return $"-c ""{_servers.ConnectionString(name)}"""
  End Function

  Private Function DatabaseFile(name As String) As Byte()
    Return File.ReadAllBytes(Path.Combine(_servers.DataFolder, name & ".db"))
  End Function

  <Fact>
  Public Sub BackupLandsInTheDirectory()
    Dim result = _servers.Run(Folder, Exe, $"{Database("backup_dir")} -d ""{_folder}"" -f db.bak")

    Assert.Equal(0, result.Code)
    Assert.Contains("Backup in progress...", result.Output)
    Assert.Contains("Backup completed!", result.Output)
    Assert.Contains("path: " & _folder & "\db.bak", result.Output)
    Assert.Equal(DatabaseFile("backup_dir"), File.ReadAllBytes(Path.Combine(_folder, "db.bak")))
  End Sub

  <Fact>
  Public Sub WithoutDirectoryTheServersNetworkPathBackupFolderIsUsed()
    File.WriteAllText(Path.Combine(_servers.DataFolder, "registry.txt"), $"HKEY_LOCAL_MACHINE\SOFTWARE\Exenet\NetworkPath={_folder}" & vbLf)
    Directory.CreateDirectory(Path.Combine(_folder, "Backup"))

    Dim result = _servers.Run(Folder, Exe, $"{Database("backup_registry")} -f db.bak")

    Assert.Equal(0, result.Code)
    Assert.Equal(DatabaseFile("backup_registry"), File.ReadAllBytes(Path.Combine(_folder, "Backup", "db.bak")))
  End Sub

  <Fact>
  Public Sub ZipReplacesTheBackupWithAnArchive()
    Dim result = _servers.Run(Folder, Exe, $"{Database("backup_zip")} -d ""{_folder}"" -f db.bak --zip")

    Assert.Equal(0, result.Code)
    Assert.Equal({"db.bak.zip"}, Directory.GetFileSystemEntries(_folder).Select(AddressOf Path.GetFileName))
    Using archive = ZipFile.OpenRead(Path.Combine(_folder, "db.bak.zip")), stream As New MemoryStream
      Assert.Equal("db.bak", archive.Entries.Single.FullName)
      archive.Entries.Single.Open.CopyTo(stream)
      Assert.Equal(DatabaseFile("backup_zip"), stream.ToArray)
    End Using
  End Sub

  <Fact>
  Public Sub UploadSendsTheBackupInPartsAndDeletesIt()
    Dim random As New Random(7)
    Dim text = New String(Enumerable.Range(0, 6 * 1024 * 1024).Select(Function(i) ChrW(AscW("a"c) + random.Next(26))).ToArray)
    Dim connection = Database("backup_upload", text)
    Using client As New WebClient
      client.UploadString($"http://127.0.0.1:{_servers.S3Port}/lorvidor-s3nd", "PUT", "")
    End Using

    Dim result = _servers.Run(Folder, Exe, $"{connection} -d ""{_folder}"" -f db.bak --upload daily/shop --message ""nightly""")

    Assert.Equal(0, result.Code)
    Assert.True(System.Text.RegularExpressions.Regex.Matches(result.Output, "\d+% uploaded\.\.\.").Count >= 2, result.Output)
    Assert.Contains("s3://s3-eu-west-1.amazonaws.com/lorvidor-s3nd/daily/shop/db.bak", result.Output)
    Assert.Empty(Directory.GetFiles(_folder))
    Using client As New WebClient
      Assert.Equal(DatabaseFile("backup_upload"), client.DownloadData($"http://127.0.0.1:{_servers.S3Port}/lorvidor-s3nd/daily/shop/db.bak"))
    End Using
  End Sub

  <Fact>
  Public Sub SlackHearsOfSuccessAndFailure()
    Dim connection = Database("backup_slack")

    Assert.Equal(0, _servers.Run(Folder, Exe, $"{connection} -d ""{_folder}"" -f ok.bak --slack Nightly").Code)
    Assert.Equal(3, _servers.Run(Folder, Exe, $"{connection} -d ""{_folder}/missing"" -f ko.bak --slack Nightly").Code)

    Dim posts = _servers.Slack.ToString.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) l.StartsWith("POST /services/hook")).ToList
    Assert.Contains(posts, Function(p) p.Contains("""username"":""SQL Backup""") AndAlso p.Contains("*Nightly*") AndAlso p.Contains("Backup database backup_slack completato!") AndAlso p.Contains("ok.bak"))
    Assert.Contains(posts, Function(p) p.Contains("*Nightly*") AndAlso p.Contains("SQL exception!") AndAlso p.Contains("Unable to find backup path"))
  End Sub

  <Fact>
  Public Sub ArgumentAndServerErrorsEndWithTheirCodes()
    Dim connection = Database("backup_errors")

    For Each arguments In {$"-d ""{_folder}"" -f db.bak", $"{connection} -d ""{_folder}""", $"{connection} -f db.bak --unknown"}
      Dim result = _servers.Run(Folder, Exe, arguments)
      Assert.Equal(2, result.Code)
      Assert.Contains("Argument exception!", result.Output)
    Next

    Dim missing = _servers.Run(Folder, Exe, $"{connection} -d ""{_folder}/missing"" -f db.bak")
    Assert.Equal(3, missing.Code)
    Assert.Contains("SQL exception!", missing.Output)
    Assert.Contains($"Unable to find backup path ""{_folder}/missing\""", missing.Output)
  End Sub

End Class

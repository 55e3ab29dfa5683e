Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Starts what the tests run against: the SQL Server stand-in, moto's S3 server, the Slack stand-in
''' and, where no display is set, Xvfb with a system tray (trayer). Runs the built programs under Mono.
''' </summary>
Public Class Servers
  Implements IDisposable

  Public ReadOnly Root As String
  Public ReadOnly Work As String = Path.Combine(Path.GetTempPath, "lorvidor-tests-" & Guid.NewGuid.ToString("N"))
  Public ReadOnly SqlPort As Integer = FreePort()
  Public ReadOnly S3Port As Integer = FreePort()
  Public ReadOnly SlackPort As Integer = FreePort()
  Public ReadOnly Slack As New Text.StringBuilder
  Private ReadOnly _processes As New List(Of Process)
  Private ReadOnly _display As String = Environment.GetEnvironmentVariable("DISPLAY")

  Public Sub New()
    Root = AppDomain.CurrentDomain.BaseDirectory
    While Not File.Exists(Path.Combine(Root, "BackEnd.slnx"))
      Root = Path.GetDirectoryName(Root.TrimEnd("/"c))
    End While
    Directory.CreateDirectory(DataFolder)
    Start("dotnet", $"""{Built("stubs/SqlServer", "SqlServer.dll")}"" {SqlPort} ""{DataFolder}""", SqlPort)
    Start("python3", $"-m moto.server -p {S3Port}", S3Port)
    Start("dotnet", $"""{Built("stubs/Slack", "Slack.dll")}"" {SlackPort}", SlackPort, Sub(line)
                                                                                      SyncLock Slack
                                                                                        Slack.AppendLine(line)
                                                                                      End SyncLock
                                                                                    End Sub)
    If String.IsNullOrEmpty(_display) Then
      _display = ":" & (100 + SqlPort Mod 500)
      Start("Xvfb", _display, 0)
      Threading.Thread.Sleep(1000)
      Start("trayer", $"--display={_display} --edge top --align right --widthtype pixel --width 100 --height 32", 0)
      Threading.Thread.Sleep(1000)
    End If
  End Sub

  Public ReadOnly Property DataFolder As String
    Get
      Return Path.Combine(Work, "data")
    End Get
  End Property

  Public Function ConnectionString(database As String) As String
    Return $"Server=127.0.0.1,{SqlPort};Database={database};User Id=sa;Password=any"
  End Function

  ''' <summary>Runs T-SQL in a database, each name and value after it a parameter.</summary>
  Public Function Sql(database As String, text As String, ParamArray parameters() As Object) As DataTable
    Using connection As New SqlConnection(ConnectionString(database)), command As New SqlCommand(text, connection)
      For i = 0 To parameters.Length - 1 Step 2
        command.Parameters.AddWithValue(CStr(parameters(i)), parameters(i + 1))
      Next
      connection.Open()
      Dim table As New DataTable
      table.Load(command.ExecuteReader)
      Return table
    End Using
  End Function

  ''' <summary>Starts a built program of the solution under Mono, with this machine's stand-ins set.</summary>
  Public Function Program(folder As String, exe As String, arguments As String, Optional environment As Dictionary(Of String, String) = Nothing) As Process
    Dim info As New ProcessStartInfo("mono", $"""{Built(folder, exe)}"" {arguments}") With {
      .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
    info.EnvironmentVariables("MONO_IOMAP") = "all"
    info.EnvironmentVariables("DISPLAY") = _display
    info.EnvironmentVariables("AWS_ENDPOINT_URL_S3") = $"http://127.0.0.1:{S3Port}"
    info.EnvironmentVariables("SLACK_WEBHOOK_URL") = $"http://127.0.0.1:{SlackPort}/services/hook"
    For Each pair In If(environment, New Dictionary(Of String, String))
      info.EnvironmentVariables(pair.Key) = pair.Value
    Next
    Dim process = Diagnostics.Process.Start(info)
    _processes.Add(process)
    Return process
  End Function

  ''' <summary>Runs a program to its end: its exit code and all it wrote.</summary>
  Public Function Run(folder As String, exe As String, arguments As String) As (Code As Integer, Output As String)
    Dim process = Program(folder, exe, arguments)
    Dim errors = process.StandardError.ReadToEndAsync
    Dim output = process.StandardOutput.ReadToEnd
    Assert.True(process.WaitForExit(120000), "the program did not end")
    Return (process.ExitCode, output & errors.Result)
  End Function

  Public Function Built(folder As String, file As String) As String
    Return Directory.GetFiles(Path.Combine(Root, folder, "bin"), file, SearchOption.AllDirectories).OrderByDescending(Function(f) IO.File.GetLastWriteTime(f)).First
  End Function

  Private Sub Start(command As String, arguments As String, port As Integer, Optional onLine As Action(Of String) = Nothing)
    Dim process = Diagnostics.Process.Start(New ProcessStartInfo(command, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
    _processes.Add(process)
    AddHandler process.OutputDataReceived, Sub(sender, e) If onLine IsNot Nothing AndAlso e.Data IsNot Nothing Then onLine(e.Data)
    process.BeginOutputReadLine()
    process.BeginErrorReadLine()
    Dim until = Date.Now.AddSeconds(60)
    While port > 0
      Try
        Using client As New TcpClient("127.0.0.1", port)
        End Using
        Exit While
      Catch ex As SocketException When Date.Now < until
        Threading.Thread.Sleep(200)
      End Try
    End While
  End Sub

  Private Shared Function FreePort() As Integer
    Dim listener As New TcpListener(IPAddress.Loopback, 0)
    listener.Start()
    Dim port = CType(listener.LocalEndpoint, IPEndPoint).Port
    listener.Stop()
    Return port
  End Function

  Public Sub Dispose() Implements IDisposable.Dispose
    For Each process In _processes
      Try
        If Not process.HasExited Then process.Kill()
      Catch
      End Try
    Next
    Try
      Directory.Delete(Work, True)
    Catch
    End Try
  End Sub

End Class

<CollectionDefinition("Servers")>
Public Class ServersCollection
  Implements ICollectionFixture(Of Servers)
End Class

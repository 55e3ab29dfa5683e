Imports System.Data.SqlClient
Imports Lorvidor.Core.Diagnostics.Log
Imports Lorvidor.Database.SqlClient

<Collection("Servers")>
Public Class LorvidorTests

  Private ReadOnly _servers As Servers

  Public Sub New(servers As Servers)
    _servers = servers
  End Sub

  <Fact>
  Public Sub SplitReadsKeysValuesAndQuotedParts()
    Dim arguments = Core.Environment.CommandLine.Split("""/opt/my tools/backup.exe"" -c ""Server=a; Database=b"" --zip -f db.bak --message", "-"c)

    Assert.Equal({"-c", "--zip", "-f", "--message"}, arguments.Keys.ToArray)
    Assert.Equal("Server=a; Database=b", arguments("-c"))
    Assert.Equal("", arguments("--zip"))
    Assert.Equal("db.bak", arguments("-f"))
    Assert.Equal("", arguments("--message"))
  End Sub

  <Fact>
  Public Sub WithEventsLogFiltersByLevelAndPoolHandsOn()
    Dim seen As New List(Of String)
    Dim information As New WithEventsLog(Levels.Information)
    Dim errorsOnly As New WithEventsLog(Levels.Error)
    AddHandler information.NewMessage, Sub(message, type, level) seen.Add($"information {type} {level} {message}")
    AddHandler errorsOnly.NewMessage, Sub(message, type, level) seen.Add($"error {type} {message}")
    Dim pool As New Pool({information})
    pool.Add(errorsOnly)

    pool.Debug(New Message("hidden"))
    pool.Information(New Message("count", "3").Append("done"))
    pool.Error(New Message("Failed"), New InvalidOperationException("disk full"))

    Assert.Equal({
      "information Information Information count: 3" & vbLf & "done",
      "information Error Error Failed" & vbLf & "exception: disk full",
      "error Error Failed" & vbLf & "exception: disk full"}, seen)
  End Sub

  <Fact>
  Public Sub QueryAndUpdateRunWithParameters()
    _servers.Sql("lorvidor_query", "CREATE TABLE ITEMS (ID INT IDENTITY(1, 1) PRIMARY KEY, NAME NVARCHAR(50), DONE BIT, QTY INT)")
    _servers.Sql("lorvidor_query", "INSERT INTO ITEMS (NAME, DONE, QTY) VALUES ('a', 0, 1), ('it''s', 0, 2), ('c', 1, 3)")
    Dim handler As New Handler(New WithEventsLog(Levels.Error), New Core.Settings.Objects.SqlClient.Connection(_servers.ConnectionString("lorvidor_query"))) With {.RaiseError = True}

    With New SqlBuilder.Update("ITEMS", handler)
      .Columns.Add("DONE", True)
      .Columns.Add("QTY", 20)
      Assert.Equal(1, .Execute("WHERE NAME = {0} AND QTY < {1}", "it's", 5))
    End With

    Dim query As New SqlBuilder.Query(handler)
    query.Sql.Append("SELECT ID, NAME, DONE, QTY FROM ITEMS WHERE DONE = @done ORDER BY ID")
    query.Parameters.Add("@done", True)
    Dim rows = query.Execute.Rows.Cast(Of DataRow).Select(Function(r) $"{r("ID")} {r("NAME")} {DirectCast(r("DONE"), Boolean)} {DirectCast(r("QTY"), Integer)}")
    Assert.Equal({"2 it's True 20", "3 c True 3"}, rows)

    query.Clear()
    query.Sql.Append("SELECT COUNT(*) FROM ITEMS WHERE QTY > @qty")
    query.Parameters.Add("@qty", 1)
    Assert.Equal(2, DirectCast(query.ExecuteScalar, Integer))
  End Sub

  <Fact>
  Public Sub HandlerLogsAFailureAndRaisesItOnlyWhenAsked()
    Dim logged As New List(Of String)
    Dim log As New WithEventsLog(Levels.Error)
    AddHandler log.NewMessage, Sub(message, type, level) logged.Add(message)
    Dim handler As New Handler(log, New Core.Settings.Objects.SqlClient.Connection(_servers.ConnectionString("lorvidor_handler"))) With {.RaiseError = True}

    Using connection As New SqlConnection(_servers.ConnectionString("lorvidor_handler")), command As New SqlCommand("RAISERROR('Stop here', 16, 1)", connection)
      connection.Open()
      Dim raised = Assert.Throws(Of SqlException)(Sub() handler.ExecuteNonQuery(command))
      Assert.Equal("Stop here", raised.Errors(0).Message)
      Assert.Equal(16, CInt(raised.Class))

      handler.RaiseError = False
      command.CommandText = "SELECT * FROM MISSING"
      Assert.Null(handler.ExecuteScalar(command))
    End Using

    Assert.Equal(2, logged.Count)
    Assert.Contains("exception: Stop here", logged(0))
    Assert.Contains("no such table: MISSING", logged(1))
  End Sub

End Class

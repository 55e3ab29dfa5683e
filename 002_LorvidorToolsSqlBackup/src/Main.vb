Imports Amazon
Imports Amazon.S3
Imports Amazon.S3.Model
Imports Amazon.Runtime
Imports Lorvidor.Core.Diagnostics
Imports Lorvidor.Database
Imports System.Environment
Imports System.IO.Compression
Imports IO = System.IO

''' <summary>
''' Backs up the SQL Server database named by a connection string to a file on the server,
''' optionally zips it, optionally uploads it to S3 in parts, and reports to the console and
''' optionally to Slack. Run parses arguments, asks the server whether compression is the default,
''' then runs one T-SQL batch that resolves the target folder, backs up and returns the full path.
''' Later steps use that path with local file calls, so it must be reachable from this machine. Run
''' blocks on UploadFileAsync, which either completes the multipart upload or aborts it and
''' rethrows.
''' </summary>
Module Main

  Private ReadOnly _awsAccessKey As String = "<aws-access-key-id>"
  Private ReadOnly _awsSecretAccessKey As String = "<aws-secret-access-key>"

  Private ReadOnly _awsRegionName As String = "eu-west-1"
  Private ReadOnly _awsBucketName As String = "lorvidor-s3nd"


  ''' <summary>
  ''' Read once when the module initialises; the environment variable wins when set, otherwise the
  ''' constant is used.
  ''' </summary>
  Private ReadOnly _slackWebhookUrl As String = If(System.Environment.GetEnvironmentVariable("SLACK_WEBHOOK_URL"), "<slack-webhook-url>")

  ''' <summary>
  ''' 5 MiB (5 × 1,048,576 = 5,242,880 bytes), the smallest part S3 accepts for any part but the
  ''' last; UploadFileAsync raises it for large files.
  ''' </summary>
  Private ReadOnly _partSize As Long = 5 * CLng(2 ^ 20)

  ''' <summary>
  ''' Ends the process on every path: 0 on success, 1 on an S3 or unexpected failure, 2 on bad
  ''' arguments, 3 on a SQL error. Errors go to the pool, which holds the console log and, once
  ''' --slack is parsed, the Slack log; progress goes to the console only.
  ''' </summary>
  <STAThread>
  Public Sub Run()
    ' Create loggers.
    Dim consoleLog As New Log.ConsoleLog()
    Dim pool = New Log.Pool({consoleLog})

    Dim slackLog As Log.SlackLog = Nothing

    ' Process application.
    Try
      ' Declare variables.
      Dim directory = String.Empty
      Dim file = String.Empty
      Dim zip = False
      Dim connectionString = String.Empty
      Dim uploadPath = String.Empty
      Dim uploadMessage = String.Empty
      ' Every key from the splitter must match a case below; any other key aborts with exit code
      ' 2.
      Dim arguments = Lorvidor.Core.Environment.CommandLine.Split(CommandLine, "-"c)

      ' Read command line arguments.
      For Each key As String In arguments.Keys
        Select Case key
          ' A bare "-" key is taken as the connection string just like -c.
          Case "-", "-c"
            connectionString = arguments.Item(key)

          Case "-d", "--directory"
            directory = arguments.Item(key)

          Case "-f", "--file"
            file = arguments.Item(key)

          ' A flag only; any value given with it is ignored.
          Case "--zip"
            zip = True

          Case "--slack"
            ' The argument value becomes the Slack title, and adding the log to the pool routes
            ' later errors to Slack as well.
            slackLog = New Log.SlackLog(_slackWebhookUrl) With {.Username = "SQL Backup", .Title = arguments.Item(key)}
            pool.Add(slackLog)

          Case "--upload"
            uploadPath = arguments.Item(key)

          Case "--message"
            uploadMessage = arguments.Item(key)

          Case Else
            Throw New ArgumentException("Unknown command line argument", key)

        End Select

      Next

      ' Validate arguments.
      If connectionString.Length = 0 Then
        Throw New ArgumentException("No connection string specified", "-c")

      End If

      If file.Length = 0 Then
        Throw New ArgumentException("No output file specified", "-f")

      End If

      ' Apply connection string and command timeout.
      Dim connectionSection = New Core.Settings.Objects.SqlClient.Connection(connectionString) With {.Timeout = 0}

      ' Create database handler.
      Dim sqlHandler = New Lorvidor.Database.SqlClient.Handler(consoleLog, connectionSection) With {
        .RaiseError = True
      }

      ' Connect to database.
      Using connection As New System.Data.SqlClient.SqlConnection(connectionString)
        connection.Open()

        ' Write log message.
        consoleLog.Information(New Log.Message("Backup in progress...").Append("database", connection.Database))

        ' Check if backup compression is enabled.
        Dim backup_compression As Boolean = False
        Dim backup_compression_script As New Text.StringBuilder
        ' Yields 1 when the server compresses backups by default, 0 when not, and -1 when the
        ' setting row is absent; only 1 turns COMPRESSION on.
        backup_compression_script.AppendLine("SELECT ISNULL((SELECT value FROM sys.configurations WHERE name = 'backup compression default'), -1)")
        Using command = New System.Data.SqlClient.SqlCommand(backup_compression_script.ToString, connection)
          backup_compression = Convert.ToInt32(sqlHandler.ExecuteScalar(command)) = 1
        End Using

        ' Create backup.
        Dim backup_path As String
        Dim backup_script As New Text.StringBuilder
        backup_script.AppendLine("DECLARE @backup_path AS varchar(1024);")
        ' With --directory the folder comes from the @directory parameter and gets a trailing
        ' backslash if missing, e.g. D:\Bak becomes D:\Bak\.
        If directory.Length > 0 Then
          backup_script.AppendLine("SET @backup_path = @directory")
          backup_script.AppendLine("IF RIGHT(@backup_path, 1) <> '\' SET @backup_path = @backup_path + '\';")

        Else
          ' Without it the base folder is read from the server registry, first from the native key
          ' and then from the 32-bit view, and a Backup\ subfolder is appended.
          backup_script.AppendLine("EXEC xp_regread 'HKEY_LOCAL_MACHINE', 'SOFTWARE\Exenet', 'NetworkPath', @backup_path OUTPUT;")
          backup_script.AppendLine("IF @backup_path IS NULL EXEC xp_regread 'HKEY_LOCAL_MACHINE', 'SOFTWARE\Wow6432Node\Exenet', 'NetworkPath', @backup_path OUTPUT;")
          backup_script.AppendLine("IF RIGHT(@backup_path, 1) <> '\' SET @backup_path = @backup_path + '\';")
          backup_script.AppendLine("SET @backup_path = @backup_path + 'Backup\';")

        End If

        backup_script.AppendLine("DECLARE @t TABLE (fileexists bit, fileisdirectory bit, parentdirectoryexists bit);")
        ' xp_fileexist fills one row describing the path; the backup runs only when that path is
        ' an existing directory.
        backup_script.AppendLine("INSERT @t EXEC master.dbo.xp_fileexist @backup_path;")
        backup_script.AppendLine("IF (SELECT fileisdirectory FROM @t) = 1")
        backup_script.AppendLine("BEGIN")
        backup_script.AppendLine("  SET @backup_path = @backup_path + @file;")
        ' Closing brackets in the database name are doubled so it stays one bracketed identifier,
        ' e.g. a]b becomes [a]]b]. FORMAT overwrites any existing media in the target file.
        backup_script.AppendFormat("  BACKUP DATABASE [{0}]", connection.Database.Replace("]", "]]")).Append("TO DISK = @backup_path WITH FORMAT").AppendLine(If(backup_compression = False, ";", ", COMPRESSION;"))
        backup_script.AppendLine("  SELECT @backup_path AS backup_path;")
        backup_script.AppendLine("END")
        backup_script.AppendLine("ELSE")
        backup_script.AppendLine("BEGIN")
        ' Severity 11 reaches the client as an error, so the batch fails instead of returning a
        ' path.
        backup_script.AppendLine("  DECLARE @Error As varchar(1024) = 'Unable to find backup path ""' + @backup_path + '""';")
        backup_script.AppendLine("  RAISERROR(@error, 11, 1);")
        backup_script.AppendLine("END")
        Using command = New System.Data.SqlClient.SqlCommand(backup_script.ToString, connection)
          command.Parameters.AddWithValue("@directory", directory)
          command.Parameters.AddWithValue("@file", file)
          ' The only result set is the SELECT of the final path, which ExecuteScalar returns.
          backup_path = sqlHandler.ExecuteScalar(command).ToString

        End Using

        ' Zip backup.
        If zip = True Then
          ' The backup is moved into a randomly named folder beside it, so the archive built from
          ' that folder holds only this file, at its root.
          Dim zipPath As String = IO.Path.Combine(IO.Path.GetDirectoryName(backup_path), IO.Path.GetRandomFileName)
          IO.Directory.CreateDirectory(zipPath)

          Try
            IO.File.Move(backup_path, IO.Path.Combine(zipPath, IO.Path.GetFileName(backup_path)))

          Catch ex As Exception
            ' Destination path may be on a long path or on a NTFS partition or too long network path, hence the move may fail. Copy and delete instead.
            IO.File.Copy(backup_path, IO.Path.Combine(zipPath, IO.Path.GetFileName(backup_path)))
            ' A failed delete is ignored, which leaves the original next to the copy.
            Try
              IO.File.Delete(backup_path)
            Catch ex2 As Exception
            End Try

          End Try

          ' e.g. Sales.bak becomes Sales.bak.zip, in the same folder as the backup.
          Dim zipFileName As String = backup_path & ".zip"
          ZipFile.CreateFromDirectory(zipPath, zipFileName)

          Try
            ' Cleanup failures are ignored because the archive already exists.
            IO.Directory.Delete(zipPath, True)
          Catch ex As Exception
          End Try

          ' From here on only the archive is logged, uploaded and deleted.
          backup_path = zipFileName

        End If

        ' Upload on AWS, if requested.
        If uploadPath.Length > 0 Then
          ' Write log message.
          consoleLog.Information(New Log.Message("Upload in progress...").Append("file", backup_path))

          ' Path.Combine uses backslashes on Windows, so they become S3 key separators:
          ' backups\daily with Sales.bak.zip gives backups/daily/Sales.bak.zip.
          Dim keyName As String = IO.Path.Combine(uploadPath, IO.Path.GetFileName(backup_path)).Replace("\", "/")

          ' Configure AWS client
          Dim s3Config As New AmazonS3Config() With {
              .RegionEndpoint = Amazon.RegionEndpoint.GetBySystemName(_awsRegionName),
              .Timeout = System.Threading.Timeout.InfiniteTimeSpan
          }

          ' Upload file.
          Using s3Client As New AmazonS3Client(_awsAccessKey, _awsSecretAccessKey, s3Config)
            ' GetResult blocks until the upload ends and rethrows the original exception rather
            ' than an AggregateException, so an AmazonS3Exception still reaches its own Catch.
            UploadFileAsync(consoleLog, backup_path, s3Client, _awsBucketName, keyName).GetAwaiter().GetResult()

            ' Used only in the log and Slack messages.
            Dim uploadPathUrl As String = String.Format("s3://s3-{0}.amazonaws.com/{1}/{2}", _awsRegionName, _awsBucketName, keyName)

            ' Remove backup, from the same path the upload has just read.
            IO.File.Delete(backup_path)

            consoleLog.Information(New Log.Message("Backup completed!").Append("database", connection.Database).Append(uploadPathUrl))

            ' Log to slack.
            If slackLog IsNot Nothing Then
              Dim slackMessage As Log.Message = New Log.Message($":thumbsup: Backup e Upload database {connection.Database} completato!")
              slackMessage.Append($"```{uploadPathUrl}```")
              ' Carriage returns are dropped and line feeds become >, e.g. a CRLF b becomes >a>b.
              If uploadMessage.Length > 0 Then slackMessage.Append(">" & uploadMessage.Replace(vbCr, "").Replace(vbLf, ">"))
              slackLog.Information(slackMessage)

            End If

          End Using

        Else
          consoleLog.Information(New Log.Message("Backup completed!").Append("database", connection.Database).Append("path", backup_path))

          ' Log to slack.
          If slackLog IsNot Nothing Then
            Dim slackMessage As Log.Message = New Log.Message($":thumbsup: Backup database {connection.Database} completato!")
            slackMessage.Append($"```{backup_path}```")
            If uploadMessage.Length > 0 Then slackMessage.Append(">" & uploadMessage.Replace(vbCr, "").Replace(vbLf, ">"))
            slackLog.Information(slackMessage)

          End If

        End If

      End Using

      ' Successful exit.
      System.Environment.Exit(0)

    Catch ex As AmazonS3Exception
      pool.Error(New Log.Message("Error uploading file!"), ex)
      System.Environment.Exit(1)

    Catch ex As ArgumentException
      pool.Error(New Log.Message("Argument exception!"), ex)
      System.Environment.Exit(2)

    Catch ex As System.Data.SqlClient.SqlException
      pool.Error(New Log.Message("SQL exception!"), ex)
      System.Environment.Exit(3)

    Catch ex As Exception
      pool.Error(New Log.Message("Unhandled exception!"), ex)
      System.Environment.Exit(1)

    End Try

  End Sub

  ''' <summary>
  ''' Sends one part at a time in order, with the SDK reading each part from the file at its offset,
  ''' then completes the upload with the collected ETags. Any failure aborts the upload by its
  ''' UploadId and rethrows.
  ''' </summary>
  Private Async Function UploadFileAsync(consoleLog As Log.Log, filePath As String, s3Client As IAmazonS3, bucketName As String, keyName As String) As Task
    ' The part size is the 5 MiB floor or the ceiling of size/10000, whichever is larger. A 1 GiB
    ' file (1,073,741,824 bytes) keeps 5,242,880-byte parts, 205 of them. A 100 GiB file needs
    ' 10,737,419-byte parts to stay within 10000.
    Dim fileSize As Long = New IO.FileInfo(filePath).Length
    ' S3 takes at most 10000 parts.
    Dim partSize As Long = Math.Max(_partSize, (fileSize + 9999) \ 10000)

    ' Responses in upload order; their ETags are required by the completion request.
    Dim uploadResponses As New List(Of UploadPartResponse)

    ' 1. Initialize.
    Dim initiateRequest As New InitiateMultipartUploadRequest With {
          .BucketName = bucketName,
          .Key = keyName
      }

    ' Every later request, including the abort, is tied to the UploadId returned here.
    Dim initResponse As InitiateMultipartUploadResponse =
        Await s3Client.InitiateMultipartUploadAsync(initiateRequest, Nothing)

    Try
      ' 2. Upload Parts.
      Dim filePosition As Long = 0
      Dim partNumber As Integer = 1
      ' Shared by the progress handlers of all parts, so progress is measured across the whole
      ' file.
      Dim lastPercentageWritten As Double = 0.0

      ' Parts are numbered from 1 and start at 0, partSize, 2×partSize and so on until the offset
      ' reaches or passes the file size; an empty file sends none.
      While (filePosition < fileSize)
        Dim uploadRequest As New UploadPartRequest With {
              .BucketName = bucketName,
              .Key = keyName,
              .UploadId = initResponse.UploadId,
              .PartNumber = partNumber,
              .PartSize = partSize,
              .FilePosition = filePosition,
              .FilePath = filePath
          }

        ' Show a progress percentage.
        uploadRequest.StreamTransferProgress = Sub(ByVal sender As Object, ByVal e As StreamTransferProgressArgs)
                                                 ' Fraction of the whole file, not of the part: bytes
                                                 ' before this part plus bytes sent in it. The size
                                                 ' check keeps the division away from zero.
                                                 Dim currentPercentage As Double = If(fileSize > 0, (filePosition + e.TransferredBytes) / fileSize, 0.0)
                                                 ' A line is written only after more than 5 points of
                                                 ' progress, e.g. 0.051 logs 5% uploaded... and the
                                                 ' next needs more than 0.101.
                                                 If currentPercentage > lastPercentageWritten + 5 / 100 Then
                                                   lastPercentageWritten = currentPercentage
                                                   ' The % format multiplies by 100 and rounds to a
                                                   ' whole number.
                                                   consoleLog.Information(New Log.Message(String.Format("{0:##0%} uploaded...", lastPercentageWritten)))
                                                 End If
                                               End Sub

        ' Upload part and add response to our list.
        uploadResponses.Add(Await s3Client.UploadPartAsync(uploadRequest))

        filePosition += partSize
        partNumber += 1
      End While

      ' Step 3: complete.
      Dim completeRequest As New CompleteMultipartUploadRequest() With {
              .BucketName = bucketName,
              .Key = keyName,
              .UploadId = initResponse.UploadId
          }
      ' Takes the ETag of each collected response along with its part number.
      completeRequest.AddPartETags(uploadResponses)

      Await s3Client.CompleteMultipartUploadAsync(completeRequest)

    Catch

      ' Abort upload.
      Dim abortMPURequest As New AbortMultipartUploadRequest With {
              .BucketName = bucketName,
              .Key = keyName,
              .UploadId = initResponse.UploadId
          }

      ' Blocks on the abort so the unfinished parts are discarded before the original exception is
      ' rethrown.
      s3Client.AbortMultipartUploadAsync(abortMPURequest).Wait()

      Throw

    End Try

  End Function

End Module
